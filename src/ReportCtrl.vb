' Provides a scrollable, zoomable design surface for a Report. It builds a ReportCtrl_ReportPart
' over the report, paints the paper, margins and sections scaled to fit the display area, and
' turns drag-and-drop and mouse gestures into selecting, moving, resizing, creating and deleting
' ReportItem objects in the sections' item collections. Item positions are computed in centimetres
' from display pixels and snapped by MoveToGrid. Mouse state is shared across events: MouseDown
' records the mode and the starting geometry, MouseMove applies deltas, and MouseUp ends the
' gesture. Drawing and delete tools are entered only through OurStartMouseMode, which also shows
' or removes a floating ReportCtrl_Kursor bitmap that follows the pointer. Hit-testing subtracts
' the DisplayRectangle offset from mouse points, which undoes the translation that OnPaint and
' Invalidate(Rectangle) add.
Imports VelvatorCollectorEngine

Public Class ReportCtrl

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

#Region "OurReport"
    ''' <summary>
    ''' Pixel threshold for the drawing tools. The pointer must move further than this on both axes
    ''' before the pending item is added. For example, from a start of (100,100), a move to
    ''' (110,103) adds nothing because Y changed by only 3.
    ''' </summary>
    Private MOUSE_CREATE_ITEM_MIN_DELTA As Integer = 5

    ''' <summary>
    ''' Display model of m_Report. It is Nothing whenever m_Report is Nothing, and most methods test
    ''' it before hit-testing or drawing.
    ''' </summary>
    Private m_ReportPart As ReportCtrl_ReportPart
    Private m_Report As Report
    ''' <summary>
    ''' Multiplier applied to the client size to get the scroll extent. It starts at 0 until OurZoom
    ''' is set, so until then a resize gives a zero AutoScrollMinSize.
    ''' </summary>
    Private m_Zoom As Double
    ''' <summary>
    ''' Current selection. It is changed through OurCurrItem so that repainting and events follow
    ''' every change.
    ''' </summary>
    Private m_CurrItem As IReportSelectableItem

    <System.ComponentModel.Browsable(False)> _
    Public Property OurReport() As Report
        Get
            Return m_Report
        End Get
        Set(ByVal Value As Report)
            ' The selection is cleared and the old report part is disposed before a new one is
            ' built. With Nothing, no part exists and painting and hit-testing skip the report.
            If Not m_Report Is Value Then
                ' Clearing the selection first invalidates the old selection rectangle while its
                ' part still exists, before that part is disposed below.
                OurCurrItem = Nothing
                If Not m_ReportPart Is Nothing Then
                    m_ReportPart.Dispose()
                    m_ReportPart = Nothing
                End If
                m_Report = Value
                If Not Value Is Nothing Then
                    m_ReportPart = New ReportCtrl_ReportPart(Value, Me)
                End If
                Me.DoubleBuffered = True
                Me.Invalidate()
                ' Tells the host to update tool buttons, because a report may now be present or
                ' absent.
                OurRefreshToolbar_Raise()
            End If
        End Set
    End Property

    Public Property OurZoom() As Double
        Get
            Return m_Zoom
        End Get
        Set(ByVal Value As Double)
            ' Values below 1 are ignored, so the scrollable area is never smaller than the client
            ' area. For example, zoom 2 on a 400x300 client gives an 800x600 scroll extent.
            If Not Value < 1 Then
                If m_Zoom <> Value Then
                    m_Zoom = Value
                    Zoom_SetAutoscroll()
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Recomputes the scroll extent as ClientSize times m_Zoom; for example, 400x300 at 1.5 gives
    ''' 600x450. The report part's cache is cleared because its layout depends on the display size,
    ''' and then the whole control is repainted. It runs on every resize and on every zoom change.
    ''' </summary>
    Private Sub Zoom_SetAutoscroll()
        Dim ss As Size = Me.ClientSize
        ss.Width = ss.Width * m_Zoom
        ss.Height = ss.Height * m_Zoom
        If Not m_ReportPart Is Nothing Then
            m_ReportPart.ClearCache()
        End If

        Me.AutoScrollMinSize = ss
        Invalidate()
    End Sub

    'ItemPart, SectionPart or the ReportPart itself
    Public Property OurCurrItem() As IReportSelectableItem
        Get
            Return m_CurrItem
        End Get
        Set(ByVal Value As IReportSelectableItem)
            ' The old and new selection rectangles are both invalidated so that the old frame is
            ' erased and the new one drawn. The events are raised only on a real change.
            If Not m_CurrItem Is Value Then
                If Not m_CurrItem Is Nothing Then
                    Invalidate(m_CurrItem.SelectableRect)
                End If

                m_CurrItem = Value

                If Not m_CurrItem Is Nothing Then
                    Invalidate(m_CurrItem.SelectableRect)
                End If
                RaiseEvent OurOnCurrItemChanged(Me, System.EventArgs.Empty)
                OurRefreshToolbar_Raise()
            End If
        End Set
    End Property

    Public Event OurOnCurrItemChanged(ByVal caller As Object, ByVal arg As EventArgs)
    ''' <summary>
    ''' Lets other code in the assembly report a change to the selected item itself without changing
    ''' which item is selected.
    ''' </summary>
    Friend Sub OurOnCurrItemChanged_Raise()
        RaiseEvent OurOnCurrItemChanged(Me, System.EventArgs.Empty)
    End Sub

#End Region

