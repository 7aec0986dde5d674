' A form that lets the user pick which items and which item properties to export, then writes them
' as XML, Excel or CSV through the collector's save methods. Assigning myCollector rebuilds a
' two-level tree of property groups and their properties, whose check marks read and write each
' property's XMLItemExport_Exported flag. Assigning myItems fills a checked list with every item
' checked. One lock flag is shared by FillTree and the tree's AfterCheck handler, so check marks
' set by code are not treated as user changes. On OK, the checked items, the chosen file name and
' the format index decide which save method of myCollector runs, so myCollector must be set before
' OK is clicked.
Option Strict On
Imports System.IO
''' <summary>
''' Creates the Item XML document
''' </summary>
Public Class XMLExport_Items
    ''' <summary>
    ''' This is the collector
    ''' </summary>
    Private m_Collector As VelvatorCollectorEngine.Collector
    ''' <summary>
    ''' Setting the collector rebuilds the property tree at once, so the tree shows the last
    ''' assigned collector; assigning Nothing leaves the tree empty.
    ''' </summary>
    Public Property myCollector() As VelvatorCollectorEngine.Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As VelvatorCollectorEngine.Collector)
            m_Collector = value
            FillTree()
        End Set
    End Property
    ''' <summary>
    ''' This is the list of items we shall export
    ''' </summary>
    Private m_Items As List(Of VelvatorCollectorEngine.Item)
    ''' <summary>
    ''' Setting the list refills the checked list box with every item checked; assigning Nothing
    ''' leaves the box empty.
    ''' </summary>
    Public Property myItems() As List(Of VelvatorCollectorEngine.Item)
        Get
            Return m_Items
        End Get
        Set(ByVal value As List(Of VelvatorCollectorEngine.Item))
            m_Items = value
            FillItems()
        End Set
    End Property
    ''' <summary>
    ''' This is the TreeNode with the ItemPropertyGroup in it. It also expands itself with the ItemProperties
    ''' </summary>
    Private Class TreeItem
        Inherits TreeNode
        ''' <summary>
        ''' Exactly one of myGroup and myProp is set, depending on which constructor built the node;
        ''' the AfterCheck handler uses this to tell group nodes from property nodes.
        ''' </summary>
        Public ReadOnly myGroup As VelvatorCollectorEngine.ItemPropertyGroup
        Public ReadOnly myProp As VelvatorCollectorEngine.ItemProperty
        Public Sub New(ByVal g As VelvatorCollectorEngine.ItemPropertyGroup)
            myGroup = g
            Text = g.ToString()
            Expand()
        End Sub
        Public Sub New(ByVal p As VelvatorCollectorEngine.ItemProperty)
            myProp = p
            Text = p.ToString()
            ' A property node starts checked when its property is already marked for export, so
            ' the tree opens with the stored selection.
            Checked = p.XMLItemExport_Exported
        End Sub
    End Class
    ''' <summary>
    ''' True while code is changing check marks; TreeView_AfterCheck returns at once while it is
    ''' set, so these changes neither recurse nor rewrite export flags.
    ''' </summary>
    Private TreeView_AfterCheck_Lock As Boolean = False
    ''' <summary>
    ''' Fill the TreeView with all ItemPropertyGroups and ItemProperties of the collector
    ''' </summary>
    Private Sub FillTree()
        Try
            ' The lock goes up before any node is built because setting Checked on the new nodes
            ' raises AfterCheck.
            TreeView_AfterCheck_Lock = True
            TreeView.BeginUpdate()
            TreeView.Nodes.Clear()
            If m_Collector IsNot Nothing Then
                For Each g As VelvatorCollectorEngine.ItemPropertyGroup In m_Collector.ItemPropertyGroups
                    Dim gn As New TreeItem(g)
                    TreeView.Nodes.Add(gn)
                    ' A group is checked only when all of its properties are exported; a group of
                    ' three with one unexported property shows unchecked, and a group with no
                    ' properties shows checked because gc stays True.
                    Dim gc As Boolean = True
                    For Each p As VelvatorCollectorEngine.ItemProperty In g.Properties
                        gn.Nodes.Add(New TreeItem(p))
                        If Not p.XMLItemExport_Exported Then gc = False
                    Next
                    gn.Checked = gc
                Next
            End If
            TreeView.EndUpdate()
        Finally
            TreeView_AfterCheck_Lock = False
        End Try
    End Sub
    ''' <summary>
    ''' User (de-)selected a Node within the tree
    ''' </summary>
    Private Sub TreeView_AfterCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterCheck
        ' Ignores events raised by FillTree or by this handler's own changes to Checked further
        ' down.
        If TreeView_AfterCheck_Lock Then Return

        Try
            ' Setting Checked on child or parent nodes below raises AfterCheck again; with the
            ' lock set those nested calls return without doing anything.
            TreeView_AfterCheck_Lock = True
            Dim n As TreeItem = DirectCast(e.Node, TreeItem)
            ' A group's new state is copied to every child node and to each child's export flag.
            If n.myGroup IsNot Nothing Then
                For Each p As TreeItem In n.Nodes
                    p.Checked = n.Checked
                    p.myProp.XMLItemExport_Exported = n.Checked
                Next
            ElseIf n.myProp IsNot Nothing Then
                n.myProp.XMLItemExport_Exported = n.Checked
                ' Checking a property rechecks its group only once every sibling is checked;
                ' unchecking any property unchecks its group, and the lock keeps that from
                ' cascading down to the siblings.
                If n.Checked Then
                    Dim gn As TreeNode = n.Parent
                    If gn IsNot Nothing Then
                        Dim gc As Boolean = True
                        For Each p As TreeNode In gn.Nodes
                            If Not p.Checked Then
                                gc = False
                                Exit For
                            End If
                        Next
                        gn.Checked = gc
                    End If
                ElseIf n.Parent IsNot Nothing Then
                    n.Parent.Checked = False
                End If
            End If
        Catch ex As Exception
            ' Errors are shown to the user and the dialog stays open.
            MessageBox.Show(Me, ex.Message)
        Finally
            TreeView_AfterCheck_Lock = False
        End Try
    End Sub
    ''' <summary>
    ''' Fill the ItemsCheckedlist with all Items of myItems
    ''' </summary>
    Private Sub FillItems()
        CheckedListBox_Items.BeginUpdate()
        CheckedListBox_Items.Items.Clear()
        If m_Items IsNot Nothing Then
            For Each i As VelvatorCollectorEngine.Item In m_Items
                ' The Item object itself is added, so the box shows its ToString text and
                ' CheckedItems later yields Item objects that can be copied into the export array.
                CheckedListBox_Items.Items.Add(i, True)
            Next
        End If
        CheckedListBox_Items.EndUpdate()
    End Sub
    ''' <summary>
    ''' Select all Items in the ItemsCheckedlist
    ''' </summary>
    Private Sub CheckList_SelectAll_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckList_SelectAll_Button.Click
        Try
            For i As Integer = 0 To CheckedListBox_Items.Items.Count - 1
                CheckedListBox_Items.SetItemChecked(i, True)
            Next
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Deselect all Items in the ItemsCheckedlist
    ''' </summary>
    Private Sub CheckList_DeselectAll_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckList_DeselectAll_Button.Click
        Try
            For i As Integer = 0 To CheckedListBox_Items.Items.Count - 1
                CheckedListBox_Items.SetItemChecked(i, False)
            Next
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Fill the default filename to be in a writable folder.
    ''' </summary>
    Private Sub XMLExport_Items_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The default file goes in the user's Personal folder under a name from the resources;
        ' selecting format 0 then raises SelectedIndexChanged when the index changes, which sets
        ' the extension to xml.
        TextBox_Filename.Text = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), My.Resources.XMLExport_Items_FileName)
        ComboBox_Format.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Close the Form
    ''' </summary>
    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Close()
    End Sub
    ''' <summary>
    ''' Format the file extension as needed by the ComboBox_Format selected item.
    ''' </summary>
    Private Function WezExt() As String
        ' The index order here must match the Case branches in OK_Button_Click: 0 is xml, 1 is xls
        ' and 2 is csv; any other index gives an empty extension.
        Select Case ComboBox_Format.SelectedIndex
            Case 0
                Return "xml"
            Case 1
                Return "xls"
            Case 2
                Return "csv"
            Case Else
                Return ""
        End Select
    End Function
    ''' <summary>
    ''' Update the file extension to match the format of the ComboBox_Format.SelectedItem
    ''' </summary>
    Private Sub ComboBox_Format_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_Format.SelectedIndexChanged
        Try
            ' An empty box is left alone; otherwise the existing extension is replaced, so
            ' choosing index 2 turns "C:\Docs\items.xml" into "C:\Docs\items.csv".
            If TextBox_Filename.Text.Length > 0 Then TextBox_Filename.Text = IO.Path.ChangeExtension(TextBox_Filename.Text, WezExt())
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Display a FileDialog to change the filename
    ''' </summary>
    Private Sub Button_FileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FileName.Click
        Try
            Dim dialog As New SaveFileDialog()
            dialog.AddExtension = True
            ' The default extension follows the current format, so a name typed without an
            ' extension gets one appended.
            dialog.DefaultExt = WezExt()
            dialog.CheckFileExists = False
            dialog.FileName = TextBox_Filename.Text
            If dialog.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then TextBox_Filename.Text = dialog.FileName
            dialog.Dispose()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The OK button was clicked.
    ''' Try to Save the file and close the Form
    ''' </summary>
    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' The array is sized from the checked count; with nothing checked the upper bound is
            ' -1, which gives an empty array.
            Dim checkedItems(CheckedListBox_Items.CheckedItems.Count - 1) As VelvatorCollectorEngine.Item
            CheckedListBox_Items.CheckedItems.CopyTo(checkedItems, 0)
            Select Case ComboBox_Format.SelectedIndex
                Case 0
                    ' Only the XML and Excel writers take the pictures option; CSV gets no such
                    ' argument.
                    myCollector.SaveXML_Items(TextBox_Filename.Text, checkedItems, Pictures_CheckBox.Checked)
                Case 1
                    myCollector.SaveExcel_Items(TextBox_Filename.Text, checkedItems, Pictures_CheckBox.Checked)
                Case 2
                    myCollector.SaveCSV_Items(TextBox_Filename.Text, checkedItems)
                Case Else
                    ' An index without a save branch raises an error, which the Catch below shows
                    ' while the form stays open.
                    Throw New ApplicationException("Internal error: Unknown format: " & ComboBox_Format.SelectedIndex)
            End Select

            ' The dialog result is set and the form closed only after the save returned without an
            ' exception; the success message then names the written file.
            DialogResult = Windows.Forms.DialogResult.OK
            Close()
            MessageBox.Show(Me, String.Format(My.Resources.XMLExport_Items_OK, TextBox_Filename.Text))
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

End Class
