Imports System.ComponentModel

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' A list with change notification that hands each added element to its owner first.
    ''' </summary>
    <Serializable()> Public MustInherit Class OwnedList(Of T)
        Inherits BindingList(Of T)

        Protected MustOverride Sub Adopt(ByVal element As T)

        ''' <summary>
        ''' Called before an element leaves the list.
        ''' </summary>
        Protected Overridable Sub Release(ByVal element As T)
        End Sub

        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal element As T)
            Adopt(element)
            MyBase.InsertItem(index, element)
        End Sub

        Protected Overrides Sub RemoveItem(ByVal index As Integer)
            Release(Me(index))
            MyBase.RemoveItem(index)
        End Sub
    End Class

    <Serializable()> Public Class ItemPropertyGroup_List
        Inherits OwnedList(Of ItemPropertyGroup)
        Private ReadOnly m_Collector As Collector

        Friend Sub New(ByVal coll As Collector)
            m_Collector = coll
        End Sub
        Protected Overrides Sub Adopt(ByVal element As ItemPropertyGroup)
            element.m_Collector = m_Collector
        End Sub
        Protected Overrides Sub Release(ByVal element As ItemPropertyGroup)
            For Each p As ItemProperty In element.Properties
                m_Collector.ForgetProperty(p)
            Next
        End Sub
    End Class

    <Serializable()> Public Class ItemProperty_List
        Inherits OwnedList(Of ItemProperty)
        Private ReadOnly m_Group As ItemPropertyGroup

        Friend Sub New(ByVal group As ItemPropertyGroup)
            m_Group = group
        End Sub
        Protected Overrides Sub Adopt(ByVal element As ItemProperty)
            element.m_Group = m_Group
        End Sub
        Protected Overrides Sub Release(ByVal element As ItemProperty)
            If element.Collector IsNot Nothing Then element.Collector.ForgetProperty(element)
        End Sub
    End Class

    ''' <summary>
    ''' The values of a property (owner set, parent Nothing) or the sub-values of a value.
    ''' </summary>
    <Serializable()> Public Class ItemValue_List
        Inherits OwnedList(Of ItemValue)
        Private ReadOnly m_ItemProperty As ItemProperty
        Private ReadOnly m_Parent As ItemValue

        Friend Sub New(ByVal prop As ItemProperty, ByVal parent As ItemValue)
            m_ItemProperty = prop
            m_Parent = parent
        End Sub
        Protected Overrides Sub Adopt(ByVal element As ItemValue)
            element.m_ItemProperty = m_ItemProperty
            element.m_Parent = m_Parent
        End Sub
        Protected Overrides Sub Release(ByVal element As ItemValue)
            Dim coll As Collector = element.ItemProperty.Collector
            If coll Is Nothing Then Exit Sub
            Dim l As New List(Of ItemValue) From {element}
            ItemProperty.AddValues(l, element.Children)
            coll.ForgetValues(l)
        End Sub
    End Class

    ''' <summary>
    ''' The items of a collector; AddNew creates an item owned by it and raises ItemAdded.
    ''' </summary>
    <Serializable()> Public Class Item_List
        Inherits OwnedList(Of Item)
        Private ReadOnly m_Collector As Collector

        Friend Sub New(ByVal coll As Collector)
            m_Collector = coll
        End Sub
        Protected Overrides Sub Adopt(ByVal element As Item)
            element.m_Collector = m_Collector
        End Sub
        Protected Overrides Function AddNewCore() As Object
            Dim i As New Item
            Add(i)
            Return i
        End Function
    End Class

    <Serializable()> Public Class Report_List
        Inherits OwnedList(Of Report)
        Private ReadOnly m_Collector As Collector

        Friend Sub New(ByVal coll As Collector)
            m_Collector = coll
        End Sub
        Protected Overrides Sub Adopt(ByVal element As Report)
            element.m_Collector = m_Collector
        End Sub
    End Class

    <Serializable()> Public Class ShowProperty_List
        Inherits BindingList(Of ShowProperty)

        ''' <summary>
        ''' Moves the column to stand before the one now at toIndex (Count for last) and returns it.
        ''' </summary>
        Public Function MoveItem(ByVal fromIndex As Integer, ByVal toIndex As Integer, ByVal unused As Object) As ShowProperty
            Dim sp As ShowProperty = Me(fromIndex)
            RemoveAt(fromIndex)
            If toIndex > fromIndex Then toIndex -= 1
            Insert(toIndex, sp)
            Return sp
        End Function
    End Class

    ''' <summary>
    ''' The values ticked in one filter row; Prop is Nothing for a group row.
    ''' </summary>
    Public Class ItemValuesSelected
        Private ReadOnly m_Values As New List(Of ItemValue)

        Public Property Prop() As ItemProperty

        Public ReadOnly Property Values() As List(Of ItemValue)
            Get
                Return m_Values
            End Get
        End Property
    End Class
End Namespace
