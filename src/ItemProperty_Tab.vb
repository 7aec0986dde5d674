' Supplies a PropertyGrid tab that lists an Item's properties carrying PROP_MainGroup, then one
' dynamic descriptor for each ItemProperty in every group of the item's collector. Main-group
' entries come first, followed by collector groups in their enumerated order.
Imports System
Imports System.Drawing
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Windows.Forms.Design
Imports VelvatorCollectorEngine

Public Class ItemProperty_Tab
    Inherits PropertyTab

    Public Overrides Function GetProperties(ByVal component As Object, ByVal attributes() As System.Attribute) As PropertyDescriptorCollection

        If TypeOf component Is Item Then
            Dim _item As Item = CType(component, Item)

            Dim _collection As New List(Of PropertyDescriptor)

            ' Only properties whose attributes match the PROPCategoryAttribute are returned; the
            ' attributes argument passed to this method is not used.
            For Each p As PropertyDescriptor In TypeDescriptor.GetProperties(GetType(Item), _
                        New Attribute() {New PROPCategoryAttribute("PROP_MainGroup")})

                _collection.Add(p)
            Next

            ' The collector is read without a null check, so each Item shown here needs a
            ' Collector.
            For Each group As ItemPropertyGroup In _item.Collector.ItemPropertyGroups
                For Each p As ItemProperty In group.Properties
                    _collection.Add(New ItemProperty_Description(p))
                Next
            Next

            Return New PropertyDescriptorCollection(_collection.ToArray())
        End If

        ' Any component that is not an Item gets Nothing instead of an empty collection.
        Return Nothing

    End Function

    Public Overrides ReadOnly Property TabName As String
        Get
            Return My.Resources.Item_PropertyTab_TabName
        End Get
    End Property

    Public Overrides ReadOnly Property Bitmap As System.Drawing.Bitmap
        Get
            Return My.Resources.Item_PropertyTabBmp
        End Get
    End Property

    Public Overrides Function CanExtend(ByVal extendee As Object) As Boolean
        ' Indicates that this property tab can be used for items
        If TypeOf extendee Is Item Then
            Return True
        End If

        ' Anything other than an Item is left to the base class to decide.
        Return MyBase.CanExtend(extendee)
    End Function

    Public Overrides Function GetDefaultProperty(ByVal component As Object) As PropertyDescriptor
        Return MyBase.GetDefaultProperty(component)
    End Function

End Class
