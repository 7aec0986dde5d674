Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' One collected item: its name, description, the values it holds and its pictures.
    ''' </summary>
    <Serializable()> Public Class Item
        Friend m_Collector As Collector
        Private ReadOnly m_Assocations As New List(Of ItemAssociation)
        Private ReadOnly m_AdditionalPictures As New List(Of ItemPicture)

        Public Property Name() As String = ""
        Public Property Description() As String = ""
        ''' <summary>
        ''' The item's picture folder under the collection's BasePath; empty for none.
        ''' </summary>
        Public Property SubDir() As String = ""

        Public ReadOnly Property Collector() As Collector
            Get
                Return m_Collector
            End Get
        End Property

        ''' <summary>
        ''' The values the item holds.
        ''' </summary>
        Public ReadOnly Property Assocations() As List(Of ItemAssociation)
            Get
                Return m_Assocations
            End Get
        End Property

        Public ReadOnly Property AdditionalPictures() As List(Of ItemPicture)
            Get
                Return m_AdditionalPictures
            End Get
        End Property

        ''' <summary>
        ''' The item's first value of the property, or Nothing.
        ''' </summary>
        Public Function GetValue(ByVal prop As ItemProperty) As ItemValue
            For Each a As ItemAssociation In m_Assocations
                If a.ItemValue.ItemProperty Is prop Then Return a.ItemValue
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' Makes the value the item's only value of the property; Nothing clears it.
        ''' </summary>
        Public Sub SetValue_One(ByVal prop As ItemProperty, ByVal value As ItemValue)
            m_Assocations.RemoveAll(Function(a) a.ItemValue.ItemProperty Is prop)
            If value IsNot Nothing Then m_Assocations.Add(New ItemAssociation(value))
        End Sub

        Public Overrides Function ToString() As String
            Return Name
        End Function
    End Class

    <Serializable()> Public Class ItemAssociation
        Private ReadOnly m_ItemValue As ItemValue

        Public Sub New(ByVal value As ItemValue)
            m_ItemValue = value
        End Sub

        Public ReadOnly Property ItemValue() As ItemValue
            Get
                Return m_ItemValue
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A picture of an item that is not a file of its picture folder.
    ''' </summary>
    <Serializable()> Public Class ItemPicture
        Public Enum Types
            url
        End Enum

        Private ReadOnly m_Item As Item
        Private ReadOnly m_Type As Types
        Private ReadOnly m_Url As String

        Public Sub New(ByVal owner As Item, ByVal type As Types, ByVal url As String)
            m_Item = owner
            m_Type = type
            m_Url = url
        End Sub

        Public ReadOnly Property Item() As Item
            Get
                Return m_Item
            End Get
        End Property

        Public ReadOnly Property Url() As String
            Get
                Return m_Url
            End Get
        End Property
    End Class

    ''' <summary>
    ''' A property column of the item list.
    ''' </summary>
    <Serializable()> Public Class ShowProperty
        Private ReadOnly m_ItemProperty As ItemProperty

        Public Sub New(ByVal coll As Collector, ByVal prop As ItemProperty)
            m_ItemProperty = prop
        End Sub

        Public ReadOnly Property ItemProperty() As ItemProperty
            Get
                Return m_ItemProperty
            End Get
        End Property

        Public Property Width() As Integer = 100

        Public Overrides Function ToString() As String
            Return m_ItemProperty.ToString
        End Function
    End Class
End Namespace