#Region "Add Item"

    Public Event OurRefreshToolbar(ByVal caller As Object, ByVal arg As EventArgs)
    ''' <summary>
    ''' Raised after the report, the selection or the mouse mode changes, so that a host toolbar can
    ''' re-read the state.
    ''' </summary>
    Friend Sub OurRefreshToolbar_Raise()
        RaiseEvent OurRefreshToolbar(Me, System.EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' Accepts two drop formats: an ItemProperty, which becomes a Property item, and a
    ''' SpecialItemTypes value, which becomes a Special item. Each accepted drop adds a pair of
    ''' items: a text label with the name and a colon, placed 4 cm to the left before snapping, and
    ''' the data item at the drop point. The label is linked as the item's ChildItem. A drop outside
    ''' every section, or one with a null property, adds nothing.
    ''' </summary>
    Private Sub ReportCtrl_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        If e.Data Is Nothing Then
            Exit Sub
        End If
        Dim ok As Boolean
        Dim typ As ReportItem.ItemTypes
        Dim specialType As ReportItem.SpecialItemTypes
        ok = False
        specialType = ReportItem.SpecialItemTypes.None
        Dim name As String = ""
        Dim prop As ItemProperty = Nothing
        Dim sp As ReportCtrl_SectionPart
        Dim p As Point = PointToClient(New Point(e.X, e.Y))
        ' Converts screen coordinates to client and then to content coordinates.
        ' DisplayRectangle.X and Y are negative when the control is scrolled, so subtracting them
        ' adds the scroll offset.
        p.Offset(-Me.DisplayRectangle.X, -Me.DisplayRectangle.Y)
        sp = FindSection(p)

        If e.Data.GetDataPresent("VelvatorCollectorEngine.ItemProperty", False) Then
            typ = VelvatorCollectorEngine.ReportItem.ItemTypes.Property
            prop = DirectCast(e.Data.GetData("VelvatorCollectorEngine.ItemProperty"), VelvatorCollectorEngine.ItemProperty)
            If Not sp Is Nothing AndAlso Not prop Is Nothing Then
                ok = True
                name = prop.ToString
            End If

        ElseIf e.Data.GetDataPresent("VelvatorCollectorEngine.SpecialProperty", False) Then
            typ = VelvatorCollectorEngine.ReportItem.ItemTypes.Special
            specialType = CType(e.Data.GetData("VelvatorCollectorEngine.SpecialProperty"), VelvatorCollectorEngine.ReportItem.SpecialItemTypes)

            p = PointToClient(New Point(e.X, e.Y))
            p.Offset(-Me.DisplayRectangle.X, -Me.DisplayRectangle.Y)
            sp = FindSection(p)
            If Not sp Is Nothing Then
                ok = True
                name = specialType.ToString
            End If
        End If

        If ok Then
            Dim label As New VelvatorCollectorEngine.ReportItem(VelvatorCollectorEngine.ReportItem.ItemTypes.Text)
            label.Name = name & My.Resources.ReportCtrl_LabelSufix
            label.Text = name & ":"
            ' The pixel offset inside the section is converted to cm and rounded to 3 decimals
            ' before the 4 cm shift and the snap. For example, 6.2 cm gives 2.2, and on a 0.5 grid
            ' 2.2/0.5 = 4.4 rounds to 4, giving 2.0.
            label.X = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.X - sp.ClientRect.X), 3) - 4, True)
            label.Y = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.Y - sp.ClientRect.Y), 3), False)
            ' The new label takes the remembered border, fill and text style, as every newly
            ' created item does.
            GetShapeColors(label)
            sp.Section.Items.Add(label)

            Dim item As New VelvatorCollectorEngine.ReportItem(typ)
            item.SpecialItemType = specialType
            item.ItemProperty = prop
            item.Name = name
            item.X = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.X - sp.ClientRect.X), 3), True)
            item.Y = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.Y - sp.ClientRect.Y), 3), False)
            GetShapeColors(item)
            sp.Section.Items.Add(item)

            ' The ChildItem link makes MouseMove drag the label along with the item and makes
            ' Oper_Delete remove both.
            item.ChildItem = label

            ' The item's part is looked up after the item is added to the section; when one is
            ' found, the new item becomes the selection.
            Dim ip As ReportCtrl_ItemPart = sp.ItemParts_Find(item)
            If Not ip Is Nothing Then
                OurCurrItem = ip
            End If
            ' Ends any active tool and removes the floating bitmap after a drop.
            OurStartMouseMode(ReportCtrl.MouseModes.None, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Shows a Copy effect only while the pointer is over a section's client rectangle and None
    ''' elsewhere. The data format is not checked here; DragDrop checks it.
    ''' </summary>
    Private Sub ReportCtrl_DragOver(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragOver
        Dim p As Point = PointToClient(New Point(e.X, e.Y))
        p.Offset(-Me.DisplayRectangle.X, -Me.DisplayRectangle.Y)
        If FindSection(p) Is Nothing Then
            e.Effect = DragDropEffects.None
        Else
            e.Effect = DragDropEffects.Copy
        End If
    End Sub

    ''' <summary>
    ''' Returns the first section part whose ClientRect contains the point, which must already be in
    ''' content coordinates. It returns Nothing when there is no report or no section matches.
    ''' </summary>
    Private Function FindSection(ByVal p As Point) As ReportCtrl_SectionPart
        If m_ReportPart Is Nothing Then
            Return Nothing
        End If

        For Each sp As ReportCtrl_SectionPart In m_ReportPart.SectionParts
            If sp.ClientRect.Contains(p) Then
                Return sp
            End If
        Next

        Return Nothing
    End Function

#End Region

#Region "MouseMode"

    ''' <summary>
    ''' MouseDown sets None and the Item_ modes. The Oper_ tool modes are entered through
    ''' OurStartMouseMode, which rejects every other value.
    ''' </summary>
    Public Enum MouseModes
        None
        Item_Move
        Item_SizeWidth
        Item_SizeHeight

        Oper_Delete
        Oper_Line
        Oper_Rectangle
        Oper_Text
        Oper_Picture

        Oper__WaitForMove
        Oper__ChangeSize
    End Enum

    ''' <summary>
    ''' Bitmap last passed to OurStartMouseMode. It is stored even when the mode is None.
    ''' </summary>
    Private m_MouseBitmap As Bitmap
    Private m_MouseMode As MouseModes

    ''' <summary>
    ''' Drag snapshot taken on MouseDown: the grabbed item part and the handle index (0 move, 1
    ''' width, anything else height). Each MouseMove applies the pointer's distance from the start
    ''' position to these original values, so snapping does not accumulate from one move event to
    ''' the next.
    ''' </summary>
    Private m_MouseMove_ItemPart As ReportCtrl_ItemPart = Nothing
    Private m_MouseMove_PointNo As Integer = 0
    Private m_MouseMove_Position As Point
    Private m_MouseMove_OrgX As Double
    Private m_MouseMove_OrgY As Double
    Private m_MouseMove_OrgChildX As Double
    Private m_MouseMove_OrgChildY As Double
    Private m_MouseMove_OrgWidth As Double
    Private m_MouseMove_OrgHeight As Double

    ''' <summary>
    ''' Pending drawing-tool item. It is built on MouseDown but added to m_MouseCreate_Section only
    ''' after the pointer passes the move threshold; m_MouseCreate_WaitForMove stays True until
    ''' then.
    ''' </summary>
    Private m_MouseCreate_Item As VelvatorCollectorEngine.ReportItem
    Private m_MouseCreate_Section As ReportCtrl_SectionPart
    Private m_MouseCreate_StartX As Integer
    Private m_MouseCreate_StartY As Integer
    Private m_MouseCreate_WaitForMove As Boolean

    Public ReadOnly Property OurMouseMode() As MouseModes
        Get
            Return m_MouseMode
        End Get
    End Property

    ''' <summary>
    ''' Handles the left button only. Selection always runs first, so the handle test that follows
    ''' sees the item just clicked. In each section, the order is: the section's SelectableRect,
    ''' then its items, then its DrawableRect. A click that hits none of them selects the report
    ''' part.
    ''' </summary>
    Private Sub ReportCtrl_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        Dim p As Point = e.Location
        p.Offset(-Me.DisplayRectangle.X, -Me.DisplayRectangle.Y)

        If e.Button = Windows.Forms.MouseButtons.Left Then
            If Not m_ReportPart Is Nothing Then
                Dim ok As Boolean = False
                For Each sp As ReportCtrl_SectionPart In m_ReportPart.SectionParts
                    If sp.SelectableRect.Contains(p) Then
                        OurCurrItem = sp
                        ok = True
                        Exit For
                    End If

                    ' Items are tested from last to first, so an item later in the list wins where
                    ' items overlap.
                    For i As Integer = sp.ItemParts.Count - 1 To 0 Step -1
                        Dim ip As ReportCtrl_ItemPart = sp.ItemParts(i)
                        If ip.SelectableRect.Contains(p) Then
                            OurCurrItem = ip
                            ok = True
                            Exit For
                        End If
                    Next
                    If ok Then
                        Exit For
                    End If

                    If sp.DrawableRect.Contains(p) Then
                        OurCurrItem = sp
                        ok = True
                        Exit For
                    End If
                Next
                If Not ok Then
                    OurCurrItem = m_ReportPart
                End If
            End If

            ' Item_Move is not in this test, so a press that arrives while a move is still marked
            ' active leaves that mode in place. In the listed modes, the mode is reset and a press
            ' on a handle of the selected item starts a move or a resize.
            If Me.m_MouseMode = MouseModes.None OrElse m_MouseMode = MouseModes.Item_SizeHeight OrElse m_MouseMode = MouseModes.Item_SizeWidth Then
                m_MouseMode = MouseModes.None
                If FindSelectablePoint(p, m_MouseMove_ItemPart, m_MouseMove_PointNo) Then
                    If m_MouseMove_PointNo = 0 Then
                        m_MouseMode = MouseModes.Item_Move
                    ElseIf m_MouseMove_PointNo = 1 Then
                        m_MouseMode = MouseModes.Item_SizeWidth
                    Else
                        m_MouseMode = MouseModes.Item_SizeHeight
                    End If
                    ' The original position, size and child position are saved so that MouseMove
                    ' can compute each step from the start of the drag.
                    m_MouseMove_Position = p
                    m_MouseMove_OrgHeight = m_MouseMove_ItemPart.Item.Heigth
                    m_MouseMove_OrgWidth = m_MouseMove_ItemPart.Item.Width
                    m_MouseMove_OrgX = m_MouseMove_ItemPart.Item.X
                    m_MouseMove_OrgY = m_MouseMove_ItemPart.Item.Y
                    If Not m_MouseMove_ItemPart.Item.ChildItem Is Nothing Then
                        m_MouseMove_OrgChildX = m_MouseMove_ItemPart.Item.ChildItem.X
                        m_MouseMove_OrgChildY = m_MouseMove_ItemPart.Item.ChildItem.Y
                    End If
                End If

            ElseIf m_MouseMode = MouseModes.Oper_Line OrElse m_MouseMode = MouseModes.Oper_Picture OrElse m_MouseMode = MouseModes.Oper_Rectangle OrElse m_MouseMode = MouseModes.Oper_Text Then
                Dim sp As ReportCtrl_SectionPart = Nothing
                Dim ok As Boolean = False
                For Each sp In m_ReportPart.SectionParts
                    If sp.DrawableRect.Contains(p) Then
                        ok = True
                        Exit For
                    End If
                Next
                If ok Then
                    Dim i As VelvatorCollectorEngine.ReportItem = Nothing
                    Select Case m_MouseMode
                        Case ReportCtrl.MouseModes.Oper_Line
                            i = New VelvatorCollectorEngine.ReportItem(VelvatorCollectorEngine.ReportItem.ItemTypes.Shape)
                            i.Name = "Line"
                        Case ReportCtrl.MouseModes.Oper_Picture
                            i = New VelvatorCollectorEngine.ReportItem(VelvatorCollectorEngine.ReportItem.ItemTypes.Picture)
                            i.Name = "Picture"
                        Case ReportCtrl.MouseModes.Oper_Rectangle
                            i = New VelvatorCollectorEngine.ReportItem(VelvatorCollectorEngine.ReportItem.ItemTypes.Rectangle)
                            i.Name = "Rectangle"
                        Case ReportCtrl.MouseModes.Oper_Text
                            i = New VelvatorCollectorEngine.ReportItem(VelvatorCollectorEngine.ReportItem.ItemTypes.Text)
                            i.Name = "Text"
                            i.Text = i.Name
                    End Select

                    ' The item's origin is relative to the section's ClientRect and is converted
                    ' from display pixels to centimetres.
                    i.X = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.X - sp.ClientRect.X), 3), True)
                    i.Y = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.Y - sp.ClientRect.Y), 3), False)
                    GetShapeColors(i)

                    m_MouseCreate_Item = i
                    m_MouseCreate_WaitForMove = True
                    m_MouseCreate_StartX = p.X
                    m_MouseCreate_StartY = p.Y
                    m_MouseCreate_Section = sp
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The floating bitmap is moved first, so it keeps following the pointer in every mode.
    ''' </summary>
    Private Sub ReportCtrl_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseMove
        If Not m_Kursor Is Nothing Then
            Kursor_Move()
        End If

        Dim p As Point = e.Location
        p.Offset(-Me.DisplayRectangle.X, -Me.DisplayRectangle.Y)
        If m_MouseMode = MouseModes.Item_Move Then
            Dim deltaX As Double = m_ReportPart.ConvertDisplayToCm(p.X - m_MouseMove_Position.X)
            Dim deltaY As Double = m_ReportPart.ConvertDisplayToCm(p.Y - m_MouseMove_Position.Y)

            ' Each move snaps the original position plus the total delta. For example, an original
            ' X of 2.0 with a delta of 0.7 cm on a 0.5 grid gives 2.7/0.5 = 5.4, which rounds to
            ' 5, so X becomes 2.5. The child label receives the same delta, so the pair keeps its
            ' layout within the grid.
            m_MouseMove_ItemPart.Item.X = MoveToGrid(m_MouseMove_OrgX + deltaX, True)
            m_MouseMove_ItemPart.Item.Y = MoveToGrid(m_MouseMove_OrgY + deltaY, False)
            If Not m_MouseMove_ItemPart.Item.ChildItem Is Nothing Then
                m_MouseMove_ItemPart.Item.ChildItem.X = MoveToGrid(m_MouseMove_OrgChildX + deltaX, True)
                m_MouseMove_ItemPart.Item.ChildItem.Y = MoveToGrid(m_MouseMove_OrgChildY + deltaY, False)
            End If

        ElseIf m_MouseMode = MouseModes.Item_SizeWidth Then
            Dim deltaX As Double = m_ReportPart.ConvertDisplayToCm(p.X - m_MouseMove_Position.X)
            ' With a non-negative width, the right edge follows the pointer, and a result below
            ' zero is ignored, so the width stops at 0. With a negative width, X moves while the
            ' other end stays fixed. For example, X 5 and width -2 end at 3; a shift of +1 gives X
            ' 6 and width -3, still ending at 3. That change is applied only while the width stays
            ' negative.
            If m_MouseMove_OrgWidth >= 0 Then
                deltaX = MoveToGrid(m_MouseMove_OrgWidth + deltaX, True)
                If deltaX >= 0 Then
                    m_MouseMove_ItemPart.Item.Width = deltaX
                End If
            Else
                deltaX = MoveToGrid(m_MouseMove_OrgX + deltaX, True)
                Dim d2 As Double = deltaX - m_MouseMove_OrgX
                Dim sz As Double = m_MouseMove_OrgWidth - d2
                If sz < 0 Then
                    m_MouseMove_ItemPart.Item.X = deltaX
                    m_MouseMove_ItemPart.Item.Width = sz
                End If
            End If

        ElseIf m_MouseMode = MouseModes.Item_SizeHeight Then
            Dim deltaY As Double = m_ReportPart.ConvertDisplayToCm(p.Y - m_MouseMove_Position.Y)
            ' Same rules as the width resize, applied to Y and Heigth.
            If m_MouseMove_OrgHeight >= 0 Then
                deltaY = MoveToGrid(m_MouseMove_OrgHeight + deltaY, False)
                If deltaY >= 0 Then
                    m_MouseMove_ItemPart.Item.Heigth = deltaY
                End If
            Else
                deltaY = MoveToGrid(m_MouseMove_OrgY + deltaY, False)
                Dim d2 As Double = deltaY - m_MouseMove_OrgY
                Dim sz As Double = m_MouseMove_OrgHeight - d2
                If sz < 0 Then
                    m_MouseMove_ItemPart.Item.Y = deltaY
                    m_MouseMove_ItemPart.Item.Heigth = sz
                End If
            End If

        ElseIf m_MouseMode = MouseModes.Oper_Delete Then
            ' In delete mode the floating bitmap serves as the pointer image.
            Me.Cursor = Cursors.Default

        ElseIf m_MouseMode = MouseModes.Oper_Line OrElse m_MouseMode = MouseModes.Oper_Picture OrElse m_MouseMode = MouseModes.Oper_Rectangle OrElse m_MouseMode = MouseModes.Oper_Text Then
            If Not m_MouseCreate_Item Is Nothing Then
                ' Both axes must pass the threshold. On the first move that passes it, the item is
                ' added and selected, and the sizing below runs in the same event.
                If m_MouseCreate_WaitForMove _
                AndAlso Math.Abs(p.X - m_MouseCreate_StartX) > MOUSE_CREATE_ITEM_MIN_DELTA _
                AndAlso Math.Abs(p.Y - m_MouseCreate_StartY) > MOUSE_CREATE_ITEM_MIN_DELTA Then

                    m_MouseCreate_WaitForMove = False
                    m_MouseCreate_Section.Section.Items.Add(m_MouseCreate_Item)
                    OurCurrItem = m_MouseCreate_Section.ItemParts_Find(m_MouseCreate_Item)
                End If

                If Not m_MouseCreate_WaitForMove Then
                    'not else
                    Dim nx As Double = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.X - m_MouseCreate_Section.ClientRect.X), 3), True)
                    Dim ny As Double = MoveToGrid(Math.Round(m_ReportPart.ConvertDisplayToCm(p.Y - m_MouseCreate_Section.ClientRect.Y), 3), False)

                    ' A Shape item may get a negative width or height, so it can be drawn in any
                    ' direction, but it needs a change on both axes. Other item types grow only
                    ' right and down from their origin.
                    If m_MouseCreate_Item.ItemType = VelvatorCollectorEngine.ReportItem.ItemTypes.Shape Then
                        If nx <> m_MouseCreate_Item.X AndAlso ny <> m_MouseCreate_Item.Y Then
                            m_MouseCreate_Item.Width = nx - m_MouseCreate_Item.X
                            m_MouseCreate_Item.Heigth = ny - m_MouseCreate_Item.Y
                        End If
                    Else
                        If nx > m_MouseCreate_Item.X AndAlso ny > m_MouseCreate_Item.Y Then
                            m_MouseCreate_Item.Width = nx - m_MouseCreate_Item.X
                            m_MouseCreate_Item.Heigth = ny - m_MouseCreate_Item.Y
                        End If
                    End If
                End If
            End If
            Me.Cursor = Cursors.Default

        Else
            ' With no gesture active, the pointer shows which operation a press would start on a
            ' handle of the selected item, using the same index mapping as MouseDown.
            Dim mouseMove_ItemPart As ReportCtrl_ItemPart = Nothing
            Dim mouseMove_PointNo As Integer = 0
            If FindSelectablePoint(p, mouseMove_ItemPart, mouseMove_PointNo) Then
                If mouseMove_PointNo = 0 Then
                    Me.Cursor = Cursors.SizeAll
                ElseIf mouseMove_PointNo = 1 Then
                    Me.Cursor = Cursors.SizeWE
                Else
                    Me.Cursor = Cursors.SizeNS
                End If
            Else
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

    ''' <summary>
    ''' Ends a move or resize. Delete mode removes the item selected by the preceding MouseDown,
    ''' together with its child label, and leaves the tool active so that further clicks keep
    ''' deleting.
    ''' </summary>
    Private Sub ReportCtrl_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        If m_MouseMode = MouseModes.Item_Move OrElse m_MouseMode = MouseModes.Item_SizeWidth OrElse m_MouseMode = MouseModes.Item_SizeHeight Then
            m_MouseMode = MouseModes.None

        ElseIf m_MouseMode = MouseModes.Oper_Delete Then
            If TypeOf OurCurrItem Is ReportCtrl_ItemPart Then
                Dim item As VelvatorCollectorEngine.ReportItem = DirectCast(OurCurrItem, ReportCtrl_ItemPart).Item
                ' The selection is cleared before removal so that its rectangle is invalidated
                ' while the item's part still exists.
                OurCurrItem = Nothing
                If Not item.ChildItem Is Nothing Then
                    item.ChildItem.Section.Items.Remove(item.ChildItem)
                End If
                item.Section.Items.Remove(item)
            End If

        ElseIf m_MouseMode = MouseModes.Oper_Line OrElse m_MouseMode = MouseModes.Oper_Picture OrElse m_MouseMode = MouseModes.Oper_Rectangle OrElse m_MouseMode = MouseModes.Oper_Text Then
            ' A drawing tool ends after an item was actually added by dragging. A plain click
            ' without enough movement leaves the tool active, and the pending item is discarded.
            If Not m_MouseCreate_Item Is Nothing Then
                If Not m_MouseCreate_WaitForMove Then
                    OurStartMouseMode(MouseModes.None, Nothing)
                End If
            End If
            m_MouseCreate_WaitForMove = False
            m_MouseCreate_Item = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Rounds to the nearest multiple of GridX or GridY, with midpoints rounded away from zero. For
    ''' example, 1.25 on a 0.5 grid gives 2.5, which rounds to 3, so the result is 1.5. When GridOn
    ''' is false, the value is returned unchanged. m_Report must not be Nothing.
    ''' </summary>
    Private Function MoveToGrid(ByVal value As Double, ByVal isX As Boolean) As Double
        If m_Report.GridOn Then
            Dim grid As Double
            If isX Then
                grid = m_Report.GridX
            Else
                grid = m_Report.GridY
            End If
            value = Math.Round(value / grid, 0, MidpointRounding.AwayFromZero) * grid
        End If

        Return value
    End Function

    ''' <summary>
    ''' Only the handles of the current selection are tested, and only when it is an item part. The
    ''' index of the first SelectablePoints rectangle that contains the point is returned through
    ''' retNo. When the result is False, the ByRef arguments are left unchanged.
    ''' </summary>
    Private Function FindSelectablePoint(ByVal p As Point, ByRef ret_ItemPart As ReportCtrl_ItemPart, ByRef retNo As Integer) As Boolean
        If m_ReportPart Is Nothing Then
            Return False
        End If
        If TypeOf m_CurrItem Is ReportCtrl_ItemPart Then
            Dim currItem As ReportCtrl_ItemPart = m_CurrItem
            For i As Integer = 0 To currItem.SelectablePoints.Count - 1
                If currItem.SelectablePoints(i).Contains(p) Then
                    ret_ItemPart = currItem
                    retNo = i
                    Return True
                End If
            Next
        End If
        Return False
    End Function

    ''' <summary>
    ''' None removes the floating bitmap. Tool modes show CursorBitmap, which must not be Nothing
    ''' because the floating control reads its Size. Any other mode throws ArgumentException, and
    ''' the toolbar is refreshed only after a valid mode.
    ''' </summary>
    Public Sub OurStartMouseMode(ByVal Mode As MouseModes, ByVal CursorBitmap As Bitmap)
        Me.m_MouseBitmap = CursorBitmap
        Select Case Mode
            Case MouseModes.None
                Me.m_MouseMode = Mode
                UsunKursor()

            Case MouseModes.Oper_Delete, MouseModes.Oper_Line, MouseModes.Oper_Rectangle, MouseModes.Oper_Picture, MouseModes.Oper_Text
                Me.m_MouseMode = Mode
                PokazKursor(Me.m_MouseBitmap)

            Case Else
                Throw New ArgumentException("Mode")
        End Select

        Me.OurRefreshToolbar_Raise()
    End Sub

