''' <summary>
''' Links one report to its section parts and either draws it on a control or prints it page by
''' page. The constructor builds one ReportCtrl_SectionPart per report section in the same order,
''' and it keeps that list in step through the sections' ListChanged event. For printing, OurPreview
''' or OurPrint builds a part without a control and hands over the items. BeginPrint sorts those
''' items by the group fields using CompareOrder and resets the print state. Each PrintPage call
''' then carries the PrintModes state machine forward from where the previous page stopped. Lengths
''' are kept in centimetres and converted to display units through Scale.
''' </summary>
Friend Class ReportCtrl_ReportPart
    Implements IDisposable
    Implements IReportSelectableItem
    Implements IComparer(Of VelvatorCollectorEngine.Item)

    ''' <summary>
    ''' Factor applied to every centimetre-to-display conversion in both directions; PrintPage sets
    ''' it to 1, so printed output uses plain hundredths of an inch.
    ''' </summary>
    Public Scale As Double
    ''' <summary>
    ''' Surface that DrawMargines draws on; PrintPage points it at the current page's graphics
    ''' before anything is drawn.
    ''' </summary>
    Public Graphics As Drawing.Graphics
    Public WithEvents PrintDocument As New System.Drawing.Printing.PrintDocument
    Private m_PaperSize As Drawing.Printing.PaperSize
    ''' <summary>
    ''' These are public Rectangle fields, not properties, so CalcMargines can set their members in
    ''' place.
    ''' </summary>
    Public MarginRect As New Drawing.Rectangle
    Public PaperRect As New Drawing.Rectangle
    Private m_Report As VelvatorCollectorEngine.Report
    Private m_ReportCtrl As ReportCtrl
    Private m_FieldFont As Drawing.Font
    Private m_SectionParts As New List(Of ReportCtrl_SectionPart)
    Private disposedValue As Boolean = False        ' To detect redundant calls

#Region "Printing"
    Private Enum PrintModes
        ReportHeader
        GroupHeader
        MainSection
        GroupFooter
        ReportFooter
    End Enum
    Private m_PrintMode As PrintModes
    Private m_PrintItems As List(Of VelvatorCollectorEngine.Item)
    Friend PrintCurrItem As VelvatorCollectorEngine.Item
    Private m_PrintCurrItemNo As Integer
    Private m_PrintFirstSectionNo As Integer
    Private m_PrintCurrSectionNo As Integer

    ''' <summary>
    ''' Reads the paper size from the print document's default settings on first use and keeps it
    ''' until ClearCache sets it back to Nothing.
    ''' </summary>
    Public ReadOnly Property PaperSize() As Drawing.Printing.PaperSize
        Get
            If m_PaperSize Is Nothing Then
                m_PaperSize = PrintDocument.DefaultPageSettings.PaperSize
            End If
            Return m_PaperSize
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Copies only the landscape flag; the constructor calls it and so does any relevant report
    ''' property change.
    ''' </summary>
    Public Sub PrintDocument_GetSettingsFromReport()
        PrintDocument.DefaultPageSettings.Landscape = m_Report.Landscape
    End Sub

    Public ReadOnly Property ClientRect() As System.Drawing.Rectangle
        Get
            Return MarginRect
        End Get
    End Property
    Public ReadOnly Property DrawableRect() As System.Drawing.Rectangle Implements IReportSelectableItem.DrawableRect
        Get
            Return PaperRect
        End Get
    End Property
    Public ReadOnly Property Item() As Object Implements IReportSelectableItem.Item
        Get
            Return m_Report
        End Get
    End Property
    Public ReadOnly Property SelectableRect() As System.Drawing.Rectangle Implements IReportSelectableItem.SelectableRect
        Get
            Return Me.ClientRect
        End Get
    End Property

    Public ReadOnly Property Report() As VelvatorCollectorEngine.Report
        Get
            Return m_Report
        End Get
    End Property

    Public ReadOnly Property ReportCtrl() As ReportCtrl
        Get
            Return m_ReportCtrl
        End Get
    End Property

    ''' <summary>
    ''' Built on first use as an 8-point bold font and kept for the life of this part.
    ''' </summary>
    Friend ReadOnly Property FieldFont() As Drawing.Font
        Get
            If m_FieldFont Is Nothing Then
                m_FieldFont = New Drawing.Font("MS Sans Serif", 8, Drawing.FontStyle.Bold)
            End If
            Return m_FieldFont
        End Get
    End Property


    ''' <summary>
    ''' Matches by object identity and returns Nothing when the section has no part.
    ''' </summary>
    Default Public Overloads ReadOnly Property SectionPart(ByVal s As VelvatorCollectorEngine.ReportSection) As ReportCtrl_SectionPart
        Get
            For Each sp As ReportCtrl_SectionPart In m_SectionParts
                If sp.Section Is s Then
                    Return sp
                End If
            Next
            Return Nothing
        End Get
    End Property
    ''' <summary>
    ''' Returns the first part whose section has the given type, or Nothing; PrintPage uses this for
    ''' the single page, report and main sections.
    ''' </summary>
    Default Public Overloads ReadOnly Property SectionPart(ByVal s As VelvatorCollectorEngine.ReportSection.SectionTypes) As ReportCtrl_SectionPart
        Get
            For Each sp As ReportCtrl_SectionPart In m_SectionParts
                If sp.Section.SectionType = s Then
                    Return sp
                End If
            Next
            Return Nothing
        End Get
    End Property

    Public ReadOnly Property SectionParts() As List(Of ReportCtrl_SectionPart)
        Get
            Return m_SectionParts
        End Get
    End Property


    ''' <summary>
    ''' Asks each section part in list order and returns the first item part found, or Nothing.
    ''' </summary>
    Public Function ItemParts_Find(ByVal itm As VelvatorCollectorEngine.ReportItem) As ReportCtrl_ItemPart
        For Each sp As ReportCtrl_SectionPart In SectionParts
            Dim itmPart As ReportCtrl_ItemPart = sp.ItemParts_Find(itm)
            If itmPart IsNot Nothing Then
                Return itmPart
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Keeps SectionParts in step with Report.Sections. A new part is added to the end of
    ''' SectionParts. A deletion finds its part by e.NewIndex in SectionParts, which relies on both
    ''' lists having the same order.
    ''' </summary>
    Private Sub Sections_ListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        Select Case e.ListChangedType
            Case System.ComponentModel.ListChangedType.ItemAdded
                Sections_CreateSectionPart(Me.Report.Sections.Item(e.NewIndex))
            Case System.ComponentModel.ListChangedType.ItemDeleted
                Sections_DeleteSectionPart(SectionParts(e.NewIndex))
            Case System.ComponentModel.ListChangedType.Reset
                Throw New ApplicationException("Reset is not supported!")
        End Select
        'anything changed... ?
        If m_ReportCtrl IsNot Nothing Then
            'calculated content may be changed too...
            ClearCache()
            ' Any handled change repaints the control and refreshes its toolbar; a print-only part
            ' has no control and skips this.
            Me.ReportCtrl.Invalidate()
            m_ReportCtrl.OurRefreshToolbar_Raise()
        End If
    End Sub
    ''' <summary>
    ''' Creates the part and adds it to the end of SectionParts, so parts follow the order in which
    ''' sections are added.
    ''' </summary>
    Private Sub Sections_CreateSectionPart(ByVal s As VelvatorCollectorEngine.ReportSection)
        Dim sp As New ReportCtrl_SectionPart(Me, s)
        Me.SectionParts.Add(sp)
        If Me.ReportCtrl IsNot Nothing Then
            Me.ReportCtrl.Invalidate()
        End If
    End Sub
    ''' <summary>
    ''' Repaints before removing, then disposes the part, because this object owns the parts it
    ''' creates.
    ''' </summary>
    Private Sub Sections_DeleteSectionPart(ByVal sp As ReportCtrl_SectionPart)
        If Me.ReportCtrl IsNot Nothing Then
            Me.ReportCtrl.Invalidate()
        End If
        Me.SectionParts.Remove(sp)
        sp.Dispose()
    End Sub

    ''' <summary>
    ''' ctrl may be Nothing for print and preview use; every repaint call checks for that.
    ''' </summary>
    Public Sub New(ByVal r As VelvatorCollectorEngine.Report, ByVal ctrl As ReportCtrl)
        m_Report = r
        m_ReportCtrl = ctrl
        Me.PrintDocument_GetSettingsFromReport()
        ' Handlers are attached before the existing sections are walked. The loop then creates the
        ' parts in section order, so SectionParts(i) belongs to Report.Sections(i).
        AddHandler Me.Report.Sections.ListChanged, AddressOf Sections_ListChanged
        AddHandler Me.Report.PropertyChangedEvent, AddressOf Report_PropertyChangedEvent
        For Each s As VelvatorCollectorEngine.ReportSection In Me.Report.Sections
            Sections_CreateSectionPart(s)
        Next

    End Sub

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Detaches from the report's events first so the report stops calling into this object.
        ' Each part is then removed and disposed through Sections_DeleteSectionPart, and the print
        ' document is released.
        If Not Me.disposedValue Then
            If disposing Then
                RemoveHandler Me.Report.Sections.ListChanged, AddressOf Sections_ListChanged
                RemoveHandler Me.Report.PropertyChangedEvent, AddressOf Report_PropertyChangedEvent
                ' Always removes index 0, because each call shrinks the list.
                While Me.SectionParts.Count > 0
                    Sections_DeleteSectionPart(Me.SectionParts(0))
                End While
                Me.PrintDocument.Dispose()
            End If

            ' The references to the report and the control are cleared whether or not disposing is
            ' True.
            m_Report = Nothing
            m_ReportCtrl = Nothing
        End If
        Me.disposedValue = True
    End Sub

