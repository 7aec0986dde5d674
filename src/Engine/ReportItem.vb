Imports System.ComponentModel

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' A text, field, shape or picture placed in a report section. Positions and sizes are in cm
    ''' from the section's top left; a line keeps the sign of its width and height.
    ''' </summary>
    <Serializable()> Public Class ReportItem
        Inherits ReportObject

        ''' <summary>
        ''' The designer and the drawing code name some kinds differently; those names stand for the
        ''' same kind.
        ''' </summary>
        Public Enum ItemTypes
            ''' <summary>
            ''' Each alias below has the value of the kind it stands for, so an item made as Line
            ''' has ItemType Shape, and BigText equals Text.
            ''' </summary>
            Text
            [Property]
            Shape
            Picture
            ''' <summary>
            ''' Rectangle has no alias and has a value of its own.
            ''' </summary>
            Rectangle
            Special
            BigText = Text
            SmallText = [Property]
            Line = Shape
            Image = Picture
        End Enum

        Public Enum SpecialItemTypes
            ''' <summary>
            ''' None is 0 and is the default of m_SpecialItemType. PartNumber is another name for
            ''' Name.
            ''' </summary>
            None
            Name
            PartNumber = Name
        End Enum

        ''' <summary>
        ''' Set by ReportItem_List when the item is added to a section; Nothing before that.
        ''' </summary>
        Friend m_Section As ReportSection
        ''' <summary>
        ''' The kind cannot change after construction, so a different kind needs a new item.
        ''' </summary>
        Private ReadOnly m_ItemType As ItemTypes
        Private m_SpecialItemType As SpecialItemTypes
        Private m_ItemProperty As ItemProperty
        Private m_ChildItem As ReportItem
        Private m_Name As String = ""
        Private m_Text As String = ""
        ''' <summary>
        ''' X and Y start at 0, the section's top left.
        ''' </summary>
        Private m_X As Double
        Private m_Y As Double
        ''' <summary>
        ''' A new item is 3 cm wide and 0.6 cm high.
        ''' </summary>
        Private m_Width As Double = 3
        ''' <summary>
        ''' The spelling Heigth is used both by the property and by its change event name, so code
        ''' that looks the setting up by name must use it.
        ''' </summary>
        Private m_Heigth As Double = 0.6
        Private m_Visible As Boolean = True
        Private m_Filled As Boolean
        ''' <summary>
        ''' Both fill colours start white, and the border and both text colours start black.
        ''' </summary>
        Private m_FillColor1 As Color = Color.White
        Private m_FillColor2 As Color = Color.White
        ''' <summary>
        ''' LinearGradientMode defaults to Horizontal, its zero value.
        ''' </summary>
        Private m_FillMode As Drawing2D.LinearGradientMode
        Private m_BorderColor As Color = Color.Black
        Private m_TextColor1 As Color = Color.Black
        Private m_TextColor2 As Color = Color.Black
        Private m_TextFillMode As Drawing2D.LinearGradientMode
        Private m_TextBold As Boolean
        Private m_TextItalic As Boolean
        Private m_TextUnderline As Boolean
        Private m_TextStrikeout As Boolean
        ''' <summary>
        ''' Text starts as regular Arial at size 0.4, with no bold, italic, underline or strikeout.
        ''' </summary>
        Private m_TextFontName As String = "Arial"
        Private m_TextFontSize As Double = 0.4

        ''' <summary>
        ''' The kind is the only constructor argument; every other setting starts at the field
        ''' defaults above.
        ''' </summary>
        Public Sub New(ByVal type As ItemTypes)
            m_ItemType = type
        End Sub

        ''' <summary>
        ''' Aliases compare equal, so ItemType = ItemTypes.Line is True for a Shape item.
        ''' </summary>
        Public ReadOnly Property ItemType() As ItemTypes
            Get
                Return m_ItemType
            End Get
        End Property

        Public Property SpecialItemType() As SpecialItemTypes
            Get
                Return m_SpecialItemType
            End Get
            Set(ByVal value As SpecialItemTypes)
                ' Raises both change events through SetField unless DisableEvents is set. Every
                ' setter below does the same except ChildItem.
                SetField(m_SpecialItemType, value, "SpecialItemType")
            End Set
        End Property

        ''' <summary>
        ''' Hidden from the property grid, as are ChildItem, Section, FullName and _Self.
        ''' </summary>
        <Browsable(False)> Public Property ItemProperty() As ItemProperty
            Get
                Return m_ItemProperty
            End Get
            Set(ByVal value As ItemProperty)
                SetField(m_ItemProperty, value, "ItemProperty")
            End Set
        End Property

        ''' <summary>
        ''' The label that belongs to this field.
        ''' </summary>
        <Browsable(False)> Public Property ChildItem() As ReportItem
            Get
                Return m_ChildItem
            End Get
            Set(ByVal value As ReportItem)
                ' Set without SetField, so linking or unlinking the label raises no events.
                m_ChildItem = value
            End Set
        End Property

        <Browsable(False)> Public ReadOnly Property Section() As ReportSection
            Get
                Return m_Section
            End Get
        End Property

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                SetField(m_Name, value, "Name")
            End Set
        End Property

        Public Property Text() As String
            Get
                Return m_Text
            End Get
            Set(ByVal value As String)
                SetField(m_Text, value, "Text")
            End Set
        End Property

        Public Property X() As Double
            Get
                Return m_X
            End Get
            Set(ByVal value As Double)
                ' No range check is made; values outside the section and negative values are
                ' stored as given.
                SetField(m_X, value, "X")
            End Set
        End Property

        Public Property Y() As Double
            Get
                Return m_Y
            End Get
            Set(ByVal value As Double)
                SetField(m_Y, value, "Y")
            End Set
        End Property

        Public Property Width() As Double
            Get
                Return m_Width
            End Get
            Set(ByVal value As Double)
                ' The sign is not checked, so a line keeps a negative width.
                ' RectangleUtil.Normalize turns such a box into one with non-negative size.
                SetField(m_Width, value, "Width")
            End Set
        End Property

        Public Property Heigth() As Double
            Get
                Return m_Heigth
            End Get
            Set(ByVal value As Double)
                SetField(m_Heigth, value, "Heigth")
            End Set
        End Property

        Public Property Visible() As Boolean
            Get
                Return m_Visible
            End Get
            Set(ByVal value As Boolean)
                ' Only a flag; nothing here removes a hidden item from its section.
                SetField(m_Visible, value, "Visible")
            End Set
        End Property

        Public Property Filled() As Boolean
            Get
                Return m_Filled
            End Get
            Set(ByVal value As Boolean)
                SetField(m_Filled, value, "Filled")
            End Set
        End Property

        ''' <summary>
        ''' PROPName sets the label shown in the bindings dialog. In this class, only the five
        ''' colour settings carry one.
        ''' </summary>
        <PROPName("Fill colour 1")> Public Property FillColor1() As Color
            Get
                Return m_FillColor1
            End Get
            Set(ByVal value As Color)
                SetField(m_FillColor1, value, "FillColor1")
            End Set
        End Property

        <PROPName("Fill colour 2")> Public Property FillColor2() As Color
            Get
                Return m_FillColor2
            End Get
            Set(ByVal value As Color)
                SetField(m_FillColor2, value, "FillColor2")
            End Set
        End Property

        Public Property FillMode() As Drawing2D.LinearGradientMode
            Get
                Return m_FillMode
            End Get
            Set(ByVal value As Drawing2D.LinearGradientMode)
                SetField(m_FillMode, value, "FillMode")
            End Set
        End Property

        <PROPName("Border colour")> Public Property BorderColor() As Color
            Get
                Return m_BorderColor
            End Get
            Set(ByVal value As Color)
                SetField(m_BorderColor, value, "BorderColor")
            End Set
        End Property

        <PROPName("Text colour 1")> Public Property TextColor1() As Color
            Get
                Return m_TextColor1
            End Get
            Set(ByVal value As Color)
                SetField(m_TextColor1, value, "TextColor1")
            End Set
        End Property

        <PROPName("Text colour 2")> Public Property TextColor2() As Color
            Get
                Return m_TextColor2
            End Get
            Set(ByVal value As Color)
                SetField(m_TextColor2, value, "TextColor2")
            End Set
        End Property

        Public Property TextFillMode() As Drawing2D.LinearGradientMode
            Get
                Return m_TextFillMode
            End Get
            Set(ByVal value As Drawing2D.LinearGradientMode)
                SetField(m_TextFillMode, value, "TextFillMode")
            End Set
        End Property

        ''' <summary>
        ''' Each style flag is a separate Boolean and raises its own change events.
        ''' </summary>
        Public Property TextBold() As Boolean
            Get
                Return m_TextBold
            End Get
            Set(ByVal value As Boolean)
                SetField(m_TextBold, value, "TextBold")
            End Set
        End Property

        Public Property TextItalic() As Boolean
            Get
                Return m_TextItalic
            End Get
            Set(ByVal value As Boolean)
                SetField(m_TextItalic, value, "TextItalic")
            End Set
        End Property

        Public Property TextUnderline() As Boolean
            Get
                Return m_TextUnderline
            End Get
            Set(ByVal value As Boolean)
                SetField(m_TextUnderline, value, "TextUnderline")
            End Set
        End Property

        Public Property TextStrikeout() As Boolean
            Get
                Return m_TextStrikeout
            End Get
            Set(ByVal value As Boolean)
                SetField(m_TextStrikeout, value, "TextStrikeout")
            End Set
        End Property

        Public Property TextFontName() As String
            Get
                Return m_TextFontName
            End Get
            Set(ByVal value As String)
                ' Any text is accepted; the name is not checked against installed fonts here.
                SetField(m_TextFontName, value, "TextFontName")
            End Set
        End Property

        Public Property TextFontSize() As Double
            Get
                Return m_TextFontSize
            End Get
            Set(ByVal value As Double)
                SetField(m_TextFontSize, value, "TextFontSize")
            End Set
        End Property

        <Browsable(False)> Public ReadOnly Property FullName() As String
            Get
                ' An item not yet in a section gives its bare name.
                If m_Section Is Nothing Then Return Name
                ' The name is prefixed with the section's name, for example "Detail.Title" for an
                ' item named Title in a new Detail section.
                Return m_Section.ToString & "." & Name
            End Get
        End Property

        <Browsable(False)> Public ReadOnly Property _Self() As ReportItem
            Get
                ' Returns the object itself as a member, hidden from the property grid.
                Return Me
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' Shows as its full name, section included.
            Return FullName
        End Function
    End Class
End Namespace
