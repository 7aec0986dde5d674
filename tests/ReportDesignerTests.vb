Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' These tests drive the report designer forms and dialogs against report r in a collector that has
''' two properties. Some tests also check a report's bindings and a save and reopen.
''' </summary>
Public Class ReportDesignerTests

    Private c As New Collector
    Private year As New ItemProperty With {.Name = "Year", .Type = ItemPropertyTypes.Integer}
    Private colour As New ItemProperty With {.Name = "Colour", .Type = ItemPropertyTypes.Color}
    ''' <summary>
    ''' The tests rely on a new Report already holding a Detail section. The save test uses that
    ''' section as Sections(0).
    ''' </summary>
    Private r As New Report With {.Name = "List"}

    Public Sub New()
        Dim g As New ItemPropertyGroup With {.Name = "Coins"}
        c.ItemPropertyGroups.Add(g)
        g.Properties.Add(year)
        g.Properties.Add(colour)
        c.Reports.Add(r)
    End Sub

    ''' <summary>
    ''' Calls a non-public method by name whose single parameter has exactly the type of arg. The
    ''' tests use it to raise a control's protected OnPaint, mouse and drag-drop handlers without
    ''' real input.
    ''' </summary>
    Private Shared Sub Raise(ByVal target As Control, ByVal method As String, ByVal arg As Object)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {arg.GetType()}, Nothing).Invoke(target, {arg})
    End Sub

    ''' <summary>
    ''' Paints the control into an off-screen bitmap of its own size. The tests paint before they
    ''' read a section's ClientRect or an item's SelectableRect.
    ''' </summary>
    Private Shared Sub Paint(ByVal ctrl As ReportCtrl)
        Using b As New Bitmap(ctrl.Width, ctrl.Height), g As Graphics = Graphics.FromImage(b)
            Raise(ctrl, "OnPaint", New PaintEventArgs(g, ctrl.ClientRectangle))
        End Using
    End Sub

    ''' <summary>
    ''' Opening Reports from the main form must show one designer window that edits r. It is painted
    ''' once so that its section parts have positions.
    ''' </summary>
    Private Function OpenDesigner(ByVal main As Form_Main) As MDIForm_Reports
        main.OurCollector = c
        main.Show()
        main.Reports_MenuItem.PerformClick()
        Dim f As MDIForm_Reports = main.MdiChildren.OfType(Of MDIForm_Reports).Single()
        Assert.Same(r, f.ReportCtrl.OurReport)
        Paint(f.ReportCtrl)
        Return f
    End Function

    Private Shared Function Part(ByVal f As MDIForm_Reports, ByVal s As ReportSection) As ReportCtrl_SectionPart
        ' Reads the private m_ReportPart field by reflection and looks up the part drawn for the
        ' given section.
        Dim rp As ReportCtrl_ReportPart = GetType(ReportCtrl).GetField("m_ReportPart", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f.ReportCtrl)
        Return rp(s)
    End Function

    ''' <summary>
    ''' Turns an offset inside a section's drawn area into control coordinates for the mouse
    ''' helpers.
    ''' </summary>
    Private Shared Function Inside(ByVal sp As ReportCtrl_SectionPart, ByVal dx As Integer, ByVal dy As Integer) As Point
        Return New Point(sp.ClientRect.X + dx, sp.ClientRect.Y + dy)
    End Function

    Private Function Detail() As ReportSection
        Return r.Sections.FindSection(ReportSection.SectionTypes.Detail)
    End Function

    <Fact>
    Public Sub DraggingWithATool_DrawsTheShapeInTheSection()
        Using main As New Form_Main
            Dim f As MDIForm_Reports = OpenDesigner(main)
            Dim sp As ReportCtrl_SectionPart = Part(f, Detail)
            f.Tool_Rect_ToolStripButton.PerformClick()
            ' A press, a move and a release with the Rectangle tool draw one rectangle from (5, 5)
            ' to (60, 25) inside the Detail section.
            Mouse(f.ReportCtrl, "OnMouseDown", Inside(sp, 5, 5))
            Mouse(f.ReportCtrl, "OnMouseMove", Inside(sp, 60, 25))
            Mouse(f.ReportCtrl, "OnMouseUp", Inside(sp, 60, 25))
            Dim rect As ReportItem = Detail.Items.Single()
            Assert.Equal(ReportItem.ItemTypes.Rectangle, rect.ItemType)
            Assert.True(rect.Width > 0 AndAlso rect.Heigth > 0)
            ' The new rectangle's X must fall on the report's grid. After the drag ends, the mouse
            ' mode is back to None and the new item is shown in the property grid.
            Assert.Equal(0, rect.X Mod r.GridX)
            Assert.Equal(ReportCtrl.MouseModes.None, f.ReportCtrl.OurMouseMode)
            Assert.Same(rect, f.PropertyGrid.SelectedObject)

            f.Tool_Line_ToolStripButton.PerformClick()
            ' The Line tool is dragged from right and below to left and above. The new line keeps
            ' negative width and height, so its direction is kept.
            Mouse(f.ReportCtrl, "OnMouseDown", Inside(sp, 150, 25))
            Mouse(f.ReportCtrl, "OnMouseMove", Inside(sp, 100, 5))
            Mouse(f.ReportCtrl, "OnMouseUp", Inside(sp, 100, 5))
            Dim line As ReportItem = Detail.Items(1)
            Assert.Equal(ReportItem.ItemTypes.Line, line.ItemType)
            Assert.True(line.Width < 0 AndAlso line.Heigth < 0)
        End Using
    End Sub

    <Fact>
    Public Sub DroppingAPropertyOrTheNameField_AddsTheFieldWithItsLabel()
        Using main As New Form_Main
            Dim f As MDIForm_Reports = OpenDesigner(main)
            Dim sp As ReportCtrl_SectionPart = Part(f, Detail)
            ' Dropping the Year property and the Name special field each add two items, a field
            ' and its label, so the section then holds 4 items.
            Drop(f.ReportCtrl, New DataObject(year), Inside(sp, 200, 10))
            Drop(f.ReportCtrl, New DataObject("VelvatorCollectorEngine.SpecialProperty", ReportItem.SpecialItemTypes.Name), Inside(sp, 200, 30))
            Assert.Equal(4, Detail.Items.Count)
            ' Items(1) is the Year field. Its ChildItem is the label "Year:", placed 4 to the left
            ' of the field, compared to three decimal places.
            Dim field As ReportItem = Detail.Items(1)
            Assert.Same(year, field.ItemProperty)
            Assert.Equal("Year:", field.ChildItem.Text)
            Assert.Equal(field.X - 4, field.ChildItem.X, 3)
            Assert.Equal(ReportItem.SpecialItemTypes.Name, Detail.Items(3).SpecialItemType)

            ' Clicking the Year field with the Delete tool removes the field and its label
            ' together, leaving 2 items.
            f.Tool_Delete_ToolStripButton.PerformClick()
            Dim ip As ReportCtrl_ItemPart = sp.ItemParts_Find(field)
            Mouse(f.ReportCtrl, "OnMouseDown", New Point(ip.SelectableRect.X + 2, ip.SelectableRect.Y + 2))
            Mouse(f.ReportCtrl, "OnMouseUp", New Point(ip.SelectableRect.X + 2, ip.SelectableRect.Y + 2))
            Assert.Equal(2, Detail.Items.Count)
            Assert.DoesNotContain(field, Detail.Items)
            ' An item added straight to the section, without a drop, must still paint without
            ' error.
            Detail.Items.Add(New ReportItem(ReportItem.ItemTypes.SmallText))
            Paint(f.ReportCtrl)
        End Using
    End Sub

    <Fact>
    Public Sub Toolbar_SetsColoursOfTheSelectedItemAndTogglesHeadersZoomAndLandscape()
        Using main As New Form_Main
            Dim f As MDIForm_Reports = OpenDesigner(main)
            Dim item As New ReportItem(ReportItem.ItemTypes.Text) With {.Width = 2, .Heigth = 1}
            Detail.Items.Add(item)
            f.ReportCtrl.OurCurrItem = Part(f, Detail).ItemParts_Find(item)
            ' Drop-down entry 3 of the border picker gives Red. Entry 7 of the first fill picker
            ' gives Blue; it also turns on Filled and sets FillColor2.
            f.BorderPen_ToolStripColorPicker.DropDownItems(3).PerformClick()
            Assert.Equal(Color.Red, item.BorderColor)
            f.FillColor1_ToolStripColorPicker.DropDownItems(7).PerformClick()
            Assert.True(item.Filled)
            Assert.Equal(Color.Blue, item.FillColor2)
            f.Text_Bold_ToolStripButton.PerformClick()
            Assert.True(item.TextBold)
            f.Text_Italic_ToolStripButton.PerformClick()
            ' The text buttons toggle styles one at a time, so bold stays on while italic and
            ' underline are added. Each button's Checked state follows its style.
            f.Text_Underline_ToolStripButton.PerformClick()
            Assert.True(item.TextItalic AndAlso item.TextUnderline AndAlso item.TextBold)
            Assert.True(f.Text_Italic_ToolStripButton.Checked AndAlso f.Text_Underline_ToolStripButton.Checked)

            ' The report and page header/footer buttons each add a pair of sections, giving 5
            ' sections with the Detail section.
            f.ReportHF_ToolStripButton.PerformClick()
            f.PageHF_ToolStripButton.PerformClick()
            Assert.Equal(5, r.Sections.Count)
            Paint(f.ReportCtrl)
            ' After painting, every section has a different top and none is at 0, so the sections
            ' are stacked and not drawn over one another.
            Dim tops As List(Of Integer) = r.Sections.Select(Function(s) Part(f, s).ClientRect.Top).ToList
            Assert.Equal(5, tops.Distinct.Count)
            Assert.DoesNotContain(0, tops)
            ' A second click on the page button removes only the page pair, and the report header
            ' stays.
            f.PageHF_ToolStripButton.PerformClick()
            Assert.Null(r.Sections.FindSection(ReportSection.SectionTypes.PageFooter))
            Assert.NotNull(r.Sections.FindSection(ReportSection.SectionTypes.ReportHeader))

            ' Zoom entry 1 is 1.5.
            f.Zoom_ToolStripComboBox.SelectedIndex = 1
            Assert.Equal(1.5, f.ReportCtrl.OurZoom)
            f.Tool_PrintLandscape_ToolStripButton1.PerformClick()
            Assert.True(r.Landscape)
        End Using
    End Sub

    <Fact>
    Public Sub SelectingItems_ShowsEachItemsTextStyleAndLeavesItAsItWas()
        Using main As New Form_Main
            Dim f As MDIForm_Reports = OpenDesigner(main)
            Dim font As String = f.Text_FontName_ToolStripComboBox.Items(1).ToString
            Dim styled As New ReportItem(ReportItem.ItemTypes.Text) With {.X = 1, .Width = 2, .Heigth = 1, .TextBold = True, .TextItalic = True, .TextStrikeout = True, .TextFontName = font, .TextFontSize = 1.5}
            Dim plain As New ReportItem(ReportItem.ItemTypes.Text) With {.X = 5, .Width = 2, .Heigth = 1, .TextFontName = "", .TextFontSize = 0.6}
            Detail.Items.Add(styled)
            Detail.Items.Add(plain)
            Paint(f.ReportCtrl)
            ' Each item is selected twice, in turn. After every click the toolbar must show the
            ' selected item's style and size, while both items keep the values they were built
            ' with.
            For Each it As ReportItem In {styled, plain, styled, plain}
                Dim ip As ReportCtrl_ItemPart = Part(f, Detail).ItemParts_Find(it)
                Mouse(f.ReportCtrl, "OnMouseDown", New Point(ip.SelectableRect.X + 2, ip.SelectableRect.Y + 2))
                Mouse(f.ReportCtrl, "OnMouseUp", New Point(ip.SelectableRect.X + 2, ip.SelectableRect.Y + 2))
                Assert.Same(it, f.ReportCtrl.OurCurrItem.Item)
                Assert.Equal(it.TextItalic, f.Text_Italic_ToolStripButton.Checked)
                ' The font size box shows the size formatted with ToString. For example, 1.5 shows
                ' as 1.5 in the current culture.
                Assert.Equal(it.TextFontSize.ToString, f.Text_FontSize_ToolStripComboBox.Text)
                Assert.Equal({True, True, False, True, 1.5}, New Object() {styled.TextBold, styled.TextItalic, styled.TextUnderline, styled.TextStrikeout, styled.TextFontSize})
                Assert.Equal({False, False, False, False, 0.6}, New Object() {plain.TextBold, plain.TextItalic, plain.TextUnderline, plain.TextStrikeout, plain.TextFontSize})
                Assert.Equal({font, ""}, {styled.TextFontName, plain.TextFontName})
            Next
        End Using
    End Sub

    <Fact>
    Public Sub GroupsDialog_AddsGroupsWithFieldsAndDeletesThem()
        ' New group adds both a group header and a group footer. Fields are added to the new
        ' header.
        Using d As New ReportGroupsDlg With {.OurCollector = c, .OurReport = r}
            d.Show()
            d.Button_NewGroup.PerformClick()
            Dim header As ReportSection = r.Sections.FindSection(ReportSection.SectionTypes.GroupHeader)
            Assert.NotNull(r.Sections.FindSection(ReportSection.SectionTypes.GroupFooter))
            d.ComboBox_Field.SelectedItem = year
            d.CheckBox_Descending.Checked = True
            d.Button_AddField.PerformClick()
            ' Entry 0 of the field list adds the Name special field, which becomes the header's
            ' second group field.
            d.ComboBox_Field.SelectedIndex = 0
            d.Button_AddField.PerformClick()
            Assert.Same(year, header.GroupFields(0).ItemProperty)
            Assert.True(header.GroupFields(0).Descending)
            Assert.Equal(ReportItem.SpecialItemTypes.Name, header.GroupFields(1).SpecialItemType)
            ' Deleting the group removes its header and footer, leaving only the Detail section.
            d.DeleteGroup()
            Assert.Equal(1, r.Sections.Count)
        End Using
    End Sub

    <Fact>
    Public Sub BindingRows_PassTheCheckOnlyWhenComplete()
        Dim item As New ReportItem(ReportItem.ItemTypes.Rectangle)
        Detail.Items.Add(item)
        Using d As New ReportBindingsDlg With {.OurReport = r}
            ' A row added through the binding source is tied to r and stays in r.Bindings after
            ' the dialog is disposed.
            Dim b As ReportBinding = DirectCast(d.ReportBindingListBindingSource.AddNew(), ReportBinding)
            Assert.Same(r, b.Report)
        End Using
        Dim row As ReportBinding = r.Bindings.Single()
        row.ItemProperty = colour
        row.ReportItem = item
        ' The check fails while the item property name is missing, and passes once all three parts
        ' of the row are set.
        Assert.False(r.Bindings.CheckFields())
        row.ReportItemPropertyName = "FillColor1"
        Assert.True(r.Bindings.CheckFields())
    End Sub

    <Fact>
    Public Sub AReportWithSectionsItemsAndBindings_ComesBackAfterSaveAndOpen()
        Dim item As New ReportItem(ReportItem.ItemTypes.Property) With {.ItemProperty = year, .X = 2}
        Detail.Items.Add(item)
        r.Sections.Add(New ReportSection(ReportSection.SectionTypes.GroupHeader))
        r.Sections(1).GroupFields.Add(New ReportGroupField With {.ItemProperty = year})
        r.Bindings.Add(New ReportBinding With {.ItemProperty = colour, .ReportItem = item, .ReportItemPropertyName = "FillColor1"})
        Dim fileName As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        c.Save(fileName)
        ' After save and open, the references must point to objects in the reopened collector: the
        ' item's property, its section, the group field's property and the binding's item.
        Dim back As Report = Collector.Open(fileName).Reports.Single()
        Dim bYear As ItemProperty = back.Collector.ItemPropertyGroups(0).Properties(0)
        Dim bItem As ReportItem = back.Sections(0).Items.Single()
        Assert.Same(bYear, bItem.ItemProperty)
        Assert.Same(back.Sections(0), bItem.Section)
        Assert.Equal(2, bItem.X)
        Assert.Same(bYear, back.Sections(1).GroupFields.Single().ItemProperty)
        Assert.Same(bItem, back.Bindings.Single().ReportItem)
    End Sub

    ''' <summary>
    ''' Raises a left-button single click event at a point in control coordinates.
    ''' </summary>
    Private Shared Sub Mouse(ByVal ctrl As ReportCtrl, ByVal method As String, ByVal p As Point)
        Raise(ctrl, method, New MouseEventArgs(MouseButtons.Left, 1, p.X, p.Y, 0))
    End Sub

    Private Shared Sub Drop(ByVal ctrl As ReportCtrl, ByVal data As DataObject, ByVal p As Point)
        ' DragEventArgs carries screen coordinates, so the drop point is converted from control
        ' coordinates before the handler is raised.
        Dim s As Point = ctrl.PointToScreen(p)
        Raise(ctrl, "OnDragDrop", New DragEventArgs(data, 0, s.X, s.Y, DragDropEffects.Copy, DragDropEffects.Copy))
    End Sub
End Class