#Region " IDisposable Support "
    ' This code added by Visual Basic to correctly implement the disposable pattern.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Do not change this code.  Put cleanup code in Dispose(ByVal disposing As Boolean) above.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub
#End Region

    ''' <summary>
    ''' Only margin, name and landscape changes affect the page layout. Each one re-reads the print
    ''' settings, drops the cached paper size and section caches, and repaints.
    ''' </summary>
    Public Sub Report_PropertyChangedEvent(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        If e.PropertyName.StartsWith("Margin_") OrElse e.PropertyName = "Name" OrElse e.PropertyName = "Landscape" Then
            PrintDocument_GetSettingsFromReport()
            ClearCache()
            If Me.ReportCtrl IsNot Nothing Then
                Me.ReportCtrl.Invalidate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Y must be set before Height, and X before Width, because each size is measured from the new
    ''' Top or Left. For example, on an 850 by 1100 page with 1 cm margins (39 units each), Y is 39,
    ''' Height is 1100-39-39=1022, X is 39 and Width is 772.
    ''' </summary>
    Public Sub CalcMargines()
        MarginRect.Y = PaperRect.Top + Me.ConvertCmToDisplay(Me.Report.Margin_Top)
        MarginRect.Height = PaperRect.Bottom - Me.ConvertCmToDisplay(Me.Report.Margin_Bottom) - MarginRect.Top
        MarginRect.X = PaperRect.Left + Me.ConvertCmToDisplay(Me.Report.Margin_Left)
        MarginRect.Width = PaperRect.Right - Me.ConvertCmToDisplay(Me.Report.Margin_Right) - MarginRect.Left
    End Sub
    ''' <summary>
    ''' Draws four dotted lines along the margins, each running the full width or height of the
    ''' paper, so the margin lines cross at the corners.
    ''' </summary>
    Public Sub DrawMargines()
        Dim pen As New Drawing.Pen(Drawing.Color.Black, 1)
        pen.DashStyle = Drawing.Drawing2D.DashStyle.Dot
        Dim p1, p2 As Drawing.PointF
        p1 = New Drawing.PointF(PaperRect.Left, MarginRect.Top)
        p2 = New Drawing.PointF(PaperRect.Right, MarginRect.Top)
        Me.Graphics.DrawLine(pen, p1, p2)
        p1 = New Drawing.PointF(PaperRect.Left, MarginRect.Bottom)
        p2 = New Drawing.PointF(PaperRect.Right, MarginRect.Bottom)
        Me.Graphics.DrawLine(pen, p1, p2)
        p1 = New Drawing.PointF(MarginRect.Left, PaperRect.Top)
        p2 = New Drawing.PointF(MarginRect.Left, PaperRect.Bottom)
        Me.Graphics.DrawLine(pen, p1, p2)
        p1 = New Drawing.PointF(MarginRect.Right, PaperRect.Top)
        p2 = New Drawing.PointF(MarginRect.Right, PaperRect.Bottom)
        Me.Graphics.DrawLine(pen, p1, p2)
        pen.Dispose()
    End Sub

    ''' <summary>
    ''' Uses a part with no control, so edits raise no repaints. The preview dialog takes its size,
    ''' location and window state from the parent's top-level form, which must be a Form. Any
    ''' exception, including one raised while rendering, is shown as a message box instead of being
    ''' thrown.
    ''' </summary>
    Public Shared Sub OurPreview(ByVal parent As Windows.Forms.Control, ByVal r As VelvatorCollectorEngine.Report, ByVal items As List(Of VelvatorCollectorEngine.Item))
        Try
            Dim rep As New ReportCtrl_ReportPart(r, Nothing)
            rep.m_PrintItems = items
            Dim form As Windows.Forms.Form = CType(parent.TopLevelControl, Windows.Forms.Form)
            Dim ppd As New Windows.Forms.PrintPreviewDialog
            ppd.Size = form.Size
            ppd.Location = form.Location
            ppd.Document = rep.PrintDocument
            ppd.StartPosition = Windows.Forms.FormStartPosition.Manual
            ppd.WindowState = form.WindowState
            ppd.ShowDialog(form)
            ppd.Dispose()
            rep.Dispose()
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(parent, ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' The document prints only if the user confirms the print dialog. The part and the dialog are
    ''' disposed in either case, but not when an exception is caught and shown.
    ''' </summary>
    Public Shared Sub OurPrint(ByVal parent As Windows.Forms.Control, ByVal r As VelvatorCollectorEngine.Report, ByVal items As List(Of VelvatorCollectorEngine.Item))
        Try
            Dim rep As New ReportCtrl_ReportPart(r, Nothing)
            rep.m_PrintItems = items
            Dim pd As New Windows.Forms.PrintDialog
            pd.Document = rep.PrintDocument
            If pd.ShowDialog(parent) = Windows.Forms.DialogResult.OK Then rep.PrintDocument.Print()
            pd.Dispose()
            rep.Dispose()
        Catch ex As Exception
            Windows.Forms.MessageBox.Show(parent, ex.Message)
        End Try
    End Sub

    Private Sub PrintDocument_BeginPrint(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintEventArgs) Handles PrintDocument.BeginPrint
        ' Sorts a copy, so the caller's list keeps its order. The sort is stable: items with equal
        ' group values end up adjacent and keep the caller's order among them.
        Me.m_PrintItems = Me.m_PrintItems.OrderBy(Function(i) i, Me).ToList()
        ' PaperSize is in hundredths of an inch, which is the same unit as PrinterUnit.Display. It
        ' is always portrait, so width and height are swapped in landscape.
        If Me.Report.Landscape Then
            ' In landscape the portrait paper size is turned, so for example 850 by 1100 becomes
            ' an 1100 by 850 PaperRect.
            PaperRect = New Drawing.Rectangle(0, 0, Me.PaperSize.Height, Me.PaperSize.Width)
        Else
            PaperRect = New Drawing.Rectangle(0, 0, Me.PaperSize.Width, Me.PaperSize.Height)
        End If

        ' Resets the state machine so that every print run, including one started again from a
        ' preview, begins with the report header and the first item.
        Me.m_PrintMode = PrintModes.ReportHeader
        Me.m_PrintCurrItemNo = 0
        If Me.m_PrintItems.Count > 0 Then
            Me.PrintCurrItem = Me.m_PrintItems(0)
        Else
            Me.PrintCurrItem = Nothing
        End If
        ' Seeds each group field with the first item's value, so the first main row does not count
        ' as a group change; with no items every value is Nothing.
        For Each s As VelvatorCollectorEngine.ReportSection In Me.m_Report.Sections
            For Each gf As VelvatorCollectorEngine.ReportGroupField In s.GroupFields
                If Me.PrintCurrItem Is Nothing Then
                    gf.LastItemValue = Nothing
                Else
                    gf.LastItemValue = Me.PrintCurrItem.GetValue(gf.ItemProperty)
                End If
            Next
        Next
    End Sub
    ''' <summary>
    ''' Called once per page by the print document. All progress lives in the m_Print fields, so the
    ''' state machine carries on where the last page stopped. A section that does not fit leaves the
    ''' mode and indexes unchanged, so the next page retries that same section.
    ''' </summary>
    Private Sub PrintDocument_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument.PrintPage
        Me.Graphics = e.Graphics
        Me.Scale = 1
        Me.CalcMargines()

        ' More pages are assumed until the report footer has been drawn on this page.
        e.HasMorePages = True
        Dim sp As ReportCtrl_SectionPart
        ' Room for the page footer is reserved at the bottom before any content is placed.
        Dim pageContentTop As Integer = Me.MarginRect.Top
        Dim pageContentBottom As Integer = Me.MarginRect.Bottom
        sp = Me.SectionPart(VelvatorCollectorEngine.ReportSection.SectionTypes.PageFooter)
        If sp IsNot Nothing Then
            pageContentBottom -= Me.ConvertCmToDisplay(sp.Section.Height)
        End If
        'Page Header
        sp = Me.SectionPart(VelvatorCollectorEngine.ReportSection.SectionTypes.PageHeader)
        If sp IsNot Nothing Then
            sp.DrawSection(pageContentTop, e.PageBounds, False)
        End If


        ' While True, the next section is drawn even if it does not fit. Every page therefore
        ' prints at least one section, and a section taller than the page cannot stall the run.
        Dim checkBottomBounds As Boolean = True   'some section must be printed
        Dim pageFull As Boolean = False

        Do
            '-----------------
            'Report Header
            If Me.m_PrintMode = PrintModes.ReportHeader Then
                sp = Me.SectionPart(VelvatorCollectorEngine.ReportSection.SectionTypes.ReportHeader)
                If sp IsNot Nothing Then
                    ' The fit test compares the current top plus the section height with the
                    ' reserved bottom. For example, with top 900, height 3 cm (118 units) and
                    ' bottom 1000, 1018 > 1000, so the page is full.
                    If (Not checkBottomBounds) AndAlso pageContentTop + Me.ConvertCmToDisplay(sp.Section.Height) > pageContentBottom Then
                        pageFull = True
                        Exit Do
                    End If
                    sp.DrawSection(pageContentTop, e.PageBounds, False)
                    checkBottomBounds = False
                End If

                ' With no items the group and main sections are skipped and the report goes
                ' straight to the footer.
                If Me.m_PrintCurrItemNo < Me.m_PrintItems.Count Then
                    Me.m_PrintMode = PrintModes.GroupHeader
                    Me.m_PrintFirstSectionNo = 0
                    Me.m_PrintCurrSectionNo = 0

                Else
                    Me.m_PrintMode = PrintModes.ReportFooter
                End If
            End If

            '----------------
            'GROUP FOOTER
            If Me.m_PrintMode = PrintModes.GroupFooter Then
                'footers of groups
                If Me.m_PrintCurrSectionNo < Me.Report.Sections.Count Then
                    ' Footer mode walks every section index, but only GroupFooter sections are
                    ' drawn; the others just move the index.
                    sp = Me.SectionPart(Me.Report.Sections(Me.m_PrintCurrSectionNo))
                    If sp IsNot Nothing AndAlso sp.Section.SectionType = VelvatorCollectorEngine.ReportSection.SectionTypes.GroupFooter Then
                        ' Leaving here before the index is decremented means the next page retries
                        ' this same footer.
                        If (Not checkBottomBounds) AndAlso pageContentTop + Me.ConvertCmToDisplay(sp.Section.Height) > pageContentBottom Then
                            pageFull = True
                            Exit Do
                        End If
                        sp.DrawSection(pageContentTop, e.PageBounds, False)
                        checkBottomBounds = False
                    End If
                End If
                ' Footers run from the last section back to the outermost changed group, so the
                ' innermost group closes first.
                Me.m_PrintCurrSectionNo -= 1
                ' Once the index drops below the first changed section, the closing part is done.
                ' The next item becomes current, and headers open again from that same section.
                If Me.m_PrintCurrSectionNo < Me.m_PrintFirstSectionNo Then
                    'next item
                    Me.m_PrintCurrItemNo += 1
                    If Me.m_PrintCurrItemNo < Me.m_PrintItems.Count Then
                        Me.PrintCurrItem = Me.m_PrintItems(Me.m_PrintCurrItemNo)
                        Me.m_PrintMode = PrintModes.GroupHeader
                        Me.m_PrintCurrSectionNo = Me.m_PrintFirstSectionNo
                    Else
                        ' Going back to the last item keeps PrintCurrItem valid when the report
                        ' footer is drawn.
                        Me.m_PrintCurrItemNo -= 1
                        Me.m_PrintMode = PrintModes.ReportFooter
                    End If
                End If
            End If

            '----------------
            'GROUP HEADER
            If Me.m_PrintMode = PrintModes.GroupHeader Then
                ' Header mode walks forward from m_PrintFirstSectionNo and draws only GroupHeader
                ' sections. Each drawn header records the current item's values as its group
                ' fields' last values.
                If Me.m_PrintCurrSectionNo < Me.Report.Sections.Count Then
                    sp = Me.SectionPart(Me.Report.Sections(Me.m_PrintCurrSectionNo))
                    If sp IsNot Nothing AndAlso sp.Section.SectionType = VelvatorCollectorEngine.ReportSection.SectionTypes.GroupHeader Then
                        If (Not checkBottomBounds) AndAlso pageContentTop + Me.ConvertCmToDisplay(sp.Section.Height) > pageContentBottom Then
                            pageFull = True
                            Exit Do
                        End If
                        sp.DrawSection(pageContentTop, e.PageBounds, False)
                        checkBottomBounds = False
                        For Each gf As VelvatorCollectorEngine.ReportGroupField In sp.Section.GroupFields
                            gf.LastItemValue = Me.PrintCurrItem.GetValue(gf.ItemProperty)
                        Next
                    End If
                End If
                Me.m_PrintCurrSectionNo += 1
                ' After the last section, the row itself is printed in main section mode.
                If Me.m_PrintCurrSectionNo >= Me.Report.Sections.Count Then
                    Me.m_PrintMode = PrintModes.MainSection

                End If
            End If

            '------------------------------
            'MAIN SECTION
            If Me.m_PrintMode = PrintModes.MainSection Then
                ' Draws one row for PrintCurrItem; without a main section the items are still
                ' walked for their group headers and footers.
                sp = Me.SectionPart(VelvatorCollectorEngine.ReportSection.SectionTypes.MainSection)
                If sp IsNot Nothing Then
                    If (Not checkBottomBounds) AndAlso pageContentTop + Me.ConvertCmToDisplay(sp.Section.Height) > pageContentBottom Then
                        pageFull = True
                        Exit Do
                    End If
                    sp.DrawSection(pageContentTop, e.PageBounds, False)
                    checkBottomBounds = False
                End If

                Me.m_PrintCurrItemNo += 1
                If Me.m_PrintCurrItemNo < Me.m_PrintItems.Count Then
                    Me.PrintCurrItem = Me.m_PrintItems(Me.m_PrintCurrItemNo)
                    ' Sections are checked in order, and the first one whose group values differ
                    ' from the last recorded ones sets where the closing starts. Values are
                    ' compared by reference. For example, with 6 sections and a change found in
                    ' section 2, footers run at indexes 5 to 2 and headers then run from 2 to 5.
                    For Each s As VelvatorCollectorEngine.ReportSection In Me.Report.Sections
                        Dim equal As Boolean = True
                        For Each gf As VelvatorCollectorEngine.ReportGroupField In s.GroupFields
                            Dim iv As VelvatorCollectorEngine.ItemValue = Me.PrintCurrItem.GetValue(gf.ItemProperty)
                            If (iv Is Nothing) <> (gf.LastItemValue Is Nothing) OrElse (iv IsNot Nothing AndAlso iv IsNot gf.LastItemValue) Then
                                equal = False
                                Exit For
                            End If
                        Next
                        If Not equal Then
                            Me.m_PrintMode = PrintModes.GroupFooter
                            Me.m_PrintCurrSectionNo = Me.Report.Sections.Count - 1
                            Me.m_PrintFirstSectionNo = Me.Report.Sections.IndexOf(s)
                            ' Steps back to the item just printed, so the footers show the group
                            ' being closed; the footer branch moves forward again afterwards.
                            Me.m_PrintCurrItemNo -= 1
                            Me.PrintCurrItem = Me.m_PrintItems(Me.m_PrintCurrItemNo)
                            Exit For
                        End If
                    Next
                Else
                    ' No items are left. The footers run with the last item current, and
                    ' FirstSectionNo 0 closes every group.
                    Me.m_PrintCurrItemNo -= 1
                    Me.m_PrintMode = PrintModes.GroupFooter
                    Me.m_PrintCurrSectionNo = Me.Report.Sections.Count - 1
                    Me.m_PrintFirstSectionNo = 0
                End If
            End If

        Loop While Me.m_PrintMode <> PrintModes.ReportFooter

        ' The report footer is tried only once the loop has run out of items; a full page skips it
        ' and leaves HasMorePages True.
        If Not pageFull Then
            '-------------------
            'Report Footer
            sp = Me.SectionPart(VelvatorCollectorEngine.ReportSection.SectionTypes.ReportFooter)
            If sp IsNot Nothing Then
                ' If the footer does not fit, HasMorePages stays True and the mode stays
                ' ReportFooter. The next page then skips the loop body's sections and prints just
                ' this footer.
                If (Not checkBottomBounds) AndAlso pageContentTop + Me.ConvertCmToDisplay(sp.Section.Height) > pageContentBottom Then
                    pageFull = True
                Else
                    sp.DrawSection(pageContentTop, e.PageBounds, False)
                    checkBottomBounds = False
                End If
            End If

            If Not pageFull Then
                e.HasMorePages = False
            End If
        End If

        '-------------------
        'Page Footer
        sp = Me.SectionPart(VelvatorCollectorEngine.ReportSection.SectionTypes.PageFooter)
        ' The page footer starts at the reserved bottom area, or lower if the content ran past it,
        ' which can happen when an oversized first section was forced onto the page.
        If sp IsNot Nothing Then
            If pageContentTop < pageContentBottom Then
                pageContentTop = pageContentBottom
            End If
            sp.DrawSection(pageContentTop, e.PageBounds, False)
        End If
    End Sub

    ''' <summary>
    ''' Orders items by each group field of each section in turn, with the first non-zero result
    ''' deciding. A PartNumber field compares names without regard to case and decides on its own,
    ''' ties included, so later fields are never consulted. Any other special type makes the items
    ''' equal. Descending negates the result.
    ''' </summary>
    Private Function CompareOrder(ByVal x As VelvatorCollectorEngine.Item, ByVal y As VelvatorCollectorEngine.Item) As Integer Implements IComparer(Of VelvatorCollectorEngine.Item).Compare
        For Each s As VelvatorCollectorEngine.ReportSection In m_Report.Sections
            For Each gf As VelvatorCollectorEngine.ReportGroupField In s.GroupFields
                Select Case gf.SpecialItemType
                    Case VelvatorCollectorEngine.ReportItem.SpecialItemTypes.None
                        Dim ret As Integer
                        ret = VelvatorCollectorEngine.ItemPropertyTypes_Converter.CompareItems(gf.ItemProperty, x, y, 1)
                        If ret <> 0 Then
                            If gf.Descending Then
                                Return -ret
                            Else
                                Return ret
                            End If
                        End If
                    Case VelvatorCollectorEngine.ReportItem.SpecialItemTypes.PartNumber
                        Dim ret As Integer
                        ret = String.Compare(x.Name, y.Name, True)
                        If gf.Descending Then
                            Return -ret
                        Else
                            Return ret
                        End If
                    Case Else
                        Return 0
                End Select
            Next
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Centimetres times 100 gives tenths of a millimetre, which is then converted to hundredths of
    ''' an inch and scaled. For example, 2.54 cm becomes 254 tenths of a millimetre, then 100
    ''' display units at Scale 1, rounded by CInt.
    ''' </summary>
    Public Function ConvertCmToDisplay(ByVal cm As Double) As Integer
        Return CInt(Me.Scale * Drawing.Printing.PrinterUnitConvert.Convert(cm * 100, Drawing.Printing.PrinterUnit.TenthsOfAMillimeter, Drawing.Printing.PrinterUnit.Display))
    End Function
    ''' <summary>
    ''' Does the reverse of ConvertCmToDisplay without rounding: 100 display units at Scale 1 gives
    ''' 2.54 cm.
    ''' </summary>
    Public Function ConvertDisplayToCm(ByVal d As Integer) As Double
        Return (Drawing.Printing.PrinterUnitConvert.Convert(d / Me.Scale, Drawing.Printing.PrinterUnit.Display, Drawing.Printing.PrinterUnit.TenthsOfAMillimeter) / 100)
    End Function

    ''' <summary>
    ''' Drops the cached paper size so it is read again from the print document, then clears each
    ''' section part's own cache.
    ''' </summary>
    Public Sub ClearCache()
        m_PaperSize = Nothing
        For Each sp As ReportCtrl_SectionPart In Me.SectionParts
            sp.ClearCache()
        Next
    End Sub
End Class
