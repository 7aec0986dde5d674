' Exposes each ItemProperty of an Item's collector as an editable row in a
' PropertyDescriptor-based UI such as a property grid. ItemProperty_Description reads a value by
' scanning the item's associations and writes through SetValue_One_FromObject, but only when the
' collector is not read-only. It also names the row and files it under its group, and attaches
' ItemProperty_TypeConverter. The converter passes strings through unchanged and offers the
' property's value tree as a drop-down list that the user may ignore and type past.
Imports System.ComponentModel
Imports VelvatorCollectorEngine

Friend Class ItemProperty_Description
    Inherits PropertyDescriptor

    Private m_ItemProperty As ItemProperty
    Public ReadOnly Property OurItemProperty() As ItemProperty
        Get
            Return m_ItemProperty
        End Get
    End Property

    Public Sub New(ByVal ip As ItemProperty)
        ' No attributes are passed here; FillAttributes supplies them, and the descriptor name is
        ' the property name, which GetProp matches against when the descriptor is not this class.
        MyBase.New(ip.Name, Nothing)
        m_ItemProperty = ip
    End Sub

    ''' <summary>
    ''' A Color property that does not auto-add new values is still shown and edited as plain text.
    ''' </summary>
    Private Function IsColor() As Boolean
        Return (OurItemProperty.Type = ItemPropertyTypes.Color) AndAlso OurItemProperty.AutoAddNewValues
    End Function

    Public Overrides ReadOnly Property ComponentType() As System.Type
        Get
            Return GetType(Item)
        End Get
    End Property
    Public Overrides ReadOnly Property PropertyType() As System.Type
        Get
            If IsColor() Then Return GetType(Color)
            Return GetType(String)
        End Get
    End Property

    ''' <summary>
    ''' The first association whose value belongs to this exact ItemProperty instance wins; a color
    ''' is rebuilt from its stored integer ARGB. An item with no such association gives an empty
    ''' string, and a non-Item component gives Nothing.
    ''' </summary>
    Public Overrides Function GetValue(ByVal component As Object) As Object
        If TypeOf component Is Item Then
            Dim itm As Item = DirectCast(component, Item)

            For Each assoc As ItemAssociation In itm.Assocations
                If assoc.ItemValue.ItemProperty Is Me.m_ItemProperty Then
                    If IsColor() Then Return Color.FromArgb(assoc.ItemValue.ValueInteger)
                    Return assoc.ItemValue.ToString
                End If
            Next
            Return ""
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Writes to a non-Item component or to a read-only collector are silently dropped; the value
    ''' is handed on exactly as the editor produced it.
    ''' </summary>
    Public Overrides Sub SetValue(ByVal component As System.Object, ByVal value As System.Object)
        If TypeOf component Is Item Then
            If Not Me.OurItemProperty.Collector.IsReadOnly Then
                Dim itm As Item = DirectCast(component, Item)
                itm.SetValue_One_FromObject(m_ItemProperty, value)
            End If
        End If
    End Sub

    Public Overrides ReadOnly Property IsReadOnly() As Boolean
        Get
            Return m_ItemProperty.Collector.IsReadOnly
        End Get
    End Property

    ''' <summary>
    ''' Returning False means no value is ever reported as differing from a default.
    ''' </summary>
    Public Overrides Function ShouldSerializeValue(ByVal component As Object) As Boolean
        Return False
    End Function
    ''' <summary>
    ''' Prefixes the zero-based index of the property within its group, zero-padded so that name
    ''' order follows group order. A group of more than 10 properties gets two digits, and more than
    ''' 100 gets three. For example, index 3 in a group of 12 shows as "03: Name". Ungrouped
    ''' properties keep the plain name.
    ''' </summary>
    Public Overrides ReadOnly Property DisplayName() As String
        Get
            If Me.m_ItemProperty.Group Is Nothing Then Return MyBase.DisplayName
            Dim sFormat As String = "{0:0"
            If Me.m_ItemProperty.Group.Properties.Count > 10 Then
                sFormat = sFormat & "0"
                If Me.m_ItemProperty.Group.Properties.Count > 100 Then
                    sFormat = sFormat & "0"
                End If
            End If
            sFormat = sFormat & "}"
            Return String.Format(sFormat, Me.m_ItemProperty.Group.Properties.IndexOf(Me.m_ItemProperty)) + ": " + MyBase.DisplayName
        End Get
    End Property

    ''' <summary>
    ''' The category groups rows by group name, and the converter attribute drives both text editing
    ''' and the drop-down list.
    ''' </summary>
    Protected Overrides Sub FillAttributes(ByVal attributeList As System.Collections.IList)
        MyBase.FillAttributes(attributeList)

        attributeList.Add(New DisplayNameAttribute(m_ItemProperty.Name))
        If Not m_ItemProperty.Group Is Nothing Then attributeList.Add(New CategoryAttribute(m_ItemProperty.Group.Name))
        attributeList.Add(New TypeConverterAttribute(GetType(ItemProperty_TypeConverter)))
    End Sub


    Public Overrides ReadOnly Property SupportsChangeEvents() As Boolean
        Get
            Return MyBase.SupportsChangeEvents
        End Get
    End Property
    Public Overrides Sub AddValueChanged(ByVal component As Object, ByVal handler As System.EventHandler)
        MyBase.AddValueChanged(component, handler)
    End Sub
    Public Overrides Sub RemoveValueChanged(ByVal component As Object, ByVal handler As System.EventHandler)
        MyBase.RemoveValueChanged(component, handler)
    End Sub

    ''' <summary>
    ''' Values cannot be reset, so ResetValue is intentionally empty.
    ''' </summary>
    Public Overrides Function CanResetValue(ByVal component As Object) As Boolean
        Return False
    End Function
    Public Overrides Sub ResetValue(ByVal component As Object)

    End Sub