#End Region

#Region "Kursor"
    ''' <summary>
    ''' Floating tool bitmap. At most one exists at a time, and it is Nothing when no tool is
    ''' active.
    ''' </summary>
    Private m_Kursor As ReportCtrl_Kursor

    ''' <summary>
    ''' Any previous bitmap is removed first. The new one is placed before it is shown, and is then
    ''' hidden at once if the pointer is outside the client area.
    ''' </summary>
    Private Sub PokazKursor(ByVal img As System.Drawing.Image)
        UsunKursor()
        m_Kursor = New ReportCtrl_Kursor(img)
        m_Kursor.NaszParent = Me
        Me.Kursor_Move()
        m_Kursor.Show()
        TestujCzyMyszkaWOknie()
    End Sub

    ''' <summary>
    ''' Detaches the bitmap from the control collection, then disposes it and clears the reference.
    ''' </summary>
    Private Sub UsunKursor()
        If Not m_Kursor Is Nothing Then
            m_Kursor.Hide()
            m_Kursor.NaszParent = Nothing
            m_Kursor.Dispose()
            m_Kursor = Nothing
        End If
    End Sub

    ''' <summary>
    ''' This child control paints the tool bitmap next to the pointer. It forwards presses and
    ''' releases to the designer at the same place in the designer's coordinates, so a click
    ''' landing on the image still acts as a click on the designer.
    ''' </summary>
    Private Class ReportCtrl_Kursor
        Inherits System.Windows.Forms.Control

        Friend _Image As Image
        Friend _PrzesuniecieX As Integer
        Friend _PrzesuniecieY As Integer

        Public Sub New(ByVal i As Image)
            UstawImage(i, 0, 0)
        End Sub

        Private _Parent As ReportCtrl
        ''' <summary>
        ''' Setting this also sets the WinForms Parent, so assigning Nothing removes the bitmap from
        ''' the designer's controls.
        ''' </summary>
        Public Property NaszParent() As ReportCtrl
            Get
                Return _Parent
            End Get
            Set(ByVal Value As ReportCtrl)
                _Parent = Value
                Me.Parent = Value
            End Set
        End Property

        ''' <summary>
        ''' The control is sized to the image, so the whole image receives the mouse events and
        ''' nothing else does.
        ''' </summary>
        Public Sub UstawImage(ByVal i As Image, ByVal przesuniecieX As Integer, ByVal przesuniecieY As Integer)
            _Image = i
            _PrzesuniecieX = przesuniecieX
            _PrzesuniecieY = przesuniecieY
            Size = i.Size
            Me.Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            e.Graphics.DrawImage(_Image, 0, 0)
        End Sub

        ''' <summary>
        ''' The designer does not get MouseMove while the pointer is over this child, so the child
        ''' asks the designer to reposition it.
        ''' </summary>
        Protected Overrides Sub OnMouseMove(ByVal e As MouseEventArgs)
            If Not _Parent Is Nothing Then
                _Parent.Kursor_Move()
            End If
        End Sub

        Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
            If Not _Parent Is Nothing Then
                _Parent.OnMouseDown(New MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta))
            End If
        End Sub

        Protected Overrides Sub OnMouseUp(ByVal e As MouseEventArgs)
            If Not _Parent Is Nothing Then
                _Parent.OnMouseUp(New MouseEventArgs(e.Button, e.Clicks, e.X + Left, e.Y + Top, e.Delta))
            End If
        End Sub

        ''' <summary>
        ''' Entering or leaving the child can change whether the pointer is still inside the
        ''' designer, so visibility is re-checked.
        ''' </summary>
        Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
            If Not _Parent Is Nothing Then
                _Parent.TestujCzyMyszkaWOknie()
            End If
        End Sub

        Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
            If Not _Parent Is Nothing Then
                _Parent.TestujCzyMyszkaWOknie()
            End If
        End Sub

    End Class

    ''' <summary>
    ''' The bitmap's top-left corner is placed half its width to the right of the pointer and its
    ''' full height below it, then clamped to the client rectangle. For example, a 32x32 bitmap with
    ''' the pointer at client (100,50) goes to (116,82); with a client width of 120, X is clamped to
    ''' 88. Only the location is changed, and errors are shown in a message box.
    ''' </summary>
    Public Sub Kursor_Move()
        Try
            If m_Kursor Is Nothing Then
                Exit Sub
            End If
            Dim p, pm As New System.Drawing.Point
            p = System.Windows.Forms.Cursor.Position
            p.X += m_Kursor.Size.Width \ 2
            p.Y += m_Kursor.Size.Height

            pm = PointToClient(p)

            Dim panel As Rectangle = Me.ClientRectangle

            If pm.X < panel.Left Then
                pm.X = panel.Left
            End If
            If pm.Y < panel.Top Then
                pm.Y = panel.Top
            End If
            If pm.X + m_Kursor.Width > panel.Right Then
                pm.X = panel.Right - m_Kursor.Width
            End If
            If pm.Y + m_Kursor.Height > panel.Bottom Then
                pm.Y = panel.Bottom - m_Kursor.Height
            End If

            m_Kursor.SetBounds(pm.X, pm.Y, 0, 0, Windows.Forms.BoundsSpecified.Location)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        TestujCzyMyszkaWOknie()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        TestujCzyMyszkaWOknie()
        MyBase.OnMouseEnter(e)
    End Sub

    ''' <summary>
    ''' Uses the actual pointer position instead of the event. Moving onto the child bitmap raises
    ''' MouseLeave on the designer even though the pointer is still inside, and in that case the
    ''' bitmap must stay visible.
    ''' </summary>
    Friend Sub TestujCzyMyszkaWOknie()
        If Not m_Kursor Is Nothing Then
            Dim pm As Point = Me.PointToClient(Cursor.Position)
            If Me.ClientRectangle.Contains(pm) Then
                If Not m_Kursor.Visible Then
                    m_Kursor.Show()
                End If
            Else
                If m_Kursor.Visible Then
                    m_Kursor.Hide()
                End If
            End If
        End If
    End Sub
#End Region

#Region "Draw"
    Private Sub ReportCtrl_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        Zoom_SetAutoscroll()
    End Sub

    ''' <summary>
    ''' In design mode, only a red cross is drawn. Otherwise the paper is fitted to the display, the
    ''' margins are drawn, and the sections are stacked from the top margin downward.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)

        If Me.DesignMode Then
            e.Graphics.DrawLine(Pens.Red, 0, 0, Me.DisplayRectangle.Right, Me.DisplayRectangle.Bottom)
            e.Graphics.DrawLine(Pens.Red, Me.DisplayRectangle.Right, 0, 0, Me.DisplayRectangle.Bottom)
            Exit Sub
        End If

        If Not OurReport Is Nothing Then
            m_ReportPart.Graphics = e.Graphics
            ' Drawing is shifted by the scroll offset so that parts can draw in content
            ' coordinates. The clip rectangle is shifted the opposite way to match.
            Dim mt As Drawing2D.Matrix = e.Graphics.Transform
            mt.Translate(Me.DisplayRectangle.X, Me.DisplayRectangle.Y)
            e.Graphics.Transform = mt

            Dim clip As Rectangle = e.ClipRectangle
            clip.Offset(-Me.DisplayRectangle.X, -Me.DisplayRectangle.Y)

            Dim w As Size
            w.Width = m_ReportPart.PaperSize.Width
            w.Height = m_ReportPart.PaperSize.Height
            Dim k As Integer

            ' In landscape, width and height are swapped before scaling.
            If m_ReportPart.Report.Landscape Then
                k = w.Width
                w.Width = w.Height
                w.Height = k
            End If

            ' Scale is the smaller of the width and height ratios, divided by 1.1. For example, an
            ' 800x600 display and 8500x11000 paper give 0.0941 and 0.0545, so the scale is
            ' 0.0545/1.1 = 0.0496.
            m_ReportPart.Scale = Me.DisplayRectangle.Width / w.Width
            Dim h As Double = Me.DisplayRectangle.Height / w.Height
            If h < m_ReportPart.Scale Then
                m_ReportPart.Scale = h
            End If
            m_ReportPart.Scale = m_ReportPart.Scale / 1.1  '10%

            ' Totals the section heights plus each section header's height. If that total plus the
            ' top and bottom margins exceeds the paper height, the paper is lengthened to fit and
            ' the scale is computed again.
            Dim hh As Double = 0
            For Each s As VelvatorCollectorEngine.ReportSection In m_Report.Sections
                hh += s.Height
                Dim sp As ReportCtrl_SectionPart = m_ReportPart(s)
                If Not sp Is Nothing Then
                    hh += m_ReportPart.ConvertDisplayToCm(sp.HeaderHeight)
                End If
            Next
            Dim margines As Double = m_Report.Margin_Top + m_Report.Margin_Bottom
            If Printing.PrinterUnitConvert.Convert(w.Height, System.Drawing.Printing.PrinterUnit.ThousandthsOfAnInch, System.Drawing.Printing.PrinterUnit.TenthsOfAMillimeter) / 10 < hh + margines Then
                w.Height = Printing.PrinterUnitConvert.Convert((hh + margines) * 10, System.Drawing.Printing.PrinterUnit.TenthsOfAMillimeter, System.Drawing.Printing.PrinterUnit.ThousandthsOfAnInch)
                m_ReportPart.Scale = Me.DisplayRectangle.Width / w.Width
                h = Me.DisplayRectangle.Height / w.Height
                If h < m_ReportPart.Scale Then
                    m_ReportPart.Scale = h
                End If
                m_ReportPart.Scale = m_ReportPart.Scale / 1.1  '10%
            End If

            m_ReportPart.PaperRect.Width = w.Width * m_ReportPart.Scale
            m_ReportPart.PaperRect.Height = w.Height * m_ReportPart.Scale

            ' Centres the paper in the display rectangle.
            m_ReportPart.PaperRect.X = (Me.DisplayRectangle.Width - m_ReportPart.PaperRect.Width) / 2
            m_ReportPart.PaperRect.Y = (Me.DisplayRectangle.Height - m_ReportPart.PaperRect.Height) / 2

            e.Graphics.FillRectangle(Brushes.White, m_ReportPart.PaperRect)

            m_ReportPart.CalcMargines()
            m_ReportPart.DrawMargines()

            ' y is passed ByRef, and each drawn section advances it. Group sections are drawn in
            ' list order and group footers in reverse list order, so the footers nest around
            ' Detail. The dotted line marks where the last section ends.
            Dim y As Integer = m_ReportPart.MarginRect.Top
            Me.DrawSection(VelvatorCollectorEngine.ReportSection.SectionTypes.Header, y, clip)
            Me.DrawSection(VelvatorCollectorEngine.ReportSection.SectionTypes.PageHead, y, clip)
            For i As Integer = 0 To OurReport.Sections.Count - 1
                If OurReport.Sections(i).SectionType = VelvatorCollectorEngine.ReportSection.SectionTypes.Group Then
                    Me.DrawSection(OurReport.Sections(i), y, clip)
                End If
            Next
            Me.DrawSection(VelvatorCollectorEngine.ReportSection.SectionTypes.Detail, y, clip)

            For i As Integer = OurReport.Sections.Count - 1 To 0 Step -1
                If OurReport.Sections(i).SectionType = VelvatorCollectorEngine.ReportSection.SectionTypes.GroupFooter Then
                    Me.DrawSection(OurReport.Sections(i), y, clip)
                End If
            Next
            Me.DrawSection(VelvatorCollectorEngine.ReportSection.SectionTypes.Footer, y, clip)
            Me.DrawSection(VelvatorCollectorEngine.ReportSection.SectionTypes.PageFoot, y, clip)

            Dim p As New Pen(Color.Black)
            p.DashStyle = Drawing2D.DashStyle.Dot
            e.Graphics.DrawLine(p, m_ReportPart.ClientRect.Left, y, m_ReportPart.ClientRect.Right, y)
            p.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Draws the section of the given type if the report has one; if it has none, y is left
    ''' unchanged.
    ''' </summary>
    Private Sub DrawSection(ByVal t As VelvatorCollectorEngine.ReportSection.SectionTypes, ByRef y As Integer, ByVal r As Rectangle)
        Dim s As ReportCtrl_SectionPart = m_ReportPart(t)
        If Not s Is Nothing Then
            s.DrawSection(y, r, True)
        End If
    End Sub

    ''' <summary>
    ''' Same as the type-based overload, but looks the section up by instance, so repeated group
    ''' sections can each be drawn.
    ''' </summary>
    Private Sub DrawSection(ByVal section As VelvatorCollectorEngine.ReportSection, ByRef y As Integer, ByVal r As Rectangle)
        Dim s As ReportCtrl_SectionPart = m_ReportPart(section)
        If Not s Is Nothing Then
            s.DrawSection(y, r, True)
        End If
    End Sub

