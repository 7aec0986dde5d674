Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Windows.Forms
Imports SyriLin
Imports VelvatorCollectorEngine

''' <summary>
''' Each test rebuilds the sections of the shared report r and prints a list of items built with
''' AddItem. It then reads the printed pages back as bitmaps and checks the colours of the bars down
''' a page, or the number of text lines.
''' </summary>
Public Class PrintingTests

    ''' <summary>
    ''' The collector owns the properties, the items made by AddItem and the report. Each test
    ''' reaches all of them through these fields.
    ''' </summary>
    Private c As New Collector
    ''' <summary>
    ''' Tree property with two main values added in New: index 0 is "Europe" and index 1 is "Asia".
    ''' Group fields use it to split items into groups.
    ''' </summary>
    Private country As New ItemProperty With {.Name = "Country", .Type = ItemPropertyTypes.Tree}
    ''' <summary>
    ''' Color property with two main values added in New: index 0 is Lime and index 1 is Blue.
    ''' Bindings copy these colours onto detail bars.
    ''' </summary>
    Private colour As New ItemProperty With {.Name = "Colour", .Type = ItemPropertyTypes.Color}
    Private r As New Report With {.Name = "List", .Margin_Top = 1, .Margin_Bottom = 1}

    Public Sub New()
        Dim g As New ItemPropertyGroup With {.Name = "Coins"}
        c.ItemPropertyGroups.Add(g)
        g.Properties.Add(country)
        g.Properties.Add(colour)
        For Each n As String In {"Europe", "Asia"}
            country.ValuesMain.Add(New ItemValue(n))
        Next
        For Each k As Color In {Color.Lime, Color.Blue}
            colour.ValuesMain.Add(New ItemValue(k))
        Next
        c.Reports.Add(r)
    End Sub

    ''' <summary>
    ''' Adds a new item to the collector and gives it one country and one colour, picked by index
    ''' into each ValuesMain. For example, (1, 1) makes an Asia item whose colour is Blue.
    ''' </summary>
    Private Function AddItem(ByVal name As String, ByVal countryIndex As Integer, ByVal colourIndex As Integer) As Item
        Dim i As Item = c.Items.AddNew()
        i.Name = name
        i.SetValue_One(country, country.ValuesMain(countryIndex))
        i.SetValue_One(colour, colour.ValuesMain(colourIndex))
        Return i
    End Function

    ''' <summary>
    ''' A section holding one filled bar of the colour across its top.
    ''' </summary>
    Private Function Band(ByVal type As ReportSection.SectionTypes, ByVal fill As Color) As ReportItem
        ' Every band gets the same height of 1, and its bar is drawn from Y 0.2 with height 0.5.
        ' This leaves an unfilled gap above and below each bar, so Bars sees two bars of the same
        ' colour as two separate changes.
        Dim s As New ReportSection(type) With {.Height = 1}
        r.Sections.Add(s)
        ' Fill colours and border colour are all set to the same colour, so the sampled column
        ' shows one solid colour per bar.
        Dim bar As New ReportItem(ReportItem.ItemTypes.Rectangle) With {.X = 0, .Y = 0.2, .Width = 5, .Heigth = 0.5, .Filled = True, .FillColor1 = fill, .FillColor2 = fill, .BorderColor = fill}
        s.Items.Add(bar)
        Return bar
    End Function

    ''' <summary>
    ''' Prints through the report part as OurPreview does and returns the pages.
    ''' </summary>
    Private Function PrintPages(ByVal items As List(Of Item)) As List(Of Bitmap)
        ' The report part is built with Nothing as its second argument. The items to print are
        ' written into its private m_PrintItems field by reflection, because no public way of
        ' passing them is used here.
        Dim part As New ReportCtrl_ReportPart(r, Nothing)
        GetType(ReportCtrl_ReportPart).GetField("m_PrintItems", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(part, items)
        ' PreviewPrintController renders each page to an image in memory instead of sending it to
        ' a printer.
        Dim pc As New PreviewPrintController
        part.PrintDocument.PrintController = pc
        part.PrintDocument.Print()
        ' Each page image is copied into a new Bitmap so that GetPixel can read it.
        Return pc.GetPreviewPageInfo().Select(Function(p) New Bitmap(p.Image)).ToList
    End Function

    ''' <summary>
    ''' The colours of the bars met going down the page.
    ''' </summary>
    Private Shared Function Bars(ByVal b As Bitmap) As List(Of Integer)
        ' Scans one pixel column at 30% of the page width from top to bottom. A colour is recorded
        ' each time the pixel changes to a value that is neither white nor black.
        Dim found As New List(Of Integer)
        Dim last As Integer = Color.White.ToArgb
        For y As Integer = 0 To b.Height - 1
            ' The same x is used for every row, so only bars that cross that column are found.
            Dim p As Integer = b.GetPixel(CInt(b.Width * 0.3), y).ToArgb
            ' Because last is updated on every row, a bar is recorded once. The same colour counts
            ' again only after a white or other pixel lies between two bars.
            If p <> last AndAlso p <> Color.White.ToArgb AndAlso p <> Color.Black.ToArgb Then found.Add(p)
            last = p
        Next
        Return found
    End Function

    ''' <summary>
    ''' The number of lines of dark text between the two fractions of the page width.
    ''' </summary>
    Private Shared Function TextLines(ByVal b As Bitmap, ByVal x0 As Double, ByVal x1 As Double) As Integer
        ' lastDark starts at -100 so that the first dark row always opens a line.
        Dim lines As Integer, lastDark As Integer = -100
        For y As Integer = 0 To b.Height - 1
            ' Each row is scanned across the given fraction of the width. The scan stops at the
            ' first pixel whose brightness is below 0.5.
            For x As Integer = CInt(b.Width * x0) To CInt(b.Width * x1)
                If b.GetPixel(x, y).GetBrightness < 0.5 Then
                    ' A dark row more than 5 rows below the previous dark row starts a new line.
                    ' Rows closer than that count as part of the same line of text.
                    If y - lastDark > 5 Then lines += 1
                    lastDark = y
                    Exit For
                End If
            Next
        Next
        Return lines
    End Function

    <Fact>
    Public Sub Printing_DrawsHeadersAtGroupChangesFootersAndBoundColours()
        ' The report sections are cleared first, so only the bands below are printed.
        r.Sections.Clear()
        Band(ReportSection.SectionTypes.ReportHeader, Color.Red)
        Band(ReportSection.SectionTypes.GroupHeader, Color.Yellow)
        ' Sections(1) is the group header added just above. Grouping by country puts each change
        ' of country between a group header and a group footer.
        r.Sections(1).GroupFields.Add(New ReportGroupField With {.ItemProperty = country})
        Dim detail As ReportItem = Band(ReportSection.SectionTypes.Detail, Color.White)
        ' Two bindings copy each item's colour into both fill colours of the white detail bar. The
        ' bar is therefore drawn in Lime or Blue, not white.
        r.Bindings.Add(New ReportBinding With {.ItemProperty = colour, .ReportItem = detail, .ReportItemPropertyName = "FillColor1"})
        r.Bindings.Add(New ReportBinding With {.ItemProperty = colour, .ReportItem = detail, .ReportItemPropertyName = "FillColor2"})
        Band(ReportSection.SectionTypes.GroupFooter, Color.Orange)
        Band(ReportSection.SectionTypes.ReportFooter, Color.Purple)
        ' The Name field sits in a column from X 7 with width 3. TextLines reads that column
        ' between 45% and 55% of the width.
        Dim name As New ReportItem(ReportItem.ItemTypes.Special) With {.SpecialItemType = ReportItem.SpecialItemTypes.Name, .X = 7, .Width = 3, .Heigth = 0.8, .BorderColor = Color.White, .TextColor1 = Color.Black, .TextColor2 = Color.Black}
        r.Sections(2).Items.Add(name)
        ' Expected result traced: the Asia item (Blue) is printed first in its own group, followed
        ' by the two Europe items (Lime, Lime) in a second group. The report header and report
        ' footer frame both groups.
        Dim items As New List(Of Item) From {AddItem("WW", 0, 0), AddItem("WW", 1, 1), AddItem("", 0, 0)}

        Dim pages As List(Of Bitmap) = PrintPages(items)
        Assert.Equal(1, pages.Count)
        ' Nine bars in order: report header, group header, Blue detail, group footer, then group
        ' header, two Lime details, group footer and report footer.
        Assert.Equal({Color.Red, Color.Yellow, Color.Blue, Color.Orange, Color.Yellow, Color.Lime, Color.Lime, Color.Orange, Color.Purple}.Select(Function(k) k.ToArgb), Bars(pages(0)))
        ' Only two lines of text are expected, because the third item's name is an empty string
        ' and draws nothing.
        Assert.Equal(2, TextLines(pages(0), 0.45, 0.55))
        ' After printing, the detail bar still holds its designed White fill, so the bound colours
        ' do not remain on the report item.
        Assert.Equal(Color.White, detail.FillColor1)
        Assert.Equal(Color.White, detail.FillColor2)
    End Sub

    <Fact>
    Public Sub Printing_GoesOnToAnotherPageWhenTheDetailOverflows()
        r.Sections.Clear()
        ' The page header and page footer are expected at the top and bottom of every page, with
        ' the Lime detail bars in between.
        Band(ReportSection.SectionTypes.PageHeader, Color.Red)
        Band(ReportSection.SectionTypes.Detail, Color.Lime)
        Band(ReportSection.SectionTypes.PageFooter, Color.Blue)
        Dim items As New List(Of Item)
        ' Forty details of height 1 do not fit on one page with these bands, so the detail
        ' continues on a second page.
        For k As Integer = 1 To 40
            items.Add(AddItem("I" & k, 0, 0))
        Next
        Dim pages As List(Of List(Of Integer)) = PrintPages(items).Select(Function(b) Bars(b)).ToList
        Assert.Equal(2, pages.Count)
        ' Every item is counted exactly once across both pages, so no record is dropped or
        ' repeated at the page break.
        Assert.Equal(40, pages.Sum(Function(p) p.Where(Function(k) k = Color.Lime.ToArgb).Count()))
        For Each p As List(Of Integer) In pages
            Assert.Equal(Color.Red.ToArgb, p.First)
            Assert.Equal(Color.Blue.ToArgb, p.Last)
        Next
    End Sub

    <Fact>
    Public Sub Printing_LeavesTheCallersListAndKeepsItsOrderWithinAGroup()
        r.Sections.Clear()
        ' There is no group footer, so the printed sequence holds only group headers and detail
        ' colours.
        Band(ReportSection.SectionTypes.GroupHeader, Color.Yellow)
        r.Sections(0).GroupFields.Add(New ReportGroupField With {.ItemProperty = country})
        Dim detail As ReportItem = Band(ReportSection.SectionTypes.Detail, Color.White)
        r.Bindings.Add(New ReportBinding With {.ItemProperty = colour, .ReportItem = detail, .ReportItemPropertyName = "FillColor1"})
        r.Bindings.Add(New ReportBinding With {.ItemProperty = colour, .ReportItem = detail, .ReportItemPropertyName = "FillColor2"})
        Dim items As New List(Of Item)
        For k As Integer = 0 To 29
            ' Items with k divisible by 3 are Europe and the others are Asia. Items with k
            ' divisible by 4 or 7 are Blue and the others are Lime. For example, k = 0 gives
            ' Europe Blue, k = 1 gives Asia Lime and k = 4 gives Asia Blue.
            items.Add(AddItem("I" & k, If(k Mod 3 = 0, 0, 1), If(k Mod 4 = 0 OrElse k Mod 7 = 0, 1, 0)))
        Next
        ' The array copy keeps the caller's order, so the check below can prove that printing did
        ' not reorder or change the list.
        Dim given As Item() = items.ToArray

        Dim printed As List(Of Integer) = PrintPages(items).SelectMany(Function(b) Bars(b)).ToList
        Assert.Equal(given, items)
        Dim expected As New List(Of Integer)
        ' Asia (index 1) is expected before Europe (index 0). Within each group, the details must
        ' follow the caller's order, filtered by the identity of the country value.
        For Each g As Integer In {1, 0}
            expected.Add(Color.Yellow.ToArgb)
            expected.AddRange(items.Where(Function(i) i.GetValue(country) Is country.ValuesMain(g)).Select(Function(i) CType(i.GetValue(colour).Value, Color).ToArgb))
        Next
        Assert.Equal(expected, printed)
    End Sub

    <Fact>
    Public Sub Printing_DrawsTheRecordsPictureAndPassesOverFilesThatAreNone()
        r.Sections.Clear()
        Dim s As New ReportSection(ReportSection.SectionTypes.Detail) With {.Height = 1}
        r.Sections.Add(s)
        s.Items.Add(New ReportItem(ReportItem.ItemTypes.Picture) With {.Width = 15, .Heigth = 0.8, .BorderColor = Color.White})
        ' The collector is saved into a fresh temporary folder before the items' SubDir paths are
        ' used, so SubDir_FullPath has a saved location to build on.
        Dim dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        c.Save(IO.Directory.CreateDirectory(dir).FullName & "/c.col")
        Dim items As New List(Of Item) From {AddItem("Text", 0, 0), AddItem("Picture", 0, 0)}
        ' The first item's folder holds only a text file. Printing has to pass over it without
        ' drawing a picture or failing.
        items(0).SubDir = "t"
        IO.File.WriteAllText(IO.Directory.CreateDirectory(items(0).SubDir_FullPath).FullName & "/notes.txt", "no picture")
        items(1).SubDir = "p"
        ' A 100 by 4 image filled with Blue is saved in the second item's folder. The detail's
        ' wide picture item should show it as a Blue bar.
        Using b As New Bitmap(100, 4), g As Graphics = Graphics.FromImage(b)
            g.Clear(Color.Blue)
            b.Save(IO.Directory.CreateDirectory(items(1).SubDir_FullPath).FullName & "/coin.png")
        End Using
        ' Single checks that both records fit on one page, and the Blue colour shows that the
        ' picture was drawn.
        Assert.Contains(Color.Blue.ToArgb, Bars(PrintPages(items).Single()))
    End Sub

    <Fact>
    Public Sub Printing_LaysLandscapePagesOutAcrossSoNoRecordIsLost()
        r.Sections.Clear()
        r.Landscape = True
        ' The bars are widened to 20 so that they cross the sampled column on a landscape sheet.
        Band(ReportSection.SectionTypes.Detail, Color.Lime).Width = 20
        Band(ReportSection.SectionTypes.ReportFooter, Color.Purple).Width = 20
        Dim items As New List(Of Item)
        For k As Integer = 1 To 40
            items.Add(AddItem("I" & k, 0, 0))
        Next
        ' Mono's preview pages stay portrait: only what lies within a landscape sheet counts.
        Dim found As List(Of Integer) = PrintPages(items).SelectMany(Function(b) Bars(b.Clone(New Rectangle(0, 0, b.Width, Math.Min(b.Width, b.Height)), b.PixelFormat))).ToList
        ' All 40 Lime details must appear within the landscape area across all pages.
        Assert.Equal(40, found.Where(Function(k) k = Color.Lime.ToArgb).Count())
        ' The report footer comes after the last record.
        Assert.Equal(Color.Purple.ToArgb, found.Last)
    End Sub

    <Fact>
    Public Sub ItemsWindowReports_PreviewTheShownItems()
        r.Sections.Clear()
        Dim detail As New ReportSection(ReportSection.SectionTypes.Detail) With {.Height = 1}
        r.Sections.Add(detail)
        detail.Items.Add(New ReportItem(ReportItem.ItemTypes.Special) With {.SpecialItemType = ReportItem.SpecialItemTypes.Name, .X = 7, .Width = 3, .Heigth = 0.8, .BorderColor = Color.White})
        AddItem("WW", 0, 0)
        AddItem("MM", 1, 0)
        ' The items window of the main form is opened with two items: WW and MM.
        Using main As New Form_Main
            main.OurCollector = c
            main.Show()
            main.Items_MenuItem.PerformClick()
            Dim f As Form_Items = main.MdiChildren.OfType(Of Form_Items).Single()
            ' This report is added after the window is open, and the menu below must still list
            ' it. The menu is therefore read from the collector when it drops down.
            c.Reports.Add(New Report With {.Name = "Added later"})
            ' The first row is selected and then hidden, so the preview should hold the one item
            ' that is still shown.
            f.CtrlItem_Items.ListView_Items.SelectedIndices.Add(0)
            f.CtrlItem_Items.HideToolStripMenuItem.PerformClick()
            Dim menu As ToolStripDropDownButton = f.CtrlItem_Items.Reports_ToolStripDropDownButton
            menu.ShowDropDown()
            Assert.Equal({"List", "Added later"}, menu.DropDownItems.Cast(Of ToolStripItem).Select(Function(i) i.Text))
            ' previewed stays -1 if no preview dialog was ever found, so the assertion below also
            ' fails when no preview opens.
            Dim previewed As Integer = -1
            ' A Windows Forms timer ticks only while a message loop runs, so its ticks can reach
            ' the preview dialog only while the menu click is still pumping messages for it.
            Dim t As New Timer With {.Interval = 200}
            ' Each tick prints the document of every open preview dialog to a preview controller,
            ' counts the text lines on its first page, and closes the dialog so the click can
            ' return.
            AddHandler t.Tick, Sub()
                                   For Each d As PrintPreviewDialog In Application.OpenForms.OfType(Of PrintPreviewDialog).ToList
                                       Dim pc As New PreviewPrintController
                                       d.Document.PrintController = pc
                                       d.Document.Print()
                                       previewed = TextLines(New Bitmap(pc.GetPreviewPageInfo()(0).Image), 0.45, 0.55)
                                       d.Close()
                                   Next
                               End Sub
            t.Start()
            menu.DropDownItems(0).PerformClick()
            t.Stop()
            Assert.Equal(1, previewed)
        End Using
    End Sub
End Class
