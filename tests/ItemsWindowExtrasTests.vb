Imports System.ComponentModel
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' These tests cover the items window's columns dialog, the picture panel, item folders and the row
''' colour menu, all on a two-item collection.
''' </summary>
Public Class ItemsWindowExtrasTests

    Private c As New Collector
    Private year As New ItemProperty With {.Name = "Year", .Type = ItemPropertyTypes.Integer}
    Private bought As New ItemProperty With {.Name = "Bought", .Type = ItemPropertyTypes.DateTime}
    Private zloty As Item

    Public Sub New()
        Dim g As New ItemPropertyGroup With {.Name = "Coins"}
        c.ItemPropertyGroups.Add(g)
        g.Properties.Add(year)
        g.Properties.Add(bought)
        zloty = c.Items.AddNew()
        zloty.Name = "Zloty"
        c.Items.AddNew().Name = "Yen"
        ' Year starts as the only extra column in the item list.
        c.ShowProperties.Add(New ShowProperty(c, year))
    End Sub

    Private Function OpenWindow(ByVal main As Form_Main) As Form_Items
        ' The collector is assigned before Show, so the items window opens on this collection.
        main.OurCollector = c
        main.Show()
        main.Items_MenuItem.PerformClick()
        Return main.MdiChildren.OfType(Of Form_Items).Single()
    End Function

    Private Shared Sub SelectRow(ByVal list As ListView, ByVal index As Integer)
        ' The selection is cleared first so that exactly one row is selected, and the window
        ' reacts to that single item.
        list.SelectedIndices.Clear()
        list.SelectedIndices.Add(index)
    End Sub

    ''' <summary>
    ''' The collection is saved into a new random folder so that BasePath points somewhere real. The
    ''' returned path is a 4x4 image written next to the saved file.
    ''' </summary>
    Private Function SavedInTempFolder() As String
        Dim dir As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(dir)
        c.Save(Path.Combine(dir, "c.col"))
        Dim png As String = Path.Combine(dir, "coin.png")
        Using b As New Bitmap(4, 4)
            b.Save(png)
        End Using
        Return png
    End Function

    <Fact>
    Public Sub ColumnsDialog_ChoosesOrdersAndSizesTheListColumns()
        Using main As New Form_Main
            Dim f As Form_Items = OpenWindow(main)
            ' The dialog edits c.ShowProperties directly. After adding a column and moving the
            ' entry at index 1 up, Bought comes before Year. The width set afterwards lands on
            ' Bought, which is why column 2 is 250 wide.
            Using d As New ItemShowProps_Ctrl
                d.myCollector = c
                d.Show()
                d.TreeView_Properties.SelectedNode = d.TreeView_Properties.Nodes(0).Nodes(0)
                d.Button_Add.PerformClick()
                d.ListBox_ShowProps.SelectedIndex = 1
                d.Button_Up.PerformClick()
                d.NumericUpDown_Width.Value = 250
                ' Showing the picture count adds a Picture column right after Name.
                d.ShowNoOfPict_CheckBox.Checked = True
            End Using
            f.CtrlItem_Items.ourIsEditMode = True
            Dim cols As ListView.ColumnHeaderCollection = f.CtrlItem_Items.ListView_Items.Columns
            Assert.Equal({SyriLin.My.Resources.CtrlItem_Columns_Name, SyriLin.My.Resources.CtrlItem_Columns_Picture, "Bought", "Year"}, cols.Cast(Of ColumnHeader).Select(Function(h) h.Text))
            Assert.Equal(250, cols(2).Width)
        End Using
    End Sub

    <Fact>
    Public Sub MoveItem_MovesDownToTheEndAndUpToTheStart()
        c.ShowProperties.Add(New ShowProperty(c, bought))
        Dim first As ShowProperty = c.ShowProperties(0)
        ' Worked example with two entries: moving index 0 to 2 puts it last (index 1), and moving
        ' index 1 to 0 puts it back first. Each call returns the moved entry.
        Assert.Same(first, c.ShowProperties.MoveItem(0, 2, Nothing))
        Assert.Same(first, c.ShowProperties(1))
        Assert.Same(first, c.ShowProperties.MoveItem(1, 0, Nothing))
        Assert.Same(first, c.ShowProperties(0))
    End Sub

    <Fact>
    Public Sub PicturePanel_ShowsImportedFilesThenAdditionalPictures()
        Dim png As String = SavedInTempFolder()
        zloty.SubDir_AddPicture(png)
        zloty.AdditionalPictures.Add(New ItemPicture(zloty, ItemPicture.Types.url, png))
        Using main As New Form_Main
            main.OurCollector = c
            Dim f As Form_Items = OpenWindow(main)
            ' Selecting Zloty fills the panel with the copied file first, which has no
            ' ItemPicture, and then with each additional picture.
            SelectRow(f.CtrlItem_Items.ListView_Items, f.myItems.IndexOf(zloty))
            Dim pics As ItemPicture_Ctrl() = f.CtrlItem_Items.FlowLayoutPanel_Pictures.Controls.OfType(Of ItemPicture_Ctrl).ToArray
            Assert.Equal(2, pics.Length)
            Assert.Equal(Path.Combine(zloty.SubDir_FullPath, "coin.png"), pics(0).myImageLocation)
            Assert.Null(pics(0).myItemPicture)
            Assert.Same(zloty.AdditionalPictures(0), pics(1).myItemPicture)
            Assert.Equal(2, zloty.NoOfPictures)
            ' With two items, 1 - index selects the other row. The panel's old picture controls
            ' must then be disposed rather than left behind.
            SelectRow(f.CtrlItem_Items.ListView_Items, 1 - f.myItems.IndexOf(zloty))
            Assert.True(pics.All(Function(p) p.IsDisposed))
        End Using
    End Sub

    <Fact>
    Public Sub AddPicture_GivesTheItemAFreeFolderName()
        Dim png As String = SavedInTempFolder()
        ' The Item1 folder already exists, so adding a picture must skip that name. The item gets
        ' Item2 and the file is copied into it.
        Directory.CreateDirectory(Path.Combine(c.BasePath, "Item1"))
        zloty.SubDir_AddPicture(png)
        Assert.Equal("Item2", zloty.SubDir)
        Assert.True(File.Exists(Path.Combine(c.BasePath, "Item2", "coin.png")))
        Dim unsaved As Item = New Collector().Items.AddNew()
        ' A collection that was never saved has no base path, so adding a picture throws instead
        ' of copying.
        Assert.Throws(Of InvalidOperationException)(Sub() unsaved.SubDir_AddPicture(png))
    End Sub

    <Fact>
    Public Sub RowColourMenu_SetsTheColourThatPaintsTheRow()
        ' The default row-colour property is a Color-kind property that RowColor_FindProperty can
        ' find.
        c.RowColor_AddDefaultProperty()
        Dim rowColour As ItemProperty = c.RowColor_FindProperty
        Assert.Equal(ItemPropertyTypes.Color, rowColour.Type)
        Using main As New Form_Main
            Dim f As Form_Items = OpenWindow(main)
            Dim list As ListView = f.CtrlItem_Items.ListView_Items
            Dim row As Integer = f.myItems.IndexOf(zloty)
            SelectRow(list, row)
            Dim menu As ContextMenuStrip = f.CtrlItem_Items.ContextMenuStrip_Item
            ' OnOpening is protected, so it is invoked by reflection to let the context menu build
            ' its row-colour submenu before a choice is clicked.
            GetType(ToolStripDropDown).GetMethod("OnOpening", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(menu, {New CancelEventArgs})
            Dim choice As ToolStripItem = f.CtrlItem_Items.SetRowColor_MenuItem.DropDownItems(1)
            choice.PerformClick()
            ' Submenu entry 1 corresponds to the second row-colour value. Clicking it sets that
            ' value on the item and paints the row in its colour.
            Assert.Same(rowColour.ValuesMain(1), zloty.FindRowColor)
            Assert.Equal(rowColour.ValuesMain(1).ValueColor, list.Items(row).BackColor)
        End Using
    End Sub
End Class
