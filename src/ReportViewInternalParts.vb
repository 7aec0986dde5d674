' Turns a report's sections and items into drawing for the report control, with one helper object
' per section and one per item. Each section part listens to its section's item list and keeps a
' matching list of item parts, creating and disposing them as items are added or deleted. Drawing
' runs top-down: the caller passes a running y into DrawSection, which lays out the header and
' item area, applies data bindings for the current print item, asks each item part to draw, then
' puts the bound values back. Item parts cache their pixel rectangle, which comes from the
' section's client rectangle, and drop that cache whenever the item or the section layout changes.
Imports VelvatorCollectorEngine

''' <summary>
''' Wraps one ReportItem for a section part: converts its centimetre geometry into display pixels,
''' draws it, and repaints the control when the item's properties change. The section part that
''' creates it also disposes it.
''' </summary>
Friend Class ReportCtrl_ItemPart
    Implements IReportSelectableItem
    Implements IDisposable

    Private m_SectionPart As ReportCtrl_SectionPart
    ''' <summary>
    ''' Cached normalized display rectangle; Rectangle.Empty means it has not been computed yet, so
    ''' every reader goes through ClientRect_Calculate first.
    ''' </summary>
    Private m_ClientRect As Rectangle
    ''' <summary>
    ''' Raw rectangle built from the item's position and size before normalizing; it keeps the signs
    ''' of the size, and the line case uses those signs to choose its diagonal.
    ''' </summary>
    Private m_ClientRectOrg As Rectangle
    Private m_Item As ReportItem
    ''' <summary>
    ''' Grip rectangles drawn around the selected item in design mode; they are refilled on every
    ''' DrawItem call, so the list holds only what the last paint produced.
    ''' </summary>
    Private m_SelectablePoints As New List(Of Rectangle)

#Region " Public properties "
    Public ReadOnly Property SectionPart() As ReportCtrl_SectionPart
        Get
            Return Me.m_SectionPart
        End Get
    End Property

    ''' <summary>
    ''' Returns Nothing once the part is disposed, because Dispose drops the section part.
    ''' </summary>
    Public ReadOnly Property ReportPart() As ReportCtrl_ReportPart
        Get
            If Me.SectionPart Is Nothing Then
                Return Nothing
            Else
                Return Me.SectionPart.ReportPart
            End If
        End Get
    End Property

    ''' <summary>
    ''' Reading this fills the cache if it is empty, so ClientRectOrg and ClientRect always come
    ''' from the same calculation.
    ''' </summary>
    Public ReadOnly Property ClientRectOrg() As Rectangle
        Get
            Me.ClientRect_Calculate()
            Return Me.m_ClientRectOrg
        End Get
    End Property

    Public ReadOnly Property ClientRect() As Rectangle
        Get
            Me.ClientRect_Calculate()
            Return Me.m_ClientRect
        End Get
    End Property
    ''' <summary>
    ''' Only the normalized rectangle is reset; that alone marks the cache stale, and the next read
    ''' recomputes both rectangles.
    ''' </summary>
    Public Sub ClientRect_Clear()
        Me.m_ClientRect = Rectangle.Empty
    End Sub
    ''' <summary>
    ''' Offsets the item's centimetre position from the section's client rectangle and converts each
    ''' value with the report part's scale. Example: if the section's client rectangle starts at
    ''' (40,120) and ConvertCmToDisplay turns X 1 cm into 38 and Y 0.5 cm into 19, the result starts
    ''' at (78,139).
    ''' </summary>
    Private Sub ClientRect_Calculate()
        If Me.m_ClientRect.IsEmpty Then
            With Me.ReportPart
                Dim r As New Rectangle
                r.X = Me.SectionPart.ClientRect.X + .ConvertCmToDisplay(Me.Item.X)
                r.Y = Me.SectionPart.ClientRect.Y + .ConvertCmToDisplay(Me.Item.Y)
                r.Width = .ConvertCmToDisplay(Me.Item.Width)
                r.Height = .ConvertCmToDisplay(Me.Item.Heigth)
                Me.m_ClientRectOrg = r
                ' Both forms are kept: the raw one for drawing, and the normalized one for the
                ' selectable, drawable and invalidation rectangles.
                Me.m_ClientRect = VelvatorLib.RectangleUtil.Normalize(r)
            End With
        End If
    End Sub

    Public ReadOnly Property DrawableRect() As Rectangle Implements IReportSelectableItem.DrawableRect
        Get
            Return Me.ClientRect
        End Get
    End Property

    Public ReadOnly Property SelectableRect() As Rectangle Implements IReportSelectableItem.SelectableRect
        Get
            Return Me.ClientRect
        End Get
    End Property

    Public ReadOnly Property Item() As ReportItem
        Get
            Return Me.m_Item
        End Get
    End Property

    ''' <summary>
    ''' Private, so the item can be reached as Object only through the selection interface; ordinary
    ''' callers use the typed Item property.
    ''' </summary>
    Private ReadOnly Property SelectableItem() As Object Implements IReportSelectableItem.Item
        Get
            Return Me.m_Item
        End Get
    End Property

    Public ReadOnly Property SelectablePoints() As List(Of Rectangle)
        Get
            Return Me.m_SelectablePoints
        End Get
    End Property

