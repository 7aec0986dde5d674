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

        Public ReadOnly Property Collector() As Collector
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

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class
End Namespace