#End Region

#Region "Header & Footer"
    ''' <summary>
    ''' Toggles a header/footer pair. If neither section exists, both are appended. Otherwise
    ''' whichever exists is removed, after a Yes/No confirmation if either holds items. Returns
    ''' False when there is no report or the user declines.
    ''' </summary>
    Public Function AddRemoveHeaderFooter(ByVal Header As VelvatorCollectorEngine.ReportSection.SectionTypes, ByVal Footer As VelvatorCollectorEngine.ReportSection.SectionTypes) As Boolean
        If OurReport Is Nothing Then
            Return False
        End If

        Dim sh, sf As VelvatorCollectorEngine.ReportSection
        sh = OurReport.Sections.FindSection(Header)
        sf = OurReport.Sections.FindSection(Footer)
        If sh Is Nothing AndAlso sf Is Nothing Then
            OurReport.Sections.Add(New VelvatorCollectorEngine.ReportSection(Header))
            OurReport.Sections.Add(New VelvatorCollectorEngine.ReportSection(Footer))
            Return True
        Else
            If (Not sh Is Nothing AndAlso sh.Items.Count > 0) OrElse (Not sf Is Nothing AndAlso sf.Items.Count > 0) Then
                If MessageBox.Show(Me, My.Resources.ReportCtrl_DeleteSection, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then
                    Return False
                End If
            End If
            If Not sh Is Nothing Then
                OurReport.Sections.Remove(sh)
            End If
            If Not sf Is Nothing Then
                OurReport.Sections.Remove(sf)
            End If
            Return True
        End If
    End Function
#End Region

#Region "Toolbox"
    ''' <summary>
    ''' Passes a new list holding the collector's current items, together with the report, to the
    ''' shared preview routine. It does nothing without a report.
    ''' </summary>
    Public Sub OurPreview()
        If Not m_ReportPart Is Nothing Then
            Dim items As New List(Of Item)
            items.AddRange(Me.m_ReportPart.Report.Collector.Items)
            ReportCtrl_ReportPart.OurPreview(Me, Me.m_ReportPart.Report, items)
        End If
    End Sub

    ''' <summary>
    ''' The remembered style below is applied to the selected item when it is set, and copied onto
    ''' each later new item by GetShapeColors.
    ''' </summary>
    Private m_BorderColor As Color

    ''' <summary>
    ''' Applies the value to the selection only when the selection is an item part. A selected
    ''' section or report part only updates the remembered value.
    ''' </summary>
    Public Sub SetBorderColor(ByVal c As Color)
        m_BorderColor = c

        If TypeOf OurCurrItem Is ReportCtrl_ItemPart Then
            Dim item As VelvatorCollectorEngine.ReportItem
            item = DirectCast(OurCurrItem, ReportCtrl_ItemPart).Item
            If Not item Is Nothing Then
                item.BorderColor = m_BorderColor
            End If
        End If
    End Sub

    Private m_Filled As Boolean
    Private m_FillColor1, m_FillColor2 As Color
    Private m_FillMode As System.Drawing.Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
    Public Sub SetFillColor(ByVal Filled As Boolean, ByVal c1 As Color, ByVal c2 As Color, ByVal Mode As Drawing2D.LinearGradientMode)
        m_Filled = Filled
        m_FillColor1 = c1
        m_FillColor2 = c2
        m_FillMode = Mode

        If TypeOf OurCurrItem Is ReportCtrl_ItemPart Then
            Dim item As VelvatorCollectorEngine.ReportItem
            item = DirectCast(OurCurrItem, ReportCtrl_ItemPart).Item
            If Not item Is Nothing Then
                item.Filled = m_Filled
                item.FillColor1 = m_FillColor1
                item.FillColor2 = m_FillColor2
                item.FillMode = m_FillMode
            End If
        End If
    End Sub

    Private m_TextColor1, m_TextColor2 As Color
    Private m_TextFillMode As System.Drawing.Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
    Public Sub SetTextColor(ByVal c1 As Color, ByVal c2 As Color, ByVal Mode As Drawing2D.LinearGradientMode)
        m_TextColor1 = c1
        m_TextColor2 = c2
        m_TextFillMode = Mode

        If TypeOf OurCurrItem Is ReportCtrl_ItemPart Then
            Dim item As VelvatorCollectorEngine.ReportItem
            item = DirectCast(OurCurrItem, ReportCtrl_ItemPart).Item
            If Not item Is Nothing Then
                item.TextColor1 = m_TextColor1
                item.TextColor2 = m_TextColor2
                item.TextFillMode = m_TextFillMode
            End If
        End If
    End Sub

    Private m_TextBold, m_TextItalic, m_TextUnderline, m_TextStrikeout As Boolean
    Private m_TextFontName As String
    Private m_TextFontSize As Double
    Public Sub SetTextFont(ByVal bold As Boolean, ByVal italic As Boolean, ByVal underline As Boolean, ByVal strikeout As Boolean, ByVal fontname As String, ByVal fontsize As Double)
        m_TextBold = bold
        m_TextItalic = italic
        m_TextUnderline = underline
        m_TextStrikeout = strikeout
        m_TextFontName = fontname
        m_TextFontSize = fontsize

        If TypeOf OurCurrItem Is ReportCtrl_ItemPart Then
            Dim item As VelvatorCollectorEngine.ReportItem
            item = DirectCast(OurCurrItem, ReportCtrl_ItemPart).Item
            If Not item Is Nothing Then
                item.TextBold = m_TextBold
                item.TextItalic = m_TextItalic
                item.TextUnderline = m_TextUnderline
                item.TextStrikeout = m_TextStrikeout
                item.TextFontName = m_TextFontName
                item.TextFontSize = m_TextFontSize
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies every remembered style value onto a new item. Before any Set method has been called,
    ''' these are the field defaults: empty colors, no font name and size 0.
    ''' </summary>
    Private Sub GetShapeColors(ByVal s As VelvatorCollectorEngine.ReportItem)
        s.BorderColor = m_BorderColor
        s.Filled = m_Filled
        s.FillColor1 = m_FillColor1
        s.FillColor2 = m_FillColor2
        s.FillMode = m_FillMode

        s.TextColor1 = m_TextColor1
        s.TextColor2 = m_TextColor2
        s.TextFillMode = m_TextFillMode

        s.TextBold = m_TextBold
        s.TextItalic = m_TextItalic
        s.TextUnderline = m_TextUnderline
        s.TextStrikeout = m_TextStrikeout
        s.TextFontName = m_TextFontName
        s.TextFontSize = m_TextFontSize
    End Sub

#End Region

    ''' <summary>
    ''' Takes a rectangle in content coordinates and shifts it by the scroll offset into client
    ''' coordinates before invalidating. Selection rectangles passed here use the same content
    ''' coordinates as hit-testing.
    ''' </summary>
    Public Overloads Sub Invalidate(ByVal rr As Rectangle)
        Dim r As Rectangle
        r.X = rr.X
        r.Y = rr.Y
        r.Width = rr.Width
        r.Height = rr.Height

        r.Offset(Me.DisplayRectangle.X, Me.DisplayRectangle.Y)
        MyBase.Invalidate(r)
    End Sub

    ''' <summary>
    ''' Forwards to the base method and repaints the whole control.
    ''' </summary>
    Public Overloads Sub Invalidate()
        MyBase.Invalidate()
    End Sub
End Class
