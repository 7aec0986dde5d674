Imports System.ComponentModel

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' Base of the report parts that tell their listeners of each changed setting.
    ''' </summary>
    <Serializable()> Public MustInherit Class ReportObject
        ''' <summary>
        ''' Both events are NonSerialized, so a loaded report object has no listeners until they
        ''' subscribe again.
        ''' </summary>
        <NonSerialized()> Public Event PropertyChangingEvent(ByVal sender As Object, ByVal e As PropertyChangingEventArgs)
        <NonSerialized()> Public Event PropertyChangedEvent(ByVal sender As Object, ByVal e As PropertyChangedEventArgs)
        ''' <summary>
        ''' This flag is not saved either, so a loaded object starts with events on.
        ''' </summary>
        <NonSerialized()> Private m_DisableEvents As Boolean

        ''' <summary>
        ''' While set, changes raise no events (a printed record's values are filled in so).
        ''' </summary>
        <Browsable(False)> Public Property DisableEvents() As Boolean
            Get
                Return m_DisableEvents
            End Get
            Set(ByVal value As Boolean)
                m_DisableEvents = value
            End Set
        End Property

        Protected Sub SetField(Of T)(ByRef field As T, ByVal value As T, ByVal name As String)
            ' Assigning a value that the type's default comparer finds equal returns at once, with
            ' no events and no write.
            If Collections.Generic.EqualityComparer(Of T).Default.Equals(field, value) Then Return
            ' Changing fires before the write and Changed fires after it. A handler of the first
            ' still reads the old value, and a handler of the second reads the new one. The name
            ' must be the property's own spelling.
            If Not m_DisableEvents Then RaiseEvent PropertyChangingEvent(Me, New PropertyChangingEventArgs(name))
            field = value
            If Not m_DisableEvents Then RaiseEvent PropertyChangedEvent(Me, New PropertyChangedEventArgs(name))
        End Sub
    End Class

    ''' <summary>
    ''' A report of the collection: page settings, sections with their items, and bindings.
    ''' Lengths are in cm.
    ''' </summary>
    <Serializable()> Public Class Report
        Inherits ReportObject
        ''' <summary>
        ''' Set by Report_List when the report is added to a collector's list; Nothing for a report
        ''' in no list.
        ''' </summary>
        Friend m_Collector As Collector
        Private m_Name As String = ""
        Private m_Landscape As Boolean
        ''' <summary>
        ''' Each of the four margins defaults to 2 cm.
        ''' </summary>
        Private m_Margin_Top As Double = 2
        Private m_Margin_Bottom As Double = 2
        Private m_Margin_Left As Double = 2
        Private m_Margin_Right As Double = 2
        ''' <summary>
        ''' Both lists are created with the report and the fields are ReadOnly, so references to
        ''' them stay valid.
        ''' </summary>
        Private ReadOnly m_Sections As New ReportSection_List
        Private ReadOnly m_Bindings As New ReportBinding_List

        Public Sub New()
            ' A new report starts with one Detail section. The sections list is a plain
            ' BindingList, so a section keeps no link back to its report.
            m_Sections.Add(New ReportSection(ReportSection.SectionTypes.Detail))
        End Sub

        Public Property Name() As String
            Get
                Return m_Name
            End Get
            Set(ByVal value As String)
                ' Goes through SetField, so the change raises both events unless DisableEvents is
                ' set; the margin setters below work the same way.
                SetField(m_Name, value, "Name")
            End Set
        End Property

        Public Property Landscape() As Boolean
            Get
                Return m_Landscape
            End Get
            Set(ByVal value As Boolean)
                SetField(m_Landscape, value, "Landscape")
            End Set
        End Property

        Public Property Margin_Top() As Double
            Get
                Return m_Margin_Top
            End Get
            Set(ByVal value As Double)
                SetField(m_Margin_Top, value, "Margin_Top")
            End Set
        End Property

        Public Property Margin_Bottom() As Double
            Get
                Return m_Margin_Bottom
            End Get
            Set(ByVal value As Double)
                SetField(m_Margin_Bottom, value, "Margin_Bottom")
            End Set
        End Property

        Public Property Margin_Left() As Double
            Get
                Return m_Margin_Left
            End Get
            Set(ByVal value As Double)
                SetField(m_Margin_Left, value, "Margin_Left")
            End Set
        End Property

        Public Property Margin_Right() As Double
            Get
                Return m_Margin_Right
            End Get
            Set(ByVal value As Double)
                SetField(m_Margin_Right, value, "Margin_Right")
            End Set
        End Property

        ''' <summary>
        ''' The grid settings are plain auto-properties, so unlike the settings above, changing them
        ''' raises neither event.
        ''' </summary>
        Public Property GridOn() As Boolean = True
        Public Property GridX() As Double = 0.5
        Public Property GridY() As Double = 0.5

        <Browsable(False)> Public ReadOnly Property Sections() As ReportSection_List
            Get
                Return m_Sections
            End Get
        End Property

        <Browsable(False)> Public ReadOnly Property Bindings() As ReportBinding_List
            Get
                Return m_Bindings
            End Get
        End Property

        <Browsable(False)> Public ReadOnly Property Collector() As Collector
            Get
                Return m_Collector
            End Get
        End Property
    End Class

    <Serializable()> Public Class ReportSection_List
        Inherits BindingList(Of ReportSection)

        ''' <summary>
        ''' The first section of the type, or Nothing.
        ''' </summary>
        Public Function FindSection(ByVal type As ReportSection.SectionTypes) As ReportSection
            ' Aliased types share a value, so FindSection(MainSection) also finds a Detail
            ' section.
            Return Me.FirstOrDefault(Function(s) s.SectionType = type)
        End Function
    End Class

    ''' <summary>
    ''' A band of the report. The designer and the printer name some types differently; those
    ''' names stand for the same type.
    ''' </summary>
    <Serializable()> Public Class ReportSection
        Inherits ReportObject

        ''' <summary>
        ''' Each alias has the value of the name it stands for, for example PageHeader = PageHead =
        ''' 1, so code may use either spelling.
        ''' </summary>
        Public Enum SectionTypes
            Header
            PageHead
            Group
            Detail
            GroupFooter
            PageFoot
            Footer
            ZeroDet
            ReportHeader = Header
            PageHeader = PageHead
            GroupHeader = Group
            MainSection = Detail
            PageFooter = PageFoot
            ReportFooter = Footer
        End Enum

        Private ReadOnly m_SectionType As SectionTypes
        Private m_Name As String
        ''' <summary>
        ''' New sections are 2 cm high.
        ''' </summary>
        Private m_Height As Double = 2
        ''' <summary>
        ''' Items added here get this section as their Section through ReportItem_List.
        ''' </summary>
        Private ReadOnly m_Items As New ReportItem_List(Me)
        ''' <summary>
        ''' A plain List, so adding or removing a group field raises no list event.
        ''' </summary>
        Private ReadOnly m_GroupFields As New List(Of ReportGroupField)

        Public Sub New(ByVal type As SectionTypes)
            m_SectionType = type
            ' The name comes from the enum value, so a section made with an alias may carry either
            ' spelling of its type.
            m_Name = type.ToString
        End Sub

        ''' <summary>
        ''' Fixed at construction; a section cannot change its type afterwards.
        ''' </summary>
        Public ReadOnly Property SectionType() As SectionTypes
            Get
                Return m_SectionType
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

        Public Property Height() As Double
            Get
                Return m_Height
            End Get
            Set(ByVal value As Double)
                SetField(m_Height, value, "Height")
            End Set
        End Property

        <Browsable(False)> Public ReadOnly Property Items() As ReportItem_List
            Get
                Return m_Items
            End Get
        End Property

        ''' <summary>
        ''' The sort and group keys of a group section.
        ''' </summary>
        <Browsable(False)> Public ReadOnly Property GroupFields() As List(Of ReportGroupField)
            Get
                ' The live list is returned, so callers add and remove keys on it directly.
                Return m_GroupFields
            End Get
        End Property

        Public Overrides Function ToString() As String
            ' ReportItem.FullName uses this as the prefix of an item's full name.
            Return m_Name
        End Function
    End Class

    <Serializable()> Public Class ReportItem_List
        Inherits OwnedList(Of ReportItem)
        Private ReadOnly m_Section As ReportSection

        Friend Sub New(ByVal section As ReportSection)
            m_Section = section
        End Sub
        Protected Overrides Sub Adopt(ByVal element As ReportItem)
            ' Sets the back link before the item enters the list.
            element.m_Section = m_Section
        End Sub
    End Class

    ''' <summary>
    ''' A sort and group key: a property of the items, or the item's name.
    ''' </summary>
    <Serializable()> Public Class ReportGroupField
        Public Property ItemProperty() As ItemProperty
        Public Property SpecialItemType() As ReportItem.SpecialItemTypes
        Public Property Descending() As Boolean
        ''' <summary>
        ''' The value of the last printed item, to see where the group changes.
        ''' </summary>
        <NonSerialized()> Private m_LastItemValue As ItemValue
        ''' <summary>
        ''' Stored in a NonSerialized field, so it is Nothing again after loading.
        ''' </summary>
        Public Property LastItemValue() As ItemValue
            Get
                Return m_LastItemValue
            End Get
            Set(ByVal value As ItemValue)
                m_LastItemValue = value
            End Set
        End Property

        Public Overrides Function ToString() As String
            If ItemProperty IsNot Nothing Then Return ItemProperty.ToString
            ' With no property, the enum name is shown. PartNumber shares Name's value, so either
            ' spelling may appear.
            Return SpecialItemType.ToString
        End Function
    End Class

    ''' <summary>
    ''' Sets a colour of a report item from each printed item's value of a property.
    ''' </summary>
    <Serializable()> Public Class ReportBinding
        ''' <summary>
        ''' Report, ItemProperty and ReportItem are plain references, and adding a binding to
        ''' ReportBinding_List sets none of them.
        ''' </summary>
        Public Property Report() As Report
        Public Property ItemProperty() As ItemProperty
        Public Property ReportItem() As ReportItem
        ''' <summary>
        ''' The name of the ReportItem setting to write; CheckFields rejects an empty one.
        ''' </summary>
        Public Property ReportItemPropertyName() As String
        ''' <summary>
        ''' Not saved, so PrevValue is Nothing after loading.
        ''' </summary>
        <NonSerialized()> Private m_PrevValue As Object
        Public Property PrevValue() As Object
            Get
                Return m_PrevValue
            End Get
            Set(ByVal value As Object)
                m_PrevValue = value
            End Set
        End Property
    End Class

    <Serializable()> Public Class ReportBinding_List
        Inherits BindingList(Of ReportBinding)

        ''' <summary>
        ''' False when a row lacks one of its fields.
        ''' </summary>
        Public Function CheckFields() As Boolean
            ' All is True for an empty list, so a report with no bindings passes. A row whose
            ' ReportItemPropertyName is "" fails.
            Return Me.All(Function(b) b.ItemProperty IsNot Nothing AndAlso b.ReportItem IsNot Nothing AndAlso Not String.IsNullOrEmpty(b.ReportItemPropertyName))
        End Function
    End Class

    ''' <summary>
    ''' The name a report item's setting shows under in the bindings dialog.
    ''' </summary>
    <AttributeUsage(AttributeTargets.Property)> Public Class PROPNameAttribute
        Inherits Attribute
        Private ReadOnly m_DisplayName As String

        Public Sub New(ByVal displayName As String)
            ' Read back through DisplayName. The ReportItem colour settings carry labels such as
            ' "Fill colour 1".
            m_DisplayName = displayName
        End Sub

        Public ReadOnly Property DisplayName() As String
            Get
                Return m_DisplayName
            End Get
        End Property
    End Class
End Namespace
