Namespace Global.VelvatorCollectorEngine

    Public Enum ItemPropertyTypes
        Text
        TextBox
        TextBoxWithCoordinate
        Tree
        [Integer]
        [Decimal]
        Currency
        DateTime
        Color
    End Enum

    <Serializable()> Public Class ItemPropertyGroup
        Friend m_Collector As Collector
        Private ReadOnly m_Properties As ItemProperty_List

        Public Sub New()
            m_Properties = New ItemProperty_List(Me)
        End Sub

        Public Property Name() As String = ""
        Public Property IsForFilter() As Boolean = True

        Public ReadOnly Property Properties() As ItemProperty_List
            Get
                Return m_Properties
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    ''' <summary>
    ''' One property of the items (a column of the catalogue) with the tree of values it offers.
    ''' </summary>
    <Serializable()> Public Class ItemProperty
        Friend m_Group As ItemPropertyGroup
        Private ReadOnly m_ValuesMain As ItemValue_List

        Public Sub New()
            m_ValuesMain = New ItemValue_List(Me, Nothing)
        End Sub

        Public Property Name() As String = ""
        Public Property Type() As ItemPropertyTypes
        Public Property AutoAddNewValues() As Boolean = True
        Public Property IsForFilter() As Boolean = True
        Public Property ShowFilterOnStart() As Boolean
        ''' <summary>
        ''' Width of the ranges that number values are grouped in by the filter; 0 for none.
        ''' </summary>
        Public Property GroupEveryN() As Double
        Public Property XMLItemExport_Exported() As Boolean = True
        Public Property XMLPropExport_Exported() As Boolean = True

        Public ReadOnly Property Group() As ItemPropertyGroup
            Get
                Return m_Group
            End Get
        End Property

        <ComponentModel.Browsable(False)> Public ReadOnly Property Collector() As Collector
            Get
                If m_Group Is Nothing Then Return Nothing
                Return m_Group.m_Collector
            End Get
        End Property

        ''' <summary>
        ''' The root values; each holds its sub-values in Children.
        ''' </summary>
        Public ReadOnly Property ValuesMain() As ItemValue_List
            Get
                Return m_ValuesMain
            End Get
        End Property

        ''' <summary>
        ''' All values, each before its sub-values.
        ''' </summary>
        Public ReadOnly Property Values() As List(Of ItemValue)
            Get
                Dim l As New List(Of ItemValue)
                AddValues(l, m_ValuesMain)
                Return l
            End Get
        End Property

        Friend Shared Sub AddValues(ByVal l As List(Of ItemValue), ByVal vl As ItemValue_List)
            For Each v As ItemValue In vl
                l.Add(v)
                AddValues(l, v.Children)
            Next
        End Sub

        <ComponentModel.Browsable(False)> Public ReadOnly Property _Self() As ItemProperty
            Get
                Return Me
            End Get
        End Property

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    Public Class ItemPropertyTypes_Converter

        ''' <summary>
        ''' Orders two items by their value of the property in its kind (numbers, dates, text);
        ''' direction 1 is ascending, -1 descending. Items without a value come last either way.
        ''' </summary>
        Public Shared Function CompareItems(ByVal prop As ItemProperty, ByVal x As Item, ByVal y As Item, ByVal direction As Integer) As Integer
            Dim vx As ItemValue = x.GetValue(prop)
            Dim vy As ItemValue = y.GetValue(prop)
            If vx Is Nothing OrElse vy Is Nothing Then Return (vx Is Nothing).CompareTo(vy Is Nothing)
            Select Case prop.Type
                Case ItemPropertyTypes.Integer, ItemPropertyTypes.Decimal, ItemPropertyTypes.Currency
                    Return direction * vx.ValueDouble.CompareTo(vy.ValueDouble)
                Case ItemPropertyTypes.DateTime
                    Return direction * vx.ValueData.CompareTo(vy.ValueData)
                Case Else
                    Return direction * String.Compare(vx.ToString, vy.ToString)
            End Select
        End Function
    End Class

    ''' <summary>
    ''' Marks the Item settings that the item's property tab shows first.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> Public Class PROPCategoryAttribute
        Inherits Attribute
        Private ReadOnly m_Category As String

        Public Sub New(ByVal category As String)
            m_Category = category
        End Sub
    End Class
End Namespace

Namespace Global.VelvatorLib

    Public Class RectangleUtil

        ''' <summary>
        ''' The same rectangle with a width and height that are not negative.
        ''' </summary>
        Public Shared Function Normalize(ByVal r As Rectangle) As Rectangle
            Return Rectangle.FromLTRB(Math.Min(r.Left, r.Right), Math.Min(r.Top, r.Bottom), Math.Max(r.Left, r.Right), Math.Max(r.Top, r.Bottom))
        End Function
    End Class
End Namespace