#End Region

    ''' <summary>
    ''' Both arguments are required; the part then listens to the item's change events until Dispose
    ''' unhooks them.
    ''' </summary>
    Public Sub New(ByVal SectionPart As ReportCtrl_SectionPart, _
                   ByVal i As ReportItem)
        If SectionPart Is Nothing Then
            Throw New ArgumentException("SectionPart")
        End If
        If i Is Nothing Then
            Throw New ArgumentException("ReportItem")
        End If
        Me.m_SectionPart = SectionPart
        Me.m_Item = i
        AddHandler Me.m_Item.PropertyChangingEvent, AddressOf Item_PropertyChangingEvent
        AddHandler Me.m_Item.PropertyChangedEvent, AddressOf Item_PropertyChangedEvent
    End Sub

#Region " IDisposable Members "

    Private disposedValue As Boolean = False        ' Dient zur Feststellung redundanter Aufrufe

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        ' Handlers are removed only on an explicit Dispose; the references are dropped in either
        ' case, after which ReportPart returns Nothing.
        If Not Me.disposedValue Then
            If disposing Then
                RemoveHandler Me.m_Item.PropertyChangingEvent, AddressOf Item_PropertyChangingEvent
                RemoveHandler Me.m_Item.PropertyChangedEvent, AddressOf Item_PropertyChangedEvent
            End If
            Me.m_SectionPart = Nothing
            Me.m_Item = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Pattern richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode
        ' in Dispose(ByVal disposing As Boolean) oben ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region " Handle events "

    ''' <summary>
    ''' Repaints the item's current area before a property changes, so the old position is cleared;
    ''' together with the Changed handler, both the old and the new area get repainted.
    ''' </summary>
    Public Sub Item_PropertyChangingEvent(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangingEventArgs)
        If Not Me.ReportPart.ReportCtrl Is Nothing Then
            Me.Invalidate()
        End If
    End Sub
    Public Sub Item_PropertyChangedEvent(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        ' The cache must be dropped first, so that the Invalidate below and the next paint use the
        ' changed position and size.
        Me.ClientRect_Clear()
        If Not Me.ReportPart.ReportCtrl Is Nothing Then
            Me.Invalidate()
            Me.ReportPart.ReportCtrl.OurRefreshToolbar_Raise()
        End If
    End Sub
    ''' <summary>
    ''' Grows the area by one pixel on each side so the border is repainted too. Example: ClientRect
    ''' (10,20,100,30) invalidates (9,19,102,32).
    ''' </summary>
    Private Sub Invalidate()
        Dim r As Rectangle = Me.ClientRect
        Me.ReportPart.ReportCtrl.Invalidate( _
         New Rectangle(r.X - 1, r.Y - 1, r.Width + 2, r.Height + 2) _
         )

    End Sub
#End Region

    ''' <summary>
    ''' Paints the item onto the report part's Graphics; hidden items are drawn only in design mode,
    ''' and in design mode the selection marks are added afterwards. clipRect is not consulted here,
    ''' because the section part does the clip test.
    ''' </summary>
    Public Sub DrawItem(ByVal clipRect As Rectangle, ByVal DesignMode As Boolean)

        ' One pixel smaller than the item area, because DrawRectangle with a one-pixel pen covers
        ' Width+1 by Height+1 pixels; this keeps the border inside the item. It is built from the
        ' raw rectangle.
        Dim r As Rectangle = New Rectangle( _
         Me.ClientRectOrg.X, _
         Me.ClientRectOrg.Y, _
         Me.ClientRectOrg.Width - 1, _
         Me.ClientRectOrg.Height - 1 _
         )
        If DesignMode OrElse Me.Item.Visible Then
            With Me.ReportPart
                Select Case Me.Item.ItemType

                    Case ReportItem.ItemTypes.BigText, _
                         ReportItem.ItemTypes.SmallText, _
                         ReportItem.ItemTypes.Special

                        ' Txt stays empty when printing without a current print item, or when the
                        ' bound property has no value.
                        Dim Txt As String = ""
                        Dim bsh As Brush
                        Dim pen As Pen
                        Dim fnt As Font
                        Dim fs As FontStyle
                        Dim ff As FontFamily = Nothing

                        If Me.Item.ItemType = ReportItem.ItemTypes.BigText Then
                            Txt = Me.Item.Text
                        ElseIf Me.Item.ItemType = ReportItem.ItemTypes.Special Then
                            If DesignMode Then
                                ' In design mode the special type's enum name is shown as a
                                ' placeholder.
                                Txt = Me.Item.SpecialItemType.ToString
                            ElseIf Not Me.ReportPart.PrintCurrItem Is Nothing Then
                                Select Case Me.Item.SpecialItemType
                                    Case ReportItem.SpecialItemTypes.Name
                                        Txt = Me.ReportPart.PrintCurrItem.Name
                                    Case Else
                                        ' Only the Name special type can be printed; any other
                                        ' type raises an error during printing.
                                        Throw New ApplicationException("Unknow special type: " & Me.Item.SpecialItemType)
                                End Select
                            End If
                        Else
                            If DesignMode Then
                                ' Without a property the item's own name is shown, as in print.
                                If Me.Item.ItemProperty Is Nothing Then Txt = Me.Item.Name Else Txt = Me.Item.ItemProperty.ToString
                            ElseIf Not Me.ReportPart.PrintCurrItem Is Nothing Then
                                If Me.Item.ItemProperty Is Nothing Then
                                    Txt = Me.Item.Name
                                Else
                                    ' The current print item's value for the bound property;
                                    ' Nothing leaves the text empty.
                                    Dim iv As ItemValue = Me.ReportPart.PrintCurrItem.GetValue(Me.Item.ItemProperty)
                                    If Not iv Is Nothing Then
                                        Txt = iv.ToString
                                    End If
                                End If
                            End If
                        End If

                        'Füllen
                        If Me.Item.Filled Then
                            ' A gradient needs two different colours and a non-zero area, since
                            ' GDI+ rejects a gradient brush over a rectangle with zero width or
                            ' height; otherwise a solid brush of the first colour is used.
                            If Me.Item.FillColor1 = Me.Item.FillColor2 OrElse _
                                    Me.ClientRectOrg.Width = 0 OrElse _
                                    Me.ClientRectOrg.Height = 0 Then
                                bsh = New SolidBrush(Me.Item.FillColor1)
                            Else
                                bsh = New Drawing2D.LinearGradientBrush(Me.ClientRectOrg, Me.Item.FillColor1, Me.Item.FillColor2, Me.Item.FillMode)
                            End If
                            .Graphics.FillRectangle(bsh, r)
                            bsh.Dispose()
                        End If
                        ' The border is drawn whether or not the item is filled.
                        pen = New Pen(Me.Item.BorderColor)
                        .Graphics.DrawRectangle(pen, r)
                        pen.Dispose()

                        'Text
                        If Me.Item.TextColor1 = Me.Item.TextColor2 OrElse _
                                Me.ClientRectOrg.Width = 0 OrElse _
                                Me.ClientRectOrg.Height = 0 Then
                            bsh = New SolidBrush(Me.Item.TextColor1)
                        Else
                            bsh = New Drawing2D.LinearGradientBrush(Me.ClientRectOrg, Me.Item.TextColor1, Me.Item.TextColor2, Me.Item.TextFillMode)
                        End If

                        'Schriftart ermitteln
                        fs = FontStyle.Regular
                        ' The style flags are distinct bits and each is added at most once, so +=
                        ' gives the same result as Or.
                        If Me.Item.TextBold Then fs += FontStyle.Bold
                        If Me.Item.TextItalic Then fs += FontStyle.Italic
                        If Me.Item.TextStrikeout Then fs += FontStyle.Strikeout
                        If Me.Item.TextUnderline Then fs += FontStyle.Underline
                        Try
                            ff = New FontFamily(Me.Item.TextFontName)
                            ' Requested size times the report scale times 10, then multiplied by
                            ' the family's em height over ascent plus descent, so that the line
                            ' height rather than the em matches the request. Example: with em 2000
                            ' and ascent plus descent 2500, a value of 5 becomes 4.
                            Dim s As Double = (.Scale * Me.Item.TextFontSize * 10)
                            s = s * ff.GetEmHeight(fs) / (ff.GetCellAscent(fs) + ff.GetCellDescent(fs))

                            fnt = New Font( _
                             ff, _
                             s, fs, _
                             GraphicsUnit.Millimeter)
                        Catch ex1 As ArgumentException
                            ' FontFamily throws ArgumentException for a name that is not
                            ' installed, and Font throws it for a style the family lacks; both
                            ' cases fall back to the report's field font.
                            fnt = .FieldFont
                        End Try


                        ' The text is laid out inside r, so it wraps and clips to the item's
                        ' border rectangle.
                        .Graphics.DrawString(Txt, fnt, bsh, r)
                        ' The report's field font stays; everything made here is released.
                        If Not fnt Is .FieldFont Then fnt.Dispose()
                        If Not ff Is Nothing Then ff.Dispose()
                        bsh.Dispose()

                    ' Uses the raw rectangle so the signs of width and height decide the
                    ' direction; a negative width, for example, draws from top right to bottom
                    ' left.
                    Case ReportItem.ItemTypes.Line
                        Dim pen As Pen = New Pen(Me.Item.BorderColor)
                        .Graphics.DrawLine(pen, _
                         Me.ClientRectOrg.Left, Me.ClientRectOrg.Top, _
                         Me.ClientRectOrg.Right, Me.ClientRectOrg.Bottom)
                        pen.Dispose()

                    Case ReportItem.ItemTypes.Rectangle
                        Dim bsh As Brush

                        'Füllen
                        If Me.Item.Filled Then
                            If Me.Item.FillColor1 = Me.Item.FillColor2 OrElse _
                                    Me.ClientRectOrg.Width = 0 OrElse _
                                    Me.ClientRectOrg.Height = 0 Then
                                bsh = New SolidBrush(Me.Item.FillColor1)
                            Else
                                bsh = New Drawing2D.LinearGradientBrush(Me.ClientRectOrg, Me.Item.FillColor1, Me.Item.FillColor2, Me.Item.FillMode)
                            End If
                            .Graphics.FillRectangle(bsh, r)
                            bsh.Dispose()
                        End If
                        Dim pen As Pen = New Pen(Me.Item.BorderColor)
                        .Graphics.DrawRectangle(pen, r)
                        pen.Dispose()
                    Case ReportItem.ItemTypes.Image
                        Dim bsh As Brush

                        'Füllen
                        If Me.Item.Filled Then
                            If Me.Item.FillColor1 = Me.Item.FillColor2 OrElse _
                                    Me.ClientRectOrg.Width = 0 OrElse _
                                    Me.ClientRectOrg.Height = 0 Then
                                bsh = New SolidBrush(Me.Item.FillColor1)
                            Else
                                bsh = New Drawing2D.LinearGradientBrush(Me.ClientRectOrg, Me.Item.FillColor1, Me.Item.FillColor2, Me.Item.FillMode)
                            End If
                            .Graphics.FillRectangle(bsh, r)
                            bsh.Dispose()
                        End If
                        Dim pen As Pen = New Pen(Me.Item.BorderColor)

                        ' In design mode a cross marks the image placeholder, and no files are
                        ' loaded.
                        If DesignMode Then
                            .Graphics.DrawLine(pen, _
                             r.Left, r.Top, _
                             r.Right - 1, r.Bottom - 1)
                            .Graphics.DrawLine(pen, _
                             r.Right, r.Top, _
                             r.Left, r.Bottom)
                        ElseIf Not Me.ReportPart.PrintCurrItem Is Nothing Then
                            ' The picture comes from the current print item's subdirectory;
                            ' without one, or when the directory does not exist, only the fill and
                            ' border are drawn.
                            If Not String.IsNullOrEmpty(Me.ReportPart.PrintCurrItem.SubDir) Then
                                Dim dir As String = Me.ReportPart.PrintCurrItem.SubDir_FullPath()
                                If IO.Directory.Exists(dir) Then
                                    ' Only the first file in the order GetFiles returns that
                                    ' loads as a picture is shown; Image.FromFile throws
                                    ' OutOfMemoryException for a file that is none.
                                    Dim fns() As String = IO.Directory.GetFiles(dir)
                                    Dim first As Image = Nothing
                                    For Each fn As String In fns
                                        Try
                                            first = Image.FromFile(fn)
                                            Exit For
                                        Catch ex As OutOfMemoryException
                                        End Try
                                    Next
                                    If Not first Is Nothing Then
                                        ' Using disposes the image, which also releases the file
                                        ' lock that Image.FromFile holds.
                                        Using img As Image = first
                                            Dim imgRect As New Rectangle
                                            Dim imgRatio As Double = img.Width / img.Height
                                            'Zoom bild
                                            imgRect.X = r.X
                                            imgRect.Y = r.Y
                                            ' Fits the image inside r, keeping its aspect ratio,
                                            ' and centres it on the spare axis. Example: r is
                                            ' 200x100 and the image 400x100, so the image ratio 4
                                            ' exceeds 2; the image is drawn 200x50 and moved down
                                            ' 25 pixels.
                                            If r.Width / r.Height < imgRatio Then
                                                imgRect.Width = r.Width
                                                imgRect.Height = CInt(r.Width / imgRatio)
                                                imgRect.Y += (r.Height - imgRect.Height) \ 2
                                            Else
                                                imgRect.Height = r.Height
                                                imgRect.Width = CInt(r.Height * imgRatio)
                                                imgRect.X += (r.Width - imgRect.Width) \ 2
                                            End If
                                            .Graphics.DrawImage(img, imgRect)
                                        End Using
                                    End If
                                End If
                            End If
                        End If
                        ' The border goes on last so it frames the picture.
                        .Graphics.DrawRectangle(pen, r)
                        pen.Dispose()

                    Case Else
                        ' Any item type not handled above stops the paint with an error.
                        Throw New ApplicationException("Internal error: unknown ReportItem Type!")
                End Select
            End With
        End If

        'Zeichne selectable punkte:
        Me.m_SelectablePoints.Clear()
        ' After the Clear above, grips are recorded only for the control's current item in design
        ' mode; while printing the list stays empty.
        If DesignMode Then
            Dim ctrl As ReportCtrl = Me.ReportPart.ReportCtrl
            If Not ctrl Is Nothing AndAlso ctrl.OurCurrItem Is Me Then
                With Me.ReportPart
                    ' The frame and grips are based on the normalized border rectangle rather than
                    ' the raw one.
                    Dim r2 As Rectangle = VelvatorLib.RectangleUtil.Normalize(r)
                    Dim pen As Pen = New Pen(Color.Blue, 1)
                    pen.DashStyle = Drawing2D.DashStyle.Dot
                    .Graphics.DrawRectangle(pen, r2)
                    pen.Dispose()

                    'punkte zum skalieren (links oben/rechts Mitte/unten Mitte)
                    Dim selectablePoint As Rectangle
                    ' Three grips: a 5x5 square at the top-left, and 3x3 squares centred on the
                    ' right edge and the bottom edge. Example: r2 (100,50,80,40) puts their
                    ' corners at (100,50), (177,69) and (139,87).
                    selectablePoint = New Rectangle(r2.Left, r2.Top, 5, 5)
                    Me.m_SelectablePoints.Add(selectablePoint)
                    .Graphics.FillRectangle(System.Drawing.Brushes.Blue, selectablePoint)

                    selectablePoint = New Rectangle(r2.Right - 2 - 1, r2.Top + (r2.Height \ 2) - 1, 3, 3)
                    Me.m_SelectablePoints.Add(selectablePoint)
                    .Graphics.FillRectangle(System.Drawing.Brushes.Blue, selectablePoint)

                    selectablePoint = New Rectangle(r2.Left + (r2.Width \ 2) - 1, r2.Bottom - 2 - 1, 3, 3)
                    Me.m_SelectablePoints.Add(selectablePoint)
                    .Graphics.FillRectangle(System.Drawing.Brushes.Blue, selectablePoint)
                End With
            Else
                ' In design mode, unselected items other than lines get a grey dotted outline;
                ' lines get none.
                Select Case Me.Item.ItemType
                    Case ReportItem.ItemTypes.Line
                    Case Else
                        With Me.ReportPart
                            Dim selectablePen As Pen = New Pen(Color.Gray)
                            selectablePen.DashStyle = Drawing2D.DashStyle.Dot
                            .Graphics.DrawRectangle(selectablePen, r)
                            selectablePen.Dispose()
                        End With
                End Select
            End If
        End If

    End Sub

End Class

''' <summary>
''' Represents one ReportSection in the view: a header strip, shown in design mode only, followed by
''' the item area, with one item part for each entry in the section's item list.
''' </summary>
Friend Class ReportCtrl_SectionPart
    Implements IReportSelectableItem
    Implements IDisposable

    ''' <summary>
    ''' Set by DrawSection to the top of the item area, below the header.
    ''' </summary>
    Public Y As Integer 'Die Y-Position in der Ansicht (int, da im Temp code)
    Private m_ReportPart As ReportCtrl_ReportPart
    Private m_Section As ReportSection
    ''' <summary>
    ''' The header rectangle in design mode, or a zero-height strip at the section top when
    ''' printing; filled by DrawSection.
    ''' </summary>
    Private m_SelectableRect As Rectangle
    ''' <summary>
    ''' Header plus item area from the last DrawSection; empty until the first draw.
    ''' </summary>
    Private m_DrawableRect As Rectangle
    ''' <summary>
    ''' Item area only; item parts offset their positions from it.
    ''' </summary>
    Private m_ClientRect As Rectangle
    ''' <summary>
    ''' Kept in the same order as Section.Items, since deletions are resolved by list index.
    ''' </summary>
    Private m_ItemParts As New List(Of ReportCtrl_ItemPart)

#Region " Public properties "
    Public ReadOnly Property ReportPart() As ReportCtrl_ReportPart
        Get
            Return Me.m_ReportPart
        End Get
    End Property

    Public ReadOnly Property Item() As Object Implements IReportSelectableItem.Item
        Get
            Return Me.Section
        End Get
    End Property

    Public ReadOnly Property Section() As ReportSection
        Get
            Return Me.m_Section
        End Get
    End Property

    Public ReadOnly Property SelectableRect() As Rectangle Implements IReportSelectableItem.SelectableRect
        Get
            Return Me.m_SelectableRect
        End Get
    End Property

    Public ReadOnly Property DrawableRect() As Rectangle Implements IReportSelectableItem.DrawableRect
        Get
            Return Me.m_DrawableRect
        End Get
    End Property

    Public ReadOnly Property ClientRect() As Rectangle
        Get
            Return Me.m_ClientRect
        End Get
    End Property
    Public ReadOnly Property ItemParts() As List(Of ReportCtrl_ItemPart)
        Get
            Return Me.m_ItemParts
        End Get
    End Property

    ''' <summary>
    ''' Matches by reference; returns Nothing when no part wraps the item.
    ''' </summary>
    Public Function ItemParts_Find(ByVal itm As ReportItem) As ReportCtrl_ItemPart
        For Each i As ReportCtrl_ItemPart In Me.ItemParts
            If i.Item Is itm Then
                Return i
            End If
        Next
        Return Nothing
    End Function

#End Region

    ''' <summary>
    ''' An added item is created from its new index, and a deleted item's part is taken from the
    ''' same index in ItemParts, so both lists must stay in step. Reset raises an error, and other
    ''' change types are ignored.
    ''' </summary>
    Private Sub Items_OnChanges(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        Select Case e.ListChangedType
            Case System.ComponentModel.ListChangedType.ItemAdded
                ' The new part is appended to ItemParts, which keeps the lists in step when items
                ' are added at the end.
                Me.Items_CreateItemPart(Me.Section.Items(e.NewIndex))
            Case System.ComponentModel.ListChangedType.ItemDeleted
                Me.Items_DeleteItemPart(Me.ItemParts(e.NewIndex))
            Case System.ComponentModel.ListChangedType.Reset
                Throw New ApplicationException("Reset is not supported!")
        End Select
    End Sub

    Private Sub Items_CreateItemPart(ByVal itm As ReportItem)
        Dim p As New ReportCtrl_ItemPart(Me, itm)
        Me.ItemParts.Add(p)
        If Not Me.ReportPart.ReportCtrl Is Nothing Then
            Me.ReportPart.ReportCtrl.Invalidate(p.ClientRect)
        End If
    End Sub

    Private Sub Items_DeleteItemPart(ByVal part As ReportCtrl_ItemPart)
        ' Invalidate comes first: Dispose drops the part's section and item, and computing its
        ' rectangle needs both.
        If Not Me.ReportPart.ReportCtrl Is Nothing Then
            Me.ReportPart.ReportCtrl.Invalidate(part.ClientRect)
        End If
        Me.ItemParts.Remove(part)
        part.Dispose()
    End Sub

    ''' <summary>
    ''' ReportPart must be set when the section already has items, since creating each part reads
    ''' ReportPart.ReportCtrl. Handlers are attached before the existing items get their parts.
    ''' </summary>
    Public Sub New(ByVal ReportPart As ReportCtrl_ReportPart, ByVal section As ReportSection)
        Me.m_ReportPart = ReportPart
        Me.m_Section = section
        AddHandler section.Items.ListChanged, AddressOf Me.Items_OnChanges
        AddHandler Me.Section.PropertyChangedEvent, AddressOf Section_PropertyChangedEvent
        For Each itm As ReportItem In section.Items
            Me.Items_CreateItemPart(itm)
        Next
    End Sub

#Region " IDisposable Members "

    Private disposedValue As Boolean = False        ' Dient zur Feststellung redundanter Aufrufe

    ' IDisposable
    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not Me.disposedValue Then
            If disposing Then
                RemoveHandler Me.Section.Items.ListChanged, AddressOf Me.Items_OnChanges
                RemoveHandler Me.Section.PropertyChangedEvent, AddressOf Section_PropertyChangedEvent
                ' Each pass removes index 0, so the loop ends when the list is empty; the parts
                ' are disposed and their areas repainted along the way.
                Do While Me.ItemParts.Count > 0
                    Me.Items_DeleteItemPart(Me.ItemParts(0))
                Loop
            End If
            Me.m_Section = Nothing
            Me.m_ReportPart = Nothing
        End If
        Me.disposedValue = True
    End Sub

    ' Dieser Code wird von Visual Basic hinzugefügt, um das Dispose-Pattern richtig zu implementieren.
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ändern Sie diesen Code nicht. Fügen Sie Bereinigungscode
        ' in Dispose(ByVal disposing As Boolean) oben ein.
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#End Region

#Region " Handle events "

    ''' <summary>
    ''' A new Height shifts every later section and a new Name changes the header text, so the whole
    ''' control is repainted and the report part's cache is cleared. Other property names are
    ''' ignored.
    ''' </summary>
    Public Sub Section_PropertyChangedEvent(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs)
        Select Case e.PropertyName
            Case "Height", "Name"
                If Not Me.ReportPart.ReportCtrl Is Nothing Then
                    Me.ReportPart.ReportCtrl.Invalidate()
                    Me.ReportPart.ClearCache()
                End If
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Measures the header text with the same font DrawSection uses; the origin point does not
    ''' affect the height.
    ''' </summary>
    Public Function HeaderHeight() As Double
        Using f As Font = New Font("Arial", CSng(Me.ReportPart.Scale * 15), FontStyle.Regular)
            Dim r As New Rectangle
            r.X = Me.ReportPart.MarginRect.Left
            r.Y = Me.Y

            Return Me.ReportPart.Graphics.MeasureString(Me.m_Section.ToString(), f, r.Location, StringFormat.GenericDefault).Height
        End Using

    End Function
    ''' <summary>
    ''' y is the running vertical position: it comes in as the section top and goes out below the
    ''' section, so consecutive calls stack the sections. Example: in design mode with y=100, a
    ''' 20-pixel header and a section height converting to 200, SelectableRect is (L,100,W,20), Y
    ''' becomes 120, y leaves as 320, DrawableRect spans 100 to 320 and ClientRect spans 120 to 320.
    ''' </summary>
    Public Sub DrawSection(ByRef y As Integer, ByVal clipRect As Rectangle, ByVal DesignMode As Boolean)
        Dim bDraw As Boolean = False

        'Header zeichnen, wenn clientRect leer oder Itemparts im cliprect
        If Me.DrawableRect.IsEmpty _
            OrElse clipRect.IsEmpty _
            OrElse Me.DrawableRect.IntersectsWith(clipRect) Then
            bDraw = True
        End If

        With Me.ReportPart
            'Header:
            If DesignMode Then
                ' The header font scales with the report scale and is disposed once the header is
                ' drawn.
                Dim f As Font = New Font("Arial", CSng(.Scale * 15), FontStyle.Regular)
                Dim r As New Rectangle
                Dim bsh As Brush

                r.X = .MarginRect.Left
                r.Width = .MarginRect.Width
                r.Y = y
                r.Height = CInt(.Graphics.MeasureString( _
                      Me.m_Section.ToString(), _
                      f, _
                      r.Location, _
                      StringFormat.GenericDefault _
                      ).Height)

                Me.m_SelectableRect = r

                If bDraw Then
                    Dim clr1 As Color
                    ' The header colour is blue for the control's current selection, red for
                    ' ZeroDet sections and grey otherwise, fading to black along the diagonal.
                    If Not Me.ReportPart.ReportCtrl Is Nothing AndAlso _
                            Me.ReportPart.ReportCtrl.OurCurrItem Is Me Then
                        clr1 = Color.Blue
                    ElseIf Me.m_Section.SectionType = ReportSection.SectionTypes.ZeroDet Then
                        clr1 = Color.Red
                    Else
                        clr1 = Color.Gray
                    End If
                    bsh = New Drawing2D.LinearGradientBrush( _
                        r.Location, _
                        New Point(r.Right, r.Bottom), _
                        clr1, _
                        Color.Black)
                    .Graphics.FillRectangle(bsh, r)
                    .Graphics.DrawString(Me.m_Section.ToString(), f, Brushes.White, r.Location)
                    bsh.Dispose()
                End If
                f.Dispose()

                y += r.Height
            Else
                'ClientRect löschen (Changes!)
                Me.ClearCache()
                ' There is no header when printing, so the selectable strip has zero height and
                ' the item area starts at y. The item caches are cleared above because the section
                ' may be drawn at a different y on each call.
                Me.m_SelectableRect = New Rectangle(.MarginRect.Left, y, .MarginRect.Width, 0)
            End If

            Me.Y = y    'int, temp code zum zeichnen
            ' The section height in centimetres is converted to pixels and added, which leaves y
            ' at the section bottom.
            y += .ConvertCmToDisplay(Me.m_Section.Height)
            Me.m_DrawableRect = New Rectangle(Me.SelectableRect.X, Me.SelectableRect.Y, Me.SelectableRect.Width, y - Me.SelectableRect.Y)
            Me.m_ClientRect = New Rectangle(Me.SelectableRect.X, Me.SelectableRect.Bottom, Me.SelectableRect.Width, y - Me.SelectableRect.Bottom)

            Try
                'connect bindings (Also realize datafield bindings)
                If Not DesignMode AndAlso Not Me.ReportPart.PrintCurrItem Is Nothing Then
                    ' For each binding the current property value is saved by reflection and
                    ' replaced with the print item's value, so the items draw with data.
                    ' DisableEvents serves as the marker the Finally block checks.
                    For Each b As ReportBinding In Me.ReportPart.Report.Bindings
                        b.ReportItem.DisableEvents = True
                        b.PrevValue = GetType(ReportItem).GetProperty(b.ReportItemPropertyName).GetValue(b.ReportItem, Nothing)
                        Dim iv As ItemValue = Me.ReportPart.PrintCurrItem.GetValue(b.ItemProperty)
                        ' With no value for the binding, the item keeps its own setting, but
                        ' PrevValue is still recorded.
                        If Not iv Is Nothing Then
                            GetType(ReportItem).GetProperty(b.ReportItemPropertyName).SetValue(b.ReportItem, iv.Value, Nothing)
                        End If
                    Next
                End If


                ' Items are drawn only when the item area is unknown, when no clip is given, or
                ' when the area meets the clip.
                If Me.ClientRect.IsEmpty OrElse _
                         clipRect.IsEmpty OrElse _
                         Me.ClientRect.IntersectsWith(clipRect) Then
                    For Each p As ReportCtrl_ItemPart In Me.ItemParts
                        p.DrawItem(clipRect, DesignMode)
                    Next
                End If
            Finally
                ' Runs even if drawing throws, so the printed values do not stay on the report
                ' items after this section.
                If Not DesignMode AndAlso Not Me.ReportPart.PrintCurrItem Is Nothing Then
                    For Each b As ReportBinding In Me.ReportPart.Report.Bindings
                        ' Only bindings whose DisableEvents is still set get PrevValue back.
                        ' If the loop above stopped early, the bindings it never reached keep
                        ' their value, unless they share a report item with one it reached.
                        If b.ReportItem.DisableEvents Then
                            GetType(ReportItem).GetProperty(b.ReportItemPropertyName).SetValue(b.ReportItem, b.PrevValue, Nothing)
                        End If
                    Next
                    ' The flags are cleared only once every binding is restored, because several
                    ' bindings can share one report item.
                    For Each b As ReportBinding In Me.ReportPart.Report.Bindings
                        b.ReportItem.DisableEvents = False
                    Next
                End If
            End Try
        End With

    End Sub

    ''' <summary>
    ''' Drops each item part's cached rectangle, so the next read recomputes it from the section's
    ''' current ClientRect.
    ''' </summary>
    Public Sub ClearCache()
        For Each i As ReportCtrl_ItemPart In Me.ItemParts
            i.ClientRect_Clear()
        Next
    End Sub

End Class