End Class

Friend Class ItemProperty_TypeConverter
    Inherits TypeConverter

    ''' <summary>
    ''' Only strings are accepted from the editor, and they are returned unchanged, leaving
    ''' interpretation to Item.SetValue_One_FromObject.
    ''' </summary>
    Public Overrides Function CanConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal sourceType As System.Type) As Boolean
        If sourceType Is GetType(String) Then Return True
        Return MyBase.CanConvertFrom(context, sourceType)
    End Function
    Public Overrides Function ConvertFrom(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object) As Object
        If TypeOf value Is String Then Return value
        Return MyBase.ConvertFrom(context, culture, value)
    End Function
    Public Overrides Function CanConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal destinationType As System.Type) As Boolean
        Return MyBase.CanConvertTo(context, destinationType)
    End Function
    Public Overrides Function ConvertTo(ByVal context As System.ComponentModel.ITypeDescriptorContext, ByVal culture As System.Globalization.CultureInfo, ByVal value As Object, ByVal destinationType As System.Type) As Object
        If destinationType Is GetType(String) AndAlso TypeOf value Is String Then Return value
        Return MyBase.ConvertTo(context, culture, value, destinationType)
    End Function

    ''' <summary>
    ''' Finds the ItemProperty behind the row, first from this file's descriptor. Otherwise, when
    ''' Instance is an array whose first element is an Item, it takes the first property, in group
    ''' order across that item's collector, whose name equals the descriptor name. Nothing means no
    ''' standard values are offered.
    ''' </summary>
    Private Function GetProp(ByVal context As ITypeDescriptorContext) As ItemProperty
        If context IsNot Nothing Then
            If TypeOf context.PropertyDescriptor Is ItemProperty_Description Then
                Dim d As ItemProperty_Description = DirectCast(context.PropertyDescriptor, ItemProperty_Description)
                If d.OurItemProperty IsNot Nothing Then Return d.OurItemProperty
            End If

            If TypeOf context.Instance Is Array AndAlso TypeOf context.Instance(0) Is Item AndAlso context.PropertyDescriptor IsNot Nothing Then
                ' This is the most natural way to access properties from Item.
                Dim itm As Item = DirectCast(context.Instance(0), Item)
                For Each g As ItemPropertyGroup In itm.Collector.ItemPropertyGroups
                    For Each p As ItemProperty In g.Properties
                        If p.Name = context.PropertyDescriptor.Name Then Return p
                    Next
                Next
            End If
        End If
        Return Nothing
    End Function
    Public Overrides Function GetStandardValuesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        If GetProp(context) IsNot Nothing Then Return True
        Return False
    End Function
    ''' <summary>
    ''' Flattens the value tree depth-first with parents before their children. For example, A with
    ''' children A1 and A2, followed by B, gives A, A1, A2, B.
    ''' </summary>
    Public Overrides Function GetStandardValues(ByVal context As System.ComponentModel.ITypeDescriptorContext) As System.ComponentModel.TypeConverter.StandardValuesCollection
        Dim p As ItemProperty = GetProp(context)
        If p IsNot Nothing Then
            Dim l As New List(Of ItemValue)
            AddValues(l, p.ValuesMain)
            Return New TypeConverter.StandardValuesCollection(l)
        End If
        Return Nothing
    End Function
    Private Sub AddValues(ByVal l As List(Of ItemValue), ByVal v As ItemValue_List)
        For Each v2 As ItemValue In v
            l.Add(v2)
            If v2.Children.Count > 0 Then AddValues(l, v2.Children)
        Next
    End Sub
    ''' <summary>
    ''' Non-exclusive, so the user may type a value that is not in the list.
    ''' </summary>
    Public Overrides Function GetStandardValuesExclusive(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return False
    End Function
    Public Overrides Function GetPropertiesSupported(ByVal context As System.ComponentModel.ITypeDescriptorContext) As Boolean
        Return MyBase.GetPropertiesSupported(context)
    End Function
End Class
