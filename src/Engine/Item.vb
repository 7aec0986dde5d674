Imports System.IO

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' One collected item: its name, description, the values it holds and its pictures.
    ''' </summary>
    <Serializable()> Public Class Item
        Friend m_Collector As Collector
        Private ReadOnly m_Assocations As New List(Of ItemAssociation)
        Private ReadOnly m_AdditionalPictures As New List(Of ItemPicture)
        <NonSerialized()> Private m_NoOfPictures As Integer

        <PROPCategory("PROP_MainGroup")> Public Property Name() As String = ""
        <PROPCategory("PROP_MainGroup")> Public Property Description() As String = ""
        ''' <summary>
        ''' The item's picture folder under the collection's BasePath; empty for none.
        ''' </summary>
        Public Property SubDir() As String = ""

        ''' <summary>
        ''' The number of pictures as counted by the last NoOfPictures_Refresh.
        ''' </summary>
        Public ReadOnly Property NoOfPictures() As Integer
            Get
                Return m_NoOfPictures
            End Get
        End Property

        Public Sub NoOfPictures_Refresh()
            m_NoOfPictures = m_AdditionalPictures.Count + PictureFiles().Length
        End Sub

        ''' <summary>
        ''' The files in the item's picture folder.
        ''' </summary>
        Friend Function PictureFiles() As String()
            If SubDir.Length = 0 OrElse m_Collector.BasePath Is Nothing OrElse Not Directory.Exists(SubDir_FullPath) Then Return New String() {}
            Return Directory.GetFiles(SubDir_FullPath)
        End Function

        Public Function SubDir_FullPath() As String
            Return Path.Combine(m_Collector.BasePath, SubDir)
        End Function

        ''' <summary>
        ''' Copies the file into the item's picture folder, which it gets on its first picture.
        ''' </summary>
        Public Sub SubDir_AddPicture(ByVal fileName As String)
            If m_Collector.BasePath Is Nothing Then Throw New InvalidOperationException("Save the collection first: pictures are kept in folders beside its file.")
            If SubDir.Length = 0 Then
                Dim n As Integer = 1
                Do While Directory.Exists(Path.Combine(m_Collector.BasePath, "Item" & n))
                    n += 1
                Loop
                SubDir = "Item" & n
            End If
            Directory.CreateDirectory(SubDir_FullPath)
            File.Copy(fileName, Path.Combine(SubDir_FullPath, Path.GetFileName(fileName)), True)
            NoOfPictures_Refresh()
        End Sub

        ''' <summary>
        ''' The item's value of the row colour property, or Nothing.
        ''' </summary>
        Public Function FindRowColor() As ItemValue
            Dim p As ItemProperty = m_Collector.RowColor_FindProperty
            If p Is Nothing Then Return Nothing
            Return GetValue(p)
        End Function

        ''' <summary>
        ''' Takes the name, description, values and additional pictures of the other item; the
        ''' picture folder stays its own.
        ''' </summary>
        Public Sub CopyFrom(ByVal source As Item)
            Name = source.Name
            Description = source.Description
            m_Assocations.AddRange(source.Assocations.Select(Function(a) New ItemAssociation(a.ItemValue)))
            For Each p As ItemPicture In source.AdditionalPictures
                m_AdditionalPictures.Add(New ItemPicture(Me, ItemPicture.Types.url, p.Url))
            Next
        End Sub

        <ComponentModel.Browsable(False)> Public ReadOnly Property Collector() As Collector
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
        ''' Makes the value the item's only value of the property; Nothing clears it. The collector's
        ''' item list reports the item as changed.
        ''' </summary>
        Public Sub SetValue_One(ByVal prop As ItemProperty, ByVal value As ItemValue)
            m_Assocations.RemoveAll(Function(a) a.ItemValue.ItemProperty Is prop)
            If value IsNot Nothing Then m_Assocations.Add(New ItemAssociation(value))
            If m_Collector IsNot Nothing AndAlso m_Collector.Items.Contains(Me) Then m_Collector.Items.ResetItem(m_Collector.Items.IndexOf(Me))
        End Sub

        ''' <summary>
        ''' Sets the value that the property grid gives: text or a colour. A value the property
        ''' lacks is added when it takes new values; empty text clears the value.
        ''' </summary>
        Public Sub SetValue_One_FromObject(ByVal prop As ItemProperty, ByVal value As Object)
            If value Is Nothing OrElse (TypeOf value Is String AndAlso CStr(value).Length = 0) Then
                SetValue_One(prop, Nothing)
                Exit Sub
            End If
            Dim found As ItemValue = prop.Values.FirstOrDefault(Function(v) If(TypeOf value Is Color, v.ValueInteger = DirectCast(value, Color).ToArgb, v.ToString = CStr(value)))
            If found Is Nothing Then
                If Not prop.AutoAddNewValues Then Throw New ArgumentException(String.Format("{0} is not a value of {1}.", value, prop.Name))
                found = New ItemValue
                prop.ValuesMain.Add(found)
                found.Value = value
            End If
            SetValue_One(prop, found)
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
