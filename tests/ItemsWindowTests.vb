Imports System.ComponentModel
Imports System.Reflection
Imports System.Windows.Forms
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' These tests run against three coins with gaps in their data, so that sorting, filtering and
''' statistics all meet missing values.
''' </summary>
Public Class ItemsWindowTests

    Private c As New Collector
    Private country As New ItemProperty With {.Name = "Country", .Type = ItemPropertyTypes.Tree, .ShowFilterOnStart = True}
    Private year As New ItemProperty With {.Name = "Year", .Type = ItemPropertyTypes.Integer}
    Private bought As New ItemProperty With {.Name = "Bought", .Type = ItemPropertyTypes.DateTime}

    Public Sub New()
        Dim g As New ItemPropertyGroup With {.Name = "Coins"}
        c.ItemPropertyGroups.Add(g)
        g.Properties.Add(country)
        g.Properties.Add(year)
        g.Properties.Add(bought)
        country.ValuesMain.Add(New ItemValue("Europe"))
        country.ValuesMain.Add(New ItemValue("Asia"))
        ' Zloty is Europe, year 9, bought 2001. Yen is Asia, year 10, with no date. Grosz is
        ' Europe with no year, bought 1999.
        AddItem("Zloty", 0, 9, #1/1/2001#)
        AddItem("Yen", 1, 10, Nothing)
        AddItem("Grosz", 0, Nothing, #1/1/1999#)
        c.ShowProperties.Add(New ShowProperty(c, year))
    End Sub

    ''' <summary>
    ''' A year or date given as Nothing is simply not set. Dates go in as short-date text, so they
    ''' are read in the current culture.
    ''' </summary>
    Private Function AddItem(ByVal name As String, ByVal countryIndex As Integer, ByVal y As Object, ByVal d As Object) As Item
        Dim i As Item = c.Items.AddNew()
        i.Name = name
        i.SetValue_One(country, country.ValuesMain(countryIndex))
        If y IsNot Nothing Then i.SetValue_One_FromObject(year, CStr(y))
        If d IsNot Nothing Then i.SetValue_One_FromObject(bought, CDate(d).ToShortDateString)
        Return i
    End Function

    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal arg As Object)
        ' On* event methods are protected, so reflection is used to raise the event as the control
        ' itself would.
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {arg})
    End Sub

    Private Function OpenWindow(ByVal main As Form_Main) As Form_Items
        main.OurCollector = c
        main.Show()
        main.Items_MenuItem.PerformClick()
        Return main.MdiChildren.OfType(Of Form_Items).Single()
    End Function

    Private Shared Function Names(ByVal f As Form_Items) As String()
        Return f.myItems.Select(Function(i) i.Name).ToArray
    End Function

    <Fact>
    Public Sub ItemList_AddsRenamesCopiesHidesAndDescribesItems()
        Using main As New Form_Main
            Dim f As Form_Items = OpenWindow(main)
            Dim list As ListView = f.CtrlItem_Items.ListView_Items
            ' Three items give four virtual rows. Renaming the extra last row creates a new item,
            ' Penny, at index 3.
            Assert.Equal(4, list.VirtualListSize)
            Raise(list, "OnAfterLabelEdit", New LabelEditEventArgs(3, "Penny"))
            Assert.Equal("Penny", c.Items(3).Name)
            Assert.Contains("Penny", Names(f))

            list.SelectedIndices.Clear()
            list.SelectedIndices.Add(Array.IndexOf(Names(f), "Yen"))
            f.CtrlItem_Items.TextBox_Description.Text = "Round"
            ' The description is written back to the selected item when the text box loses focus.
            Raise(f.CtrlItem_Items.TextBox_Description, "OnLostFocus", EventArgs.Empty)
            Assert.Equal("Round", c.Items(1).Description)
            ' Copying Yen appends a fifth item that carries Yen's Asia value.
            f.CtrlItem_Items.AddCopyToolStripMenuItem.PerformClick()
            Assert.Equal(5, c.Items.Count)
            Assert.Same(country.ValuesMain(1), c.Items(4).GetValue(country))

            list.SelectedIndices.Clear()
            list.SelectedIndices.Add(Array.IndexOf(Names(f), "Zloty"))
            ' Hiding takes Zloty out of the shown list but keeps it in the collection, so the
            ' count stays 5.
            f.CtrlItem_Items.HideToolStripMenuItem.PerformClick()
            Assert.DoesNotContain("Zloty", Names(f))
            Assert.Equal(5, c.Items.Count)

            list.SelectedIndices.Clear()
            ' Rows 0, 1 and the last row are selected. The timer answers Yes to the confirmation
            ' box that delete raises.
            For Each row As Integer In {0, 1, list.VirtualListSize - 1}
                list.SelectedIndices.Add(row)
            Next
            Using yes As New Timer With {.Interval = 50}
                AddHandler yes.Tick, Sub() Application.OpenForms.Cast(Of Form).Last().DialogResult = DialogResult.Yes
                yes.Start()
                f.CtrlItem_Items.ToolStripButton_Item_Delete.PerformClick()
            End Using
            ' Worked example: 5 items less the two deleted rows leaves 3. With Zloty still hidden,
            ' 2 of them are shown.
            Assert.Equal(3, c.Items.Count)
            Assert.Equal(2, Names(f).Length)
        End Using
    End Sub

    <Fact>
    Public Sub PropertyTab_ShowsMainFieldsAndSetsValuesOnEachSelectedItem()
        Dim tab As New ItemProperty_Tab
        ' Name and Description come first, in either order, then one row per property in group
        ' order.
        Dim rows As PropertyDescriptorCollection = tab.GetProperties(c.Items(0))
        Dim rowNames As List(Of String) = rows.Cast(Of PropertyDescriptor).Select(Function(p) p.Name).ToList
        Assert.Equal({"Description", "Name"}, rowNames.Take(2).OrderBy(Function(n) n))
        Assert.Equal({"Country", "Year", "Bought"}, rowNames.Skip(2))
        Dim yearRow As PropertyDescriptor = rows("Year")
        For Each i As Item In {c.Items(0), c.Items(1)}
            ' Yen already holds year 10, so setting "10" on both items makes them share that same
            ' value object.
            yearRow.SetValue(i, "10")
        Next
        Assert.Same(c.Items(0).GetValue(year), c.Items(1).GetValue(year))
        Assert.Equal("10", yearRow.GetValue(c.Items(0)))
        ' An empty string clears the item's value instead of storing an empty value.
        yearRow.SetValue(c.Items(0), "")
        Assert.Null(c.Items(0).GetValue(year))
        Assert.IsType(Of ItemProperty_TypeConverter)(New ItemProperty_Description(New ItemProperty With {.Name = "Loose"}).Converter)
    End Sub

    <Fact>
    Public Sub GridValue_IsAddedOnlyWhenThePropertyTakesNewValues()
        Dim before As Integer = year.Values.Count
        ' While the property takes new values, unknown text such as "1234" adds a new value to its
        ' list.
        c.Items(0).SetValue_One_FromObject(year, "1234")
        Assert.Equal(before + 1, year.Values.Count)
        year.AutoAddNewValues = False
        ' Once new values are refused, unknown text throws ArgumentException and the earlier 1234
        ' stays in place.
        Assert.Throws(Of ArgumentException)(Sub() c.Items(0).SetValue_One_FromObject(year, "4321"))
        Assert.Equal(1234, c.Items(0).GetValue(year).Value)
        Dim colour As New ItemProperty With {.Name = "Colour", .Type = ItemPropertyTypes.Color}
        c.ItemPropertyGroups(0).Properties.Add(colour)
        ' A Color property is offered to the grid as type Color, and a Color object can be set on
        ' it directly.
        Assert.Equal(GetType(Color), New ItemProperty_Description(colour).PropertyType)
        c.Items(0).SetValue_One_FromObject(colour, Color.Red)
        Assert.Equal(Color.Red, c.Items(0).GetValue(colour).ValueColor)
    End Sub

    <Fact>
    Public Sub FilterRowAndSearch_NarrowTheList()
        Using main As New Form_Main
            Dim f As Form_Items = OpenWindow(main)
            ' Only Country is marked to show its filter on start, so the filter panel holds just
            ' one row. Ticking Europe keeps Grosz and Zloty.
            Dim row As CtrlSelectOneProp = f.CtrlSelect.TableLayoutPanel1.Controls.OfType(Of CtrlSelectOneProp).Single()
            Assert.Same(country, row.myCurrentProp)
            row.TreeView_Values.Nodes(0).Checked = True
            Assert.Equal({"Grosz", "Zloty"}, Names(f).OrderBy(Function(n) n))
            f.Search_TextBox.Text = "z"
            ' Worked example: StartsWith "z" matches Zloty but not Grosz, so matching ignores
            ' case.
            f.Search_ComboBox.SelectedIndex = CInt(Collector.FilterOptions.StartsWith)
            Assert.Equal({"Zloty"}, Names(f))
        End Using
    End Sub

    <Fact>
    Public Sub Filtering_NeedsOneTickedValuePerRowAndEveryRow()
        ' Within one filter row an item passes if it has any ticked value. The item must pass
        ' every row.
        Dim europe As New ItemValuesSelected With {.Prop = country}
        europe.Values.Add(country.ValuesMain(0))
        Dim years As New ItemValuesSelected With {.Prop = year}
        years.Values.Add(c.Items(0).GetValue(year))
        years.Values.Add(c.Items(1).GetValue(year))
        Dim opt As Collector.FilterOptions = Collector.FilterOptions.Contains
        Assert.Equal(3, c.Items_GetFiltered(New List(Of ItemValuesSelected), "", opt).Count)
        ' Years 9 and 10 pass Zloty and Yen. Grosz has no year and drops out.
        Assert.Equal({"Zloty", "Yen"}, c.Items_GetFiltered(New List(Of ItemValuesSelected) From {years}, "", opt).Select(Function(i) i.Name))
        ' Adding the Europe row removes Yen, leaving Zloty.
        Assert.Equal({"Zloty"}, c.Items_GetFiltered(New List(Of ItemValuesSelected) From {europe, years}, "", opt).Select(Function(i) i.Name))
        Assert.Equal({"Grosz"}, c.Items_GetFiltered(New List(Of ItemValuesSelected), "gr", Collector.FilterOptions.StartsWith).Select(Function(i) i.Name))
        ' Contains "o" finds Zloty and Grosz but not Yen. EndsWith "SZ" below finds Grosz, again
        ' ignoring case.
        Assert.Equal({"Zloty", "Grosz"}, c.Items_GetFiltered(New List(Of ItemValuesSelected), "o", opt).Select(Function(i) i.Name))
        Assert.Equal({"Grosz"}, c.Items_GetFiltered(New List(Of ItemValuesSelected), "SZ", Collector.FilterOptions.EndsWith).Select(Function(i) i.Name))
    End Sub

    <Fact>
    Public Sub ColumnClicks_SortByTheColumnAndShowItsStatistics()
        Using main As New Form_Main
            Dim f As Form_Items = OpenWindow(main)
            ' Column 1 is Year. The first click sorts ascending (9, 10), and Grosz has no year so
            ' it goes last.
            Raise(f.CtrlItem_Items.ListView_Items, "OnColumnClick", New ColumnClickEventArgs(1))
            Assert.Equal({"Zloty", "Yen", "Grosz"}, Names(f))
            ' The statistics cover only items with a value: count 2, sum 9+10 = 19, average 9.5.
            ' The comma is replaced so that locales using a decimal comma match too.
            Assert.Equal("Count = 2", f.ToolStripStatusLabel_Count.Text)
            Assert.Equal("Sum = 19", f.ToolStripStatusLabel_Sum.Text)
            Assert.Equal("Average = 9.5", f.ToolStripStatusLabel_Avg.Text.Replace(",", "."))
            Assert.Equal("All items: 3", f.ToolStripStatusLabel_AllItems.Text)
            f.CtrlItem_Items.ListView_Items.SelectedIndices.Add(1)
            f.CtrlItem_Items.ListView_Items.SelectedIndices.Add(2)
            ' With rows 1 and 2 selected (Yen and the yearless Grosz), the statistics cover the
            ' selection: count 1, sum 10.
            Assert.Equal("Count = 1", f.ToolStripStatusLabel_Count.Text)
            Assert.Equal("Sum = 10", f.ToolStripStatusLabel_Sum.Text)
            f.CtrlItem_Items.ListView_Items.SelectedIndices.Clear()
            ' A second click on the same column reverses the order to 10, 9, with the missing
            ' value still last. Column 0 then sorts by name.
            Raise(f.CtrlItem_Items.ListView_Items, "OnColumnClick", New ColumnClickEventArgs(1))
            Assert.Equal({"Yen", "Zloty", "Grosz"}, Names(f))
            Raise(f.CtrlItem_Items.ListView_Items, "OnColumnClick", New ColumnClickEventArgs(0))
            Assert.Equal({"Grosz", "Yen", "Zloty"}, Names(f))
        End Using
    End Sub

    <Fact>
    Public Sub GridValue_ShowsInTheRowAndTheStatisticsAtOnce()
        Using main As New Form_Main
            Dim f As Form_Items = OpenWindow(main)
            Raise(f.CtrlItem_Items.ListView_Items, "OnColumnClick", New ColumnClickEventArgs(1))
            Dim grosz As Item = c.Items(2)
            Dim yearRow As PropertyDescriptor = New ItemProperty_Tab().GetProperties(grosz)("Year")
            ' The grid descriptor sets Grosz's year to 20, and the open list row and statistics
            ' update at once: count 3, sum 9+10+20 = 39.
            yearRow.SetValue(grosz, "20")
            Assert.Equal("20", f.CtrlItem_Items.ListView_Items.Items(Array.IndexOf(Names(f), "Grosz")).SubItems(1).Text)
            Assert.Equal("Count = 3", f.ToolStripStatusLabel_Count.Text)
            Assert.Equal("Sum = 39", f.ToolStripStatusLabel_Sum.Text)
        End Using
    End Sub

    <Fact>
    Public Sub CompareItems_UsesThePropertyKindAndPutsMissingValuesLast()
        Dim a As Item = c.Items(0), b As Item = c.Items(1), none As Item = c.Items(2)
        ' A direction of 1 sorts ascending (9 before 10) and -1 reverses it. The missing year
        ' still sorts after Zloty when the direction is -1.
        Assert.True(ItemPropertyTypes_Converter.CompareItems(year, a, b, 1) < 0)
        Assert.True(ItemPropertyTypes_Converter.CompareItems(year, a, b, -1) > 0)
        Assert.True(ItemPropertyTypes_Converter.CompareItems(year, none, a, -1) > 0)
        year.Type = ItemPropertyTypes.Text
        ' Compared as text, "9" sorts after "10". The dates compare as dates, so 1999 comes before
        ' 2001.
        Assert.True(ItemPropertyTypes_Converter.CompareItems(year, a, b, 1) > 0)
        Assert.True(ItemPropertyTypes_Converter.CompareItems(bought, none, a, 1) < 0)
    End Sub
End Class
