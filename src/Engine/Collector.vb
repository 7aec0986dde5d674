Imports System.IO
Imports System.Runtime.Serialization
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Global.VelvatorCollectorEngine

    ''' <summary>
    ''' The document root: the property groups, the items, the reports, the shown columns and the
    ''' window settings of one collection. It is saved whole as one .col file.
    ''' </summary>
    <Serializable()> Public Class Collector

        Private ReadOnly m_ItemPropertyGroups As New ItemPropertyGroup_List(Me)
        Private ReadOnly m_Items As New Item_List(Me)
        Private ReadOnly m_Reports As New Report_List(Me)
        Private ReadOnly m_ShowProperties As New ShowProperty_List
        Private m_IsReadOnly As Boolean
        <NonSerialized()> Private m_BasePath As String
        Private m_RowColorProperty As ItemProperty

        ''' <summary>
        ''' How the search text is matched with the names, in the order of the search combo box.
        ''' </summary>
        Public Enum FilterOptions
            StartsWith
            Contains
            EndsWith
        End Enum

        <NonSerialized()> Public Event OnIsReadOnlyChanged(ByVal sender As Object)

        Public ReadOnly Property ItemPropertyGroups() As ItemPropertyGroup_List
            Get
                Return m_ItemPropertyGroups
            End Get
        End Property

        Public ReadOnly Property Items() As Item_List
            Get
                Return m_Items
            End Get
        End Property

        Public ReadOnly Property Reports() As Report_List
            Get
                Return m_Reports
            End Get
        End Property

        ''' <summary>
        ''' The property columns of the item list, in their order.
        ''' </summary>
        Public ReadOnly Property ShowProperties() As ShowProperty_List
            Get
                Return m_ShowProperties
            End Get
        End Property

        Public Property ShowNoOfPictures() As Boolean

        Public Property IsReadOnly() As Boolean
            Get
                Return m_IsReadOnly
            End Get
            Set(ByVal value As Boolean)
                If m_IsReadOnly = value Then Exit Property
                m_IsReadOnly = value
                RaiseEvent OnIsReadOnlyChanged(Me)
            End Set
        End Property

        Public Property UI_ColorA() As Color = SystemColors.Control
        Public Property UI_ColorB() As Color = SystemColors.Window
        Public Property UI_ColorBack() As Color = SystemColors.AppWorkspace
        Public Property UI_SplitterDistance1() As Integer
        Public Property UI_SplitterDistance2() As Integer
        Public Property UI_SplitterDistance3() As Integer
        Public Property UI_SplitterDistance4() As Integer
        Public Property UI_Name_Width() As Integer = 200
        Public Property UI_NoOfPictures_Width() As Integer = 60

        ''' <summary>
        ''' The folder of the file last opened or saved; Nothing for a collection never saved.
        ''' </summary>
        Public ReadOnly Property BasePath() As String
            Get
                Return m_BasePath
            End Get
        End Property

        ''' <summary>
        ''' The items that hold one of the ticked values of every filter row and whose name matches
        ''' the search text.
        ''' </summary>
        Public Function Items_GetFiltered(ByVal selected As List(Of ItemValuesSelected), ByVal searchText As String, ByVal opt As FilterOptions) As List(Of Item)
            Return m_Items.Where(Function(i) selected.All(Function(s) i.Assocations.Any(Function(a) s.Values.Contains(a.ItemValue))) AndAlso NameMatches(i.Name, searchText, opt)).ToList
        End Function

        Private Shared Function NameMatches(ByVal name As String, ByVal searchText As String, ByVal opt As FilterOptions) As Boolean
            If String.IsNullOrEmpty(searchText) Then Return True
            Dim c As StringComparison = StringComparison.CurrentCultureIgnoreCase
            Select Case opt
                Case FilterOptions.StartsWith : Return name.StartsWith(searchText, c)
                Case FilterOptions.EndsWith : Return name.EndsWith(searchText, c)
                Case Else : Return name.IndexOf(searchText, c) >= 0
            End Select
        End Function

        ''' <summary>
        ''' The colour property that paints the rows of the item list, or Nothing.
        ''' </summary>
        Public Function RowColor_FindProperty() As ItemProperty
            Return m_RowColorProperty
        End Function

        ''' <summary>
        ''' Adds a group with a colour property and a few colours, and paints the rows with it.
        ''' </summary>
        Public Sub RowColor_AddDefaultProperty()
            Dim g As New ItemPropertyGroup With {.Name = "Row colour", .IsForFilter = False}
            Dim p As New ItemProperty With {.Name = "Row colour", .Type = ItemPropertyTypes.Color, .IsForFilter = False}
            g.Properties.Add(p)
            For Each c As Color In {Color.LightPink, Color.LightGreen, Color.LightBlue, Color.LightYellow, Color.LightGray}
                p.ValuesMain.Add(New ItemValue(c))
            Next
            m_ItemPropertyGroups.Add(g)
            m_RowColorProperty = p
        End Sub

        ''' <summary>
        ''' Takes the values away from every item that holds them.
        ''' </summary>
        Friend Sub ForgetValues(ByVal values As List(Of ItemValue))
            For Each i As Item In m_Items
                i.Assocations.RemoveAll(Function(a) values.Contains(a.ItemValue))
            Next
        End Sub

        ''' <summary>
        ''' Takes a removed property's values from the items and its column from the item list.
        ''' </summary>
        Friend Sub ForgetProperty(ByVal prop As ItemProperty)
            ForgetValues(prop.Values)
            If prop Is m_RowColorProperty Then m_RowColorProperty = Nothing
            For Each sp As ShowProperty In m_ShowProperties.Where(Function(x) x.ItemProperty Is prop).ToList
                m_ShowProperties.Remove(sp)
            Next
        End Sub

        Public Sub Save(ByVal fileName As String)
            Using s As New FileStream(fileName, FileMode.Create)
                Dim f As New BinaryFormatter
                f.Serialize(s, Me)
            End Using
            m_BasePath = Path.GetDirectoryName(Path.GetFullPath(fileName))
        End Sub

        ''' <summary>
        ''' Reads a collection saved by Save; a file that holds none raises InvalidDataException.
        ''' </summary>
        Public Shared Function Open(ByVal fileName As String) As Collector
            Dim c As Collector
            Using s As New FileStream(fileName, FileMode.Open, FileAccess.Read)
                Try
                    Dim f As New BinaryFormatter
                    c = DirectCast(f.Deserialize(s), Collector)
                Catch ex As Exception When TypeOf ex Is SerializationException OrElse TypeOf ex Is InvalidCastException
                    Throw New InvalidDataException(String.Format("{0} is not a collector file.", fileName), ex)
                End Try
            End Using
            c.m_BasePath = Path.GetDirectoryName(Path.GetFullPath(fileName))
            Return c
        End Function
    End Class
End Namespace
