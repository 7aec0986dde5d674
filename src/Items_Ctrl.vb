' Shows a collector's items in a virtual ListView, with a description box, a picture strip for the
' current item, a report menu, column sorting and running statistics. Setting ourCollector hooks
' its item list's ListChanged event, so changes to the collector rebuild the view. ourItems holds
' the subset of items actually shown, kept sorted by Sortownik. Nearly every change ends in Fill,
' which rebuilds the columns, resizes the virtual list, restores the selection and recalculates
' statistics. Selection changes raise ourOnCurrentChangeEvent, refill the pictures and reload the
' description.
Imports VelvatorCollectorEngine

Public Class Items_Ctrl
    ''' <summary>
    ''' Stays True until Form_AfterShown runs, so splitter moves made during the first layout are
    ''' not written back to the collector.
    ''' </summary>
    Private IsBeforeShown As Boolean = True

    ''' <summary>
    ''' Filled by Stat_Calculate and passed out through ourOnStatisticChanged. Sum and average are
    ''' set only when sorting by a numeric property; Count is held as a Double.
    ''' </summary>
    Public Class Statistic
        Public NoOfAllItems As Integer
        Public NoOfSelectedItems As Integer
        Public IsSumEtc As Boolean
        Public SelectedColumn As String
        Public SelectedItems_Sum As Double
        Public SelectedItems_Avg As Double
        Public SelectedItems_Count As Double
    End Class
    ''' <summary>
    ''' Carries the selected items, without the new-item placeholder row. Inside this control
    ''' OnlyChangedName is only ever raised as False.
    ''' </summary>
    Public Event ourOnCurrentChangeEvent(ByVal caller As Object, ByVal current As Item(), ByVal OnlyChangedName As Boolean)
    ''' <summary>
    ''' Raised at the end of every Stat_Calculate, even when no collector is set and the Statistic
    ''' is left empty.
    ''' </summary>
    Public Event ourOnStatisticChanged(ByVal caller As Object, ByVal Stat As Statistic)
    ''' <summary>
    ''' In edit mode Fill adds one extra virtual row at the end, the placeholder used to type a new
    ''' item's name.
    ''' </summary>
    Private m_IsEditMode As Boolean
    ''' <summary>Edit Mode</summary>
    ''' <value>Edit Mode</value>
    Public Property ourIsEditMode() As Boolean
        Get
            Return m_IsEditMode
        End Get
        Set(ByVal Value As Boolean)
            ' The field is set before Fill, because Fill reads it to decide whether the
            ' placeholder row is counted in the virtual list size.
            m_IsEditMode = Value
            Fill()
            ListView_Items.LabelEdit = Value
            ToolStripSeparator3.Visible = Value
            ToolStripButton_Item_New.Visible = Value
            ToolStripSeparator2.Visible = Value
            ToolStripButton_Item_Delete.Visible = Value
            ToolStripMenuItem1.Visible = Value
            AddCopyToolStripMenuItem.Enabled = Value
            ToolStripButton_Picture_Delete.Visible = Value
            ToolStripButton_Picture_Import.Visible = Value
            ToolStripButton_Picture_URL.Visible = Value
            ' The picture context menu is attached only in edit mode, so right-clicking pictures
            ' outside edit mode shows no menu.
            If Value Then
                FlowLayoutPanel_Pictures.ContextMenuStrip = ContextMenuStrip_Picture
            Else
                FlowLayoutPanel_Pictures.ContextMenuStrip = Nothing
            End If

        End Set
    End Property
    Private m_Collector As Collector
    Public Property ourCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As Collector)
            ' The handler is removed from the old collector first, so an old collector's list
            ' changes no longer refill this control.
            If Not m_Collector Is Nothing Then
                RemoveHandler m_Collector.Items.ListChanged, AddressOf MyOnListChanged
            End If
            m_Collector = value

            ' Assigning through the property runs Sort and Fill, so the view is emptied before the
            ' new collector's colours and reports are applied.
            ourItems = Nothing
            If Not m_Collector Is Nothing Then
                ' From here on, additions, deletions and edits in the collector's item list reach
                ' MyOnListChanged.
                AddHandler m_Collector.Items.ListChanged, AddressOf MyOnListChanged
                Me.SplitContainer1.Panel1.BackColor = ourCollector.UI_ColorA
                Me.SplitContainer2.Panel1.BackColor = ourCollector.UI_ColorA
                Me.SplitContainer2.Panel2.BackColor = ourCollector.UI_ColorA
                Me.ListView_Items.BackColor = ourCollector.UI_ColorB
                Me.TextBox_Description.BackColor = ourCollector.UI_ColorB

                ' One drop-down button per report, with the Report kept in Tag for
                ' ReportSubmenu_OnClick. The list is also rebuilt each time the drop-down opens.
                Dim ri As Report
                For Each ri In ourCollector.Reports
                    Dim b As New ToolStripButton(ri.Name)
                    b.Tag = ri
                    AddHandler b.Click, AddressOf ReportSubmenu_OnClick
                    Me.Reports_ToolStripDropDownButton.DropDownItems.Add(b)
                Next
            End If
            Fill()
        End Set
    End Property
    ''' <summary>
    ''' Previews the report stored in the clicked button's Tag over the shown items (ourItems), not
    ''' over the whole collector. Any error is shown in a message box.
    ''' </summary>
    Private Sub ReportSubmenu_OnClick(ByVal sender As Object, ByVal arg As EventArgs)
        Try
            Dim b As ToolStripButton = sender
            Dim ri As Report = b.Tag
            ReportCtrl_ReportPart.OurPreview(Me, ri, ourItems)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Lists the collector's reports as they are when the drop-down opens.
    ''' </summary>
    Private Sub Reports_ToolStripDropDownButton_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles Reports_ToolStripDropDownButton.DropDownOpening
        ' The drop-down is emptied and refilled on each opening, so reports added to or removed
        ' from the collector since the last opening show up.
        Me.Reports_ToolStripDropDownButton.DropDownItems.Clear()
        For Each ri As Report In ourCollector.Reports
            Dim b As New ToolStripButton(ri.Name)
            b.Tag = ri
            AddHandler b.Click, AddressOf ReportSubmenu_OnClick
            Me.Reports_ToolStripDropDownButton.DropDownItems.Add(b)
        Next
    End Sub
    ''' <summary>
    ''' The items shown, in display order; row i of the ListView is m_Items(i). It may be Nothing,
    ''' and it can hold fewer items than the collector, as after Hide.
    ''' </summary>
    Private m_Items As List(Of Item)
    Public Property ourItems() As List(Of Item)
        Get
            Return m_Items
        End Get
        Set(ByVal Value As List(Of Item))
            ' Setting a new list always sorts it in place with the current sort settings and then
            ' refills the view.
            m_Items = Value
            Sort()
        End Set
    End Property

    ''' <summary>
    ''' Rebuilds the virtual list around m_Items while keeping the single selected item selected,
    ''' even if sorting moved it to another row. Columns are redefined on each call, so changes in
    ''' the collector's ShowProperties show up here.
    ''' </summary>
    Private Sub Fill()
        Me.ListView_Items.BeginUpdate()
        Try

            ' Read before the list is cleared, because clearing drops the selection. Example: item
            ' at row 7 selected, a sort moves it to row 2, and IndexOf below selects row 2.
            Dim myCurrent As Object = myGetCurrent()
            Dim NoOfItems As Integer = 0
            ' Example: edit mode with 5 items gives a size of 6, and row 5 becomes the placeholder
            ' built in RetrieveVirtualItem.
            If m_IsEditMode Then NoOfItems = 1
            If m_Items Is Nothing = False Then NoOfItems += m_Items.Count
            ' An ArgumentOutOfRangeException from setting the size is ignored, and the rebuild
            ' goes on with whatever size the ListView kept.
            Try
                Me.ListView_Items.VirtualListSize = NoOfItems
            Catch ex As ArgumentOutOfRangeException
            End Try
            ' Virtual mode is switched off so Clear can empty items and columns, then back on so
            ' rows are again fetched through RetrieveVirtualItem.
            Me.ListView_Items.VirtualMode = False
            Me.ListView_Items.Clear()
            DefineColumns()
            Me.ListView_Items.VirtualMode = True
            ' Only a single selection is restored, since myGetCurrent returns Nothing for none,
            ' several or only the placeholder.
            If Not m_Items Is Nothing AndAlso Not myCurrent Is Nothing Then
                Dim i As Integer = m_Items.IndexOf(myCurrent)
                If i >= 0 Then
                    ListView_Items.SelectedIndices.Clear()
                    ListView_Items.SelectedIndices.Add(i)
                    ListView_Items.EnsureVisible(i)
                End If
            End If
        Finally
            Me.ListView_Items.EndUpdate()
            ' Runs in Finally so the statistics are still published even if the rebuild throws.
            Me.Stat_Calculate()
        End Try

    End Sub
    ''' <summary>
    ''' Column 0 is always the name. Column 1 is the picture count when shown, and one column
    ''' follows for each ShowProperty in order. ColumnClick and ColumnWidthChanged depend on this
    ''' same layout.
    ''' </summary>
    Private Sub DefineColumns()
        Me.ListView_Items.Columns.Clear()
        If ourCollector Is Nothing Then
            Me.ListView_Items.Columns.Add(My.Resources.CtrlItem_Columns_Name, 200, HorizontalAlignment.Left)
            Me.ListView_Items.Columns.Add(My.Resources.CtrlItem_Columns_Picture, 20, HorizontalAlignment.Center)
        Else
            Me.ListView_Items.Columns.Add(My.Resources.CtrlItem_Columns_Name, ourCollector.UI_Name_Width, HorizontalAlignment.Left)
            If ourCollector.ShowNoOfPictures Then Me.ListView_Items.Columns.Add(My.Resources.CtrlItem_Columns_Picture, ourCollector.UI_NoOfPictures_Width, HorizontalAlignment.Center)
            For Each pr As ShowProperty In ourCollector.ShowProperties
                ' Numbers and other types are right-aligned, coordinate text is centred, and plain
                ' text is left-aligned.
                Dim alignment As HorizontalAlignment = HorizontalAlignment.Right
                If pr.ItemProperty.Type = ItemPropertyTypes.TextBoxWithCoordinate Then
                    alignment = HorizontalAlignment.Center
                ElseIf pr.ItemProperty.Type = ItemPropertyTypes.TextBox Then
                    alignment = HorizontalAlignment.Left
                End If
                Me.ListView_Items.Columns.Add(pr.ItemProperty.ToString, pr.Width, alignment)
            Next
        End If


    End Sub
    ''' <summary>
    ''' A ListView row bound to one Item. A Nothing item marks the new-item placeholder row.
    ''' </summary>
    Private Class ListView_Item
        Inherits System.Windows.Forms.ListViewItem
        Public myItem As VelvatorCollectorEngine.Item
        Public Sub New(ByVal item As VelvatorCollectorEngine.Item)
            Me.myItem = item
        End Sub
        ''' <summary>
        ''' Sets the row text to the item's ToString, or the new-item caption for the placeholder,
        ''' and asks the item to recount its pictures.
        ''' </summary>
        Public Overloads Sub Refresh()
            Dim a As String
            If myItem Is Nothing Then
                a = My.Resources.CtrlItem_NewItem
            Else
                a = myItem.ToString
                myItem.NoOfPictures_Refresh()
            End If
            MyBase.Text = a
        End Sub


        Private Shared Function ToStr(ByVal item As VelvatorCollectorEngine.Item) As String
            Dim a As String
            If item Is Nothing Then
                a = My.Resources.CtrlItem_NewItem
            Else
                a = item.ToString
            End If
            Return a
        End Function

        ''' <summary>
        ''' Fills the row's cells to match DefineColumns. NoOfCol is a budget: each added cell
        ''' lowers it, and what is left is padded with empty strings at the end. Every row therefore
        ''' gets exactly NoOfCol added sub-items, however many values the item has.
        ''' </summary>
        Public Overloads Sub RefreshSubItems(ByVal c As VelvatorCollectorEngine.Collector, ByVal NoOfCol As Integer)
            Me.SubItems.Clear()
            Me.Refresh()

            If Not c Is Nothing Then
                'No
                If c.ShowNoOfPictures Then
                    ' The placeholder row has no picture count, so its cell stays blank.
                    If Me.myItem Is Nothing Then
                        'New Item
                        If NoOfCol > 0 Then
                            Me.SubItems.Add("")
                            NoOfCol -= 1
                        End If
                    ElseIf NoOfCol > 0 Then
                        Me.SubItems.Add(Me.myItem.NoOfPictures.ToString)
                        NoOfCol -= 1
                    End If
                End If
                'Show Properties
                If Not Me.myItem Is Nothing AndAlso Me.myItem.Assocations.Count > 0 Then
                    ' For each shown property, the first association whose value belongs to that
                    ' same property object (matched by reference, not by name) supplies the cell.
                    ' Only one value per property is shown even if the item has several.
                    For Each sPro As VelvatorCollectorEngine.ShowProperty In c.ShowProperties
                        Dim myWasFound As Boolean = False
                        If Not sPro Is Nothing Then
                            For Each iA As VelvatorCollectorEngine.ItemAssociation In Me.myItem.Assocations
                                If Not iA Is Nothing _
                                        AndAlso Not iA.ItemValue Is Nothing _
                                        AndAlso iA.ItemValue.ItemProperty Is sPro.ItemProperty Then
                                    ' Same ItemProperty
                                    If NoOfCol > 0 Then
                                        Me.SubItems.Add(iA.ItemValue.ToString)
                                        NoOfCol -= 1
                                    End If
                                    myWasFound = True
                                    Exit For
                                End If
                            Next
                        End If

                        ' An item with no value for this property still takes up a cell, so later
                        ' values stay under their own headers.
                        If myWasFound = False Then
                            If NoOfCol > 0 Then
                                Me.SubItems.Add("")
                                NoOfCol -= 1
                            End If
                        End If
                    Next
                    ' When the item has a row-colour value, its colour becomes the row background.
                    ' This is reached only for items that have at least one association.
                    Dim RowCol As VelvatorCollectorEngine.ItemValue = Me.myItem.FindRowColor
                    If Not RowCol Is Nothing Then
                        Me.BackColor = RowCol.ValueColor
                    End If
                Else

                    ' Placeholder rows and items without associations get one blank cell per shown
                    ' property.
                    Dim sPro As VelvatorCollectorEngine.ShowProperty
                    For Each sPro In c.ShowProperties
                        If NoOfCol > 0 Then
                            Me.SubItems.Add("")
                            NoOfCol -= 1
                        End If
                    Next

                End If
            End If

            ' Pads to the full budget. When no collector is set this adds all NoOfCol cells as
            ' blanks.
            For i As Integer = 1 To NoOfCol
                Me.SubItems.Add("")
            Next
        End Sub
    End Class
    ''' <summary>
    ''' Compares items using the control's live sort settings (Sorting, SortProp, SortCol), so a new
    ''' instance always sorts by whatever was last chosen by clicking a column.
    ''' </summary>
    Private Class Sortownik
        Implements IComparer(Of Item)
        Implements IComparer
        Private ctrlItem As Items_Ctrl
        Public Sub New(ByVal ctr As Items_Ctrl)
            MyBase.New()
            ctrlItem = ctr
        End Sub
        Public Function Compare(ByVal x As VelvatorCollectorEngine.Item, ByVal y As VelvatorCollectorEngine.Item) As Integer _
                Implements System.Collections.Generic.IComparer(Of VelvatorCollectorEngine.Item).Compare
            ' The same instance compares equal without reading any values.
            If x Is y Then Return 0
            Dim d As Int32
            ' d is the direction factor: 1 for ascending and -1 otherwise, so every result below
            ' is multiplied or signed by it.
            If ctrlItem.ListView_Items.Sorting = Windows.Forms.SortOrder.Ascending Then d = 1 Else d = -1
            Dim pr As VelvatorCollectorEngine.ItemProperty = ctrlItem.SortProp
            ' With no property chosen, SortCol picks between the two fixed columns: 0 for name,
            ' anything else for picture count.
            If pr Is Nothing Then
                If ctrlItem.SortCol = 0 Then
                    ' Culture-aware string compare of names. Example: descending, where
                    ' String.Compare gives -1 for "Apple" against "Pear", so the result is 1 and
                    ' "Pear" comes first.
                    Compare = d * String.Compare(x.Name, y.Name)
                Else
                    If x.NoOfPictures > y.NoOfPictures Then
                        Compare = d
                    ElseIf x.NoOfPictures < y.NoOfPictures Then
                        Compare = -d
                    Else
                        Compare = 0
                    End If
                End If
            Else
                ' Property sorts hand the direction to the converter, which compares the two
                ' items' values of that property.
                Compare = ItemPropertyTypes_Converter.CompareItems(pr, x, y, d)
            End If
        End Function

        ''' <summary>
        ''' The non-generic form casts both objects to Item and uses the same comparison.
        ''' </summary>
        Public Function Compare1(ByVal x As Object, ByVal y As Object) As Integer Implements System.Collections.IComparer.Compare
            Return Compare(CType(x, Item), CType(y, Item))
        End Function
    End Class
    Private Class ListView_Picture
        Inherits System.Windows.Forms.ListViewItem
        Public FileName As String
        Public Sub New(ByVal FileName As String, ByVal Nr As Integer)
            MyBase.New(System.IO.Path.GetFileName(FileName), Nr)
        End Sub
    End Class

    ''' <summary>
    ''' The property the list is sorted by. Nothing means sorting by a fixed column chosen by
    ''' SortCol. When set, Stat_Calculate also reports on this property.
    ''' </summary>
    Private SortProp As VelvatorCollectorEngine.ItemProperty
    ''' <summary>
    ''' Used only while SortProp is Nothing: 0 sorts by name and any other value by picture count.
    ''' </summary>
    Private SortCol As Integer
    ''' <summary>
    ''' Builds a fresh row for each index the ListView asks for. An index at or past the item count,
    ''' reachable only through the edit-mode extra row, becomes the placeholder.
    ''' </summary>
    Private Sub ListView_Items_RetrieveVirtualItem(ByVal sender As Object, ByVal e As System.Windows.Forms.RetrieveVirtualItemEventArgs) Handles ListView_Items.RetrieveVirtualItem
        Dim li As ListView_Item
        If m_Items Is Nothing = False AndAlso e.ItemIndex < m_Items.Count Then
            li = New ListView_Item(m_Items(e.ItemIndex))
        Else
            'New
            li = New ListView_Item(Nothing)
        End If
        ' The current column count is the cell budget, so rows always match the headers from the
        ' last DefineColumns.
        li.RefreshSubItems(ourCollector, Me.ListView_Items.Columns.Count)
        e.Item = li
    End Sub
    Private Sub ListView_Items_ItemSelectionChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ListViewItemSelectionChangedEventArgs) Handles ListView_Items.ItemSelectionChanged
        ' VB array bounds are inclusive, so this has one slot more than the selection count. It is
        ' trimmed to the real items found. When none is found, it is not trimmed and listeners
        ' receive an array holding only Nothing.
        Dim myCurrent() As VelvatorCollectorEngine.Item = New VelvatorCollectorEngine.Item(Me.ListView_Items.SelectedIndices.Count) {}
        ' Selected indices pointing at the placeholder row are skipped.
        Dim myHowManySelected As Integer = 0
        If Me.m_Items Is Nothing = False Then
            For Each i As Integer In Me.ListView_Items.SelectedIndices
                If i < Me.m_Items.Count Then
                    myCurrent(myHowManySelected) = Me.m_Items(i)
                    myHowManySelected += 1
                End If
            Next
        End If
        If myHowManySelected > 0 Then
            ReDim Preserve myCurrent(myHowManySelected - 1)
        End If
        ' Listeners receive the items before pictures, statistics and the description are
        ' refreshed. Other methods call this handler with Nothing arguments as a general refresh.
        RaiseEvent ourOnCurrentChangeEvent(Me, myCurrent, False)
        FillPictures()
        Me.Stat_Calculate()

        Try
            ' While the flag is set, LostFocus does not write this programmatic text back into an
            ' item.
            Me.m_BlockTextBox = True
            If myHowManySelected <> 1 OrElse myCurrent(0) Is Nothing Then
                Me.TextBox_Description.Text = ""
            Else
                Me.TextBox_Description.Text = myCurrent(0).Description
            End If
        Finally
            Me.m_BlockTextBox = False
        End Try
    End Sub
    ''' <summary>
    ''' Reloads the description box from the first selected row. It clears the box when nothing real
    ''' is selected or only the placeholder is.
    ''' </summary>
    Public Sub RefreshDescription()
        Try
            Me.m_BlockTextBox = True
            If Not Me.m_Items Is Nothing AndAlso Me.ListView_Items.SelectedIndices.Count > 0 AndAlso Me.ListView_Items.SelectedIndices(0) < Me.m_Items.Count Then
                TextBox_Description.Text = Me.m_Items(Me.ListView_Items.SelectedIndices(0)).Description
            Else
                TextBox_Description.Text = ""
            End If
        Finally
            Me.m_BlockTextBox = False
        End Try

    End Sub
    Private Sub TextBox_Description_PreviewKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.PreviewKeyDownEventArgs) Handles TextBox_Description.PreviewKeyDown
        If e.Control AndAlso e.KeyCode = Keys.A Then
            TextBox_Description.SelectAll()
        ElseIf e.Control AndAlso e.KeyCode = Keys.V Then
            TextBox_Description.Paste()
        ElseIf e.Control AndAlso e.KeyCode = Keys.C Then
            TextBox_Description.Copy()
        ElseIf e.Control AndAlso e.KeyCode = Keys.X Then
            TextBox_Description.Cut()
        End If
    End Sub

    ''' <summary>
    ''' Runs the clipboard and select-all shortcuts itself and suppresses the key press, so the key
    ''' is not handled a second time afterwards.
    ''' </summary>
    Private Sub TextBox_Description_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Description.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.A Then
            TextBox_Description.SelectAll()
            e.SuppressKeyPress = True
        ElseIf e.Control AndAlso e.KeyCode = Keys.V Then
            TextBox_Description.Paste()
            e.SuppressKeyPress = True
        ElseIf e.Control AndAlso e.KeyCode = Keys.C Then
            TextBox_Description.Copy()
            e.SuppressKeyPress = True
        ElseIf e.Control AndAlso e.KeyCode = Keys.X Then
            TextBox_Description.Cut()
            e.SuppressKeyPress = True
        End If
    End Sub
    ''' <summary>
    ''' True only while this control writes TextBox_Description itself.
    ''' </summary>
    Private m_BlockTextBox As Boolean
    ''' <summary>
    ''' Saves the box text as the description of the first selected item when focus leaves. A
    ''' read-only collector instead restores the stored text, so typing there is dropped. Exceptions
    ''' are swallowed silently.
    ''' </summary>
    Private Sub TextBox_Description_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_Description.LostFocus
        Try

            If m_BlockTextBox Then Exit Sub

            If Not Me.m_Items Is Nothing AndAlso Me.ListView_Items.SelectedIndices.Count > 0 AndAlso Me.ListView_Items.SelectedIndices(0) < Me.m_Items.Count Then
                ' The collector must be set here. With none, the exception is caught below and
                ' nothing is saved.
                If ourCollector.IsReadOnly Then
                    RefreshDescription()
                Else
                    Me.m_Items(Me.ListView_Items.SelectedIndices(0)).Description = TextBox_Description.Text
                End If

            Else
                ' With no real item selected, leftover text is cleared rather than kept.
                TextBox_Description.Text = ""
            End If
        Catch ex As Exception
            'Nothing
        End Try

    End Sub

    ''' <summary>
    ''' Returns the one selected item. It returns Nothing when there is no list, when zero or
    ''' several rows are selected, or when the placeholder is selected.
    ''' </summary>
    Private Function myGetCurrent() As Item
        If m_Items Is Nothing OrElse Me.ListView_Items.SelectedIndices.Count <> 1 Then Return Nothing
        If Me.ListView_Items.SelectedIndices(0) >= Me.m_Items.Count Then Return Nothing
        Return Me.m_Items(Me.ListView_Items.SelectedIndices(0))
    End Function
    ''' <summary>
    ''' Returns Nothing when there is no list or no selection. Otherwise it returns the selected
    ''' items in selection order, skipping the placeholder, so the list can be empty when only the
    ''' placeholder is selected.
    ''' </summary>
    Private Function myGetSelected() As List(Of Item)
        If m_Items Is Nothing OrElse Me.ListView_Items.SelectedIndices.Count = 0 Then Return Nothing
        Dim li As New List(Of Item)
        Dim i As Integer
        For Each i In Me.ListView_Items.SelectedIndices
            If i < Me.m_Items.Count Then
                li.Add(Me.m_Items(i))
            End If
        Next
        Return li
    End Function

    ''' <summary>
    ''' Commits a label edit by renaming an existing item or, on the placeholder row, by creating
    ''' one. An empty or cancelled label changes nothing.
    ''' </summary>
    Private Sub ListView_Items_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles ListView_Items.AfterLabelEdit
        Try
            If e.Label Is Nothing OrElse e.Label.Length = 0 Then
                'no change
                e.CancelEdit = True
            Else
                Dim wasAdd As Boolean = False
                Dim editedItem As Item
                ' Creating through the collector raises ItemAdded, and MyOnListChanged then
                ' appends the new item to m_Items, creating the list if needed. IndexOf below
                ' relies on that.
                If m_Items Is Nothing OrElse e.Item >= Me.m_Items.Count Then
                    editedItem = ourCollector.Items.AddNew
                    wasAdd = True
                Else
                    editedItem = Me.m_Items(e.Item)
                End If
                Try
                    editedItem.Name = e.Label
                    ' The renamed item is found by identity, so it is reselected wherever the
                    ' current order puts it.
                    Dim i As Integer = Me.m_Items.IndexOf(editedItem)
                    If i >= 0 Then
                        ListView_Items.SelectedIndices.Clear()
                        ListView_Items.SelectedIndices.Add(i)
                        ListView_Items.EnsureVisible(i)
                    End If
                Catch ex As Exception
                    ' If naming a brand-new item fails, it is taken out of both lists so no
                    ' nameless item is left behind. The error is then rethrown to the outer
                    ' handler, which shows it.
                    If wasAdd Then
                        Me.ourItems.Remove(editedItem)
                        ourCollector.Items.Remove(editedItem)
                    End If
                    Throw
                Finally
                    ' Runs on success and failure alike, rebuilding rows and re-raising the
                    ' selection event so listeners see the new name.
                    Me.Fill()
                    'call to refill properties
                    Me.ListView_Items_ItemSelectionChanged(Me, Nothing)
                End Try

            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
            e.CancelEdit = True
        Finally
            ' The typed label is always cancelled, because row text comes from the item through
            ' the virtual rows refilled by Fill, not from the ListView's own edit.
            e.CancelEdit = True
        End Try

    End Sub

    ''' <summary>
    ''' Keeps the view in step with the collector's item list. Each handled change refills the grid.
    ''' Only ItemAdded changes m_Items here.
    ''' </summary>
    Protected Overridable Sub MyOnListChanged(ByVal sender As Object, ByVal e As System.ComponentModel.ListChangedEventArgs)
        Select Case e.ListChangedType
            Case System.ComponentModel.ListChangedType.ItemChanged
                Me.Fill()
                Me.Stat_Calculate()
            Case System.ComponentModel.ListChangedType.ItemDeleted
                Me.Fill()
            ' The new item is appended to the shown list, not inserted in sort order, so it shows
            ' last until the next sort. It is added even when ourItems is a filtered subset.
            Case System.ComponentModel.ListChangedType.ItemAdded
                Dim NewOne As Item
                If e.NewIndex < ourCollector.Items.Count Then
                    NewOne = ourCollector.Items(e.NewIndex)
                    If Me.m_Items Is Nothing Then Me.m_Items = New List(Of Item)
                    Me.ourItems.Add(NewOne)
                End If
                Me.Fill()
            Case System.ComponentModel.ListChangedType.ItemMoved
                Me.Fill()
            Case System.ComponentModel.ListChangedType.Reset
                Me.Fill()
            ' Other change types, such as property descriptor changes, are ignored.
            Case Else
        End Select
    End Sub

    Private Sub ListView_Items_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ListView_Items.KeyDown
        ' F2 starts renaming the single selected row, the same as the context-menu Rename.
        If e.KeyCode = Keys.F2 Then
            Me.RenameToolStripMenuItem1_Click(Me, Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripButton_Item_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Item_Delete.Click
        Try
            If Me.ListView_Items.SelectedIndices.Count > 0 Then
                ' The count in the question comes from selected rows, so it includes the
                ' placeholder row if that is selected.
                Dim txt As String = System.String.Format(My.Resources.CtrlItem_Item_Delete, Me.ListView_Items.SelectedIndices.Count)
                If MessageBox.Show(Me, txt, "", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                    ' The selected items, without the placeholder row, are taken before any is
                    ' removed, because each removal refills the grid and clears the selection.
                    Dim sel As List(Of Item) = myGetSelected()
                    ' Each item goes from both the shown list and the collector. The collector
                    ' removal raises ItemDeleted, which refills the grid.
                    For a As Int32 = sel.Count - 1 To 0 Step -1
                        Dim x As Item = sel(a)
                        Me.ourItems.Remove(x)
                        ourCollector.Items.Remove(x)
                    Next
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub

    Private Sub ToolStripButton_Item_New_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Item_New.Click
        Try
            ' In virtual mode Items.Count is the virtual size, so the last row in edit mode is the
            ' placeholder. Editing it leads to AfterLabelEdit creating the item.
            If Me.m_IsEditMode AndAlso Me.ListView_Items.Items.Count > 0 Then
                Dim li As ListView_Item = Me.ListView_Items.Items.Item(Me.ListView_Items.Items.Count - 1)
                li.Selected = True
                li.BeginEdit()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub
    ''' <summary>
    ''' Stores a resized column's width back in the collector, using the same layout as
    ''' DefineColumns.
    ''' </summary>
    Private Sub ListView_Items_ColumnWidthChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangedEventArgs) Handles ListView_Items.ColumnWidthChanged
        Try
            If Not ourCollector Is Nothing Then
                If e.ColumnIndex = 0 Then
                    ourCollector.UI_Name_Width = Me.ListView_Items.Columns.Item(0).Width
                Else
                    ' A is the index of the first ShowProperty column. Example: with the picture
                    ' column shown, column 3 maps to ShowProperties(1).
                    Dim A As Int32 = 1
                    If ourCollector.ShowNoOfPictures Then
                        A = 2
                        'No of Pictures
                        If e.ColumnIndex = 1 Then ourCollector.UI_NoOfPictures_Width = Me.ListView_Items.Columns.Item(1).Width
                    End If
                    If e.ColumnIndex - A >= 0 AndAlso e.ColumnIndex - A < ourCollector.ShowProperties.Count Then
                        ourCollector.ShowProperties(e.ColumnIndex - A).Width = Me.ListView_Items.Columns.Item(e.ColumnIndex).Width
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Opens the column chooser for the collector, then refills so the chosen columns and widths
    ''' take effect.
    ''' </summary>
    Private Sub ColumnsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ColumnsToolStripMenuItem.Click
        Try
            With New ItemShowProps_Ctrl
                .myCollector = Me.ourCollector
                .ShowDialog(Me)
                .Dispose()
            End With
            Fill()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Clicking the column already sorted flips the direction, and clicking another column sorts by
    ''' it ascending. Column 0 sorts by name and the picture count column, when shown, by picture
    ''' count. The columns after them map to ShowProperties in order. Errors are ignored.
    ''' </summary>
    Private Sub ListView_Items_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView_Items.ColumnClick
        Try

            ' A is the number of fixed columns before the property columns: 1, or 2 when the
            ' picture count is shown.
            Dim A As Int32 = 1
            If Not Me.ourCollector Is Nothing AndAlso Me.ourCollector.ShowNoOfPictures Then A = 2
            ' Also rejects clicks past the last property column. Example: A = 2 with 3 properties
            ' accepts columns 0 to 4, since 4 - 2 = 2 is below 3.
            If Not Me.ourCollector Is Nothing AndAlso e.Column - A < Me.ourCollector.ShowProperties.Count Then
                ' Switching between the name and picture-count columns flips the current direction
                ' too, because this branch only checks that no property sort is active.
                If e.Column < A Then
                    If Me.SortProp Is Nothing Then
                        If ListView_Items.Sorting = SortOrder.Ascending Then
                            ListView_Items.Sorting = SortOrder.Descending
                        Else
                            ListView_Items.Sorting = SortOrder.Ascending
                        End If
                    Else
                        Me.SortProp = Nothing
                        ListView_Items.Sorting = SortOrder.Ascending
                    End If
                    SortCol = e.Column
                Else
                    ' The clicked column's property, compared by reference with the current sort
                    ' property.
                    Dim prop As VelvatorCollectorEngine.ItemProperty = Me.ourCollector.ShowProperties(e.Column - A).ItemProperty
                    If Me.SortProp Is prop Then
                        If ListView_Items.Sorting = SortOrder.Ascending Then
                            ListView_Items.Sorting = SortOrder.Descending
                        Else
                            ListView_Items.Sorting = SortOrder.Ascending
                        End If
                    Else
                        Me.SortProp = prop
                        ListView_Items.Sorting = SortOrder.Ascending
                    End If
                End If
                Try
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                    ' Sort reorders m_Items and refills, keeping the selected item selected.
                    Sort()

                Finally
                    System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Arrow
                End Try
                Me.Stat_Calculate()
            End If
        Catch ex As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Sorts m_Items in place, so the shown order and row indices change. Fill then redraws and
    ''' restores the selection.
    ''' </summary>
    Private Sub Sort()
        If m_Items Is Nothing = False Then m_Items.Sort(New Sortownik(Me))
        Fill()
    End Sub

    ''' <summary>
    ''' Builds the statistics for the shown items and raises ourOnStatisticChanged.
    ''' </summary>
    Private Sub Stat_Calculate()
        Dim Stat As New Statistic
        If Me.ourCollector Is Nothing = False Then
            Stat.NoOfAllItems = ourCollector.Items.Count
            If Not ourItems Is Nothing Then
                Dim mySel As List(Of Item)
                ' With zero or one row selected, the figures cover all shown items. With more,
                ' they cover just the selected ones, without the placeholder.
                If ListView_Items.SelectedIndices.Count <= 1 Then
                    mySel = ourItems
                Else
                    mySel = New List(Of Item)
                    Dim i As Integer
                    For Each i In Me.ListView_Items.SelectedIndices
                        If i < m_Items.Count Then
                            mySel.Add(m_Items(i))
                        End If
                    Next
                End If
                Stat.NoOfSelectedItems = mySel.Count
                If Not SortProp Is Nothing Then
                    Stat.IsSumEtc = True
                    Stat.SelectedColumn = SortProp.Name
                    ' For numeric properties the first matching value of each item is summed.
                    ' Example: values 2 and 4 plus one item without a value give Count 2, Sum 6
                    ' and Avg 3.
                    If SortProp.Type = ItemPropertyTypes.Decimal _
                            OrElse SortProp.Type = ItemPropertyTypes.Currency _
                            OrElse SortProp.Type = ItemPropertyTypes.Integer Then
                        For Each i As Item In mySel
                            For Each v As ItemAssociation In i.Assocations
                                If v.ItemValue.ItemProperty Is SortProp Then
                                    Stat.SelectedItems_Count += 1
                                    Stat.SelectedItems_Sum += v.ItemValue.ValueDouble
                                    Exit For
                                End If
                            Next
                        Next
                        ' When no item has a value, Count stays 0 and the average is left at 0
                        ' instead of dividing by zero.
                        If Not Stat.SelectedItems_Count = 0 Then
                            Stat.SelectedItems_Avg = Stat.SelectedItems_Sum / Stat.SelectedItems_Count
                        End If
                    Else
                        ' For non-numeric properties only the items that have a value are counted.
                        For Each i As Item In mySel
                            For Each v As ItemAssociation In i.Assocations
                                If v.ItemValue.ItemProperty Is SortProp Then
                                    Stat.SelectedItems_Count += 1
                                    Exit For
                                End If
                            Next
                        Next
                    End If
                End If
            End If
        End If
        ' Raised in every case, so listeners can clear their display when there is no collector or
        ' list.
        RaiseEvent ourOnStatisticChanged(Me, Stat)
    End Sub
    ''' <summary>
    ''' Side length passed to each picture control. 0 means not yet worked out.
    ''' </summary>
    Private Picture_Size As Int32 = 0
    Private Sub FillPictures()
        ' Taken once from the panel height minus 10, at least 50. Example: height 40 gives 30,
        ' raised to 50. Later resizes of the panel do not change it.
        If Me.Picture_Size = 0 Then
            Picture_Size = FlowLayoutPanel_Pictures.Height - 10
            If Picture_Size < 50 Then Picture_Size = 50
        End If
        FlowLayoutPanel_Pictures.SuspendLayout()
        ' The shown pictures and their controls are released; disposing a control also takes it
        ' out of the panel.
        Do While Me.FlowLayoutPanel_Pictures.Controls.Count > 0
            Dim old As ItemPicture_Ctrl = Me.FlowLayoutPanel_Pictures.Controls(0)
            If Not old.PictureBox1.Image Is Nothing Then old.PictureBox1.Image.Dispose()
            old.Dispose()
        Loop
        ' The previous picture controls are gone, so no picture stays marked as current for
        ' Delete.
        Me.Picture_Current = Nothing
        Dim w As Item = myGetCurrent()
        If Not w Is Nothing Then
            ' Files are listed only when the collector has a base path and the item has a
            ' subfolder. Every file in that folder is shown, whatever its type.
            If Not ourCollector.BasePath Is Nothing AndAlso ourCollector.BasePath.Length > 0 AndAlso w.SubDir.Length > 0 Then
                Dim SubDir As String = w.SubDir_FullPath
                If System.IO.Directory.Exists(SubDir) Then
                    For Each Filename As String In System.IO.Directory.GetFiles(SubDir)
                        Try
                            If System.IO.File.Exists(Filename) Then
                                Dim cc As New ItemPicture_Ctrl
                                cc.myCtrlItem = Me
                                cc.mySize = Picture_Size
                                cc.myImageLocation = Filename
                                Me.FlowLayoutPanel_Pictures.Controls.Add(cc)
                            End If
                        Catch ex As Exception
                            MessageBox.Show(Me, ex.Message)
                        End Try
                    Next
                End If
            End If

            'additional
            For Each itp As ItemPicture In w.AdditionalPictures
                ' Pictures kept on the item itself (for example URLs) come after the folder files.
                ' A failing one is reported and the rest are still added.
                Try
                    Dim cc As New ItemPicture_Ctrl
                    cc.myCtrlItem = Me
                    cc.mySize = Picture_Size
                    cc.myItemPicture = itp
                    Me.FlowLayoutPanel_Pictures.Controls.Add(cc)
                Catch ex As Exception
                    MessageBox.Show(Me, ex.Message)
                End Try

            Next

        End If

        ' Layout was suspended during the rebuild, so the panel arranges all the new controls in
        ' one pass.
        FlowLayoutPanel_Pictures.ResumeLayout(True)

    End Sub

    ''' <summary>
    ''' Adds one or more chosen files to the current item's picture folder, then redraws the
    ''' pictures. It does nothing unless exactly one real item is selected.
    ''' </summary>
    Private Sub ToolStripButton_Picture_Import_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Picture_Import.Click
        Dim w As Item = myGetCurrent()
        If Not w Is Nothing Then
            Try

                Using op As New OpenFileDialog
                    op.DereferenceLinks = True
                    op.Filter = My.Resources.CtrlItem_Pictures_Filtr
                    op.Multiselect = True
                    op.Title = My.Resources.CtrlItem_Pictures_Title
                    ' Cancelling leaves the method at once, so the pictures are not redrawn.
                    If op.ShowDialog(Me) <> Windows.Forms.DialogResult.OK Then Exit Sub
                    For Each f As String In op.FileNames
                        w.SubDir_AddPicture(f)
                    Next
                End Using
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message)
            End Try
            ' Runs after both success and a shown error, so files already added before the failure
            ' appear.
            Me.FillPictures()
        End If
    End Sub

    ''' <summary>
    ''' Adds a URL picture to the current item's AdditionalPictures. Blank input, which includes
    ''' cancelling the input box, adds nothing.
    ''' </summary>
    Private Sub ToolStripButton_Picture_URL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Picture_URL.Click
        Dim w As Item = myGetCurrent()
        If Not w Is Nothing Then
            Try

                Dim a As String = InputBox("Picture address (URL):")
                If Not String.IsNullOrEmpty(a.Trim) Then
                    w.AdditionalPictures.Add(New ItemPicture(w, ItemPicture.Types.url, a))
                End If
            Catch ex As Exception
                MessageBox.Show(Me, ex.Message)
            End Try
            Me.FillPictures()
        End If
    End Sub


    Private Sub ToolStripButton_Picture_SizeUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Picture_SizeUp.Click

        Try

            ' Grows by 10 while below 65000. Existing controls are resized in place and not
            ' rebuilt.
            If Picture_Size < 65000 Then
                Picture_Size += 10
                Picture_UpdateSize()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub ToolStripButton_Picture_SizeDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Picture_SizeDown.Click
        Try
            ' Shrinks by 10 while above 50. The check comes before the step, so a size of 55
            ' becomes 45.
            If Picture_Size > 50 Then
                Picture_Size -= 10
                Picture_UpdateSize()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the current size to every picture control already in the panel.
    ''' </summary>
    Private Sub Picture_UpdateSize()
        FlowLayoutPanel_Pictures.SuspendLayout()
        Dim c As ItemPicture_Ctrl
        For Each c In Me.FlowLayoutPanel_Pictures.Controls
            c.mySize = Me.Picture_Size
        Next
        FlowLayoutPanel_Pictures.ResumeLayout(True)
    End Sub
    ''' <summary>
    ''' The picture acted on by Delete. It is cleared whenever the pictures are rebuilt.
    ''' </summary>
    Public Picture_Current As ItemPicture_Ctrl
    Private Sub ToolStripButton_Picture_Delete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Picture_Delete.Click
        Try
            ' Nothing happens unless a picture is current.
            If Me.Picture_Current Is Nothing Then Exit Sub
            Dim a As String = System.String.Format(My.Resources.CtrlItem_Picture_Delete, System.IO.Path.GetFileName(Me.Picture_Current.myImageLocation))
            If MessageBox.Show(Me, a, "", MessageBoxButtons.YesNo, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                ' A picture from AdditionalPictures is only removed from its item. A picture from
                ' the subdirectory is deleted from disk, and the folder is deleted too once it
                ' holds no files or subfolders. Errors are shown.
                If Not Me.Picture_Current.myItemPicture Is Nothing Then
                    Me.Picture_Current.myItemPicture.Item.AdditionalPictures.Remove(Me.Picture_Current.myItemPicture)
                Else
                    'ItemSubDir_Picture
                    System.IO.File.Delete(Me.Picture_Current.myImageLocation)
                    Dim foldername As String = System.IO.Path.GetDirectoryName(Me.Picture_Current.myImageLocation)
                    ' GetDirectoryName gives the folder of the deleted file. Only a folder left
                    ' with no files and no subfolders is removed.
                    If System.IO.Directory.GetFiles(foldername).Length = 0 Then
                        If System.IO.Directory.GetDirectories(foldername).Length = 0 Then
                            System.IO.Directory.Delete(foldername)
                        End If
                    End If
                End If
                ' The control is taken off the panel at once, without rebuilding the other
                ' pictures.
                FlowLayoutPanel_Pictures.Controls.Remove(Me.Picture_Current)
                Me.Picture_Current = Nothing
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the picture strip, picking up files changed on disk.
    ''' </summary>
    Private Sub ToolStripButton_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_Refresh.Click
        Try
            FillPictures()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A click on the main part of the split button opens its drop-down as well.
    ''' </summary>
    Private Sub ToolStripSplitButton_Options_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton_Options.ButtonClick
        ToolStripSplitButton_Options.ShowDropDown()
    End Sub

    Private Sub RenameToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RenameToolStripMenuItem1.Click
        Try

            ' Renaming works only for a single selection and only while label editing is on, which
            ' the edit-mode setter controls. The placeholder row can be chosen too.
            If Me.ListView_Items.SelectedIndices.Count = 1 AndAlso ListView_Items.LabelEdit Then
                Dim li As ListView_Item = Me.ListView_Items.Items.Item(Me.ListView_Items.SelectedIndices(0))
                li.BeginEdit()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The colour entries are built on each opening, so they are removed once the menu closes.
    ''' </summary>
    Private Sub ContextMenuStrip_Item_Closed(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripDropDownClosedEventArgs) Handles ContextMenuStrip_Item.Closed
        '<cleaning before use>
        Me.SetRowColor_MenuItem.DropDownItems.Clear()
    End Sub

    ''' <summary>
    ''' Shows the editing entries only in edit mode and builds the row-colour section for the
    ''' current item.
    ''' </summary>
    Private Sub ContextMenuStrip_Item_Opening(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip_Item.Opening
        Try
            Dim myEditMode As Boolean = Me.ourIsEditMode
            Me.RenameToolStripMenuItem1.Visible = myEditMode
            Me.AddNewToolStripMenuItem.Visible = myEditMode
            Me.AddCopyToolStripMenuItem1.Visible = myEditMode
            Me.ToolStripMenuItem2.Visible = myEditMode
            Me.DeleteToolStripMenuItem.Visible = myEditMode
            Me.ToolStripMenuItem4.Visible = myEditMode

            '<PopupRowColor>
            Me.ToolStripMenuItem5.Visible = False
            Me.SetRowColor_MenuItem.Visible = False
            Me.SwitchOnRowColorsToolStripMenuItem.Visible = False
            '<cleaning before use>
            Me.SetRowColor_MenuItem.DropDownItems.Clear()
            ' Without a collector or outside edit mode the row-colour section stays hidden.
            If Not Me.ourCollector Is Nothing And myEditMode Then

                Dim myProp As VelvatorCollectorEngine.ItemProperty = Me.ourCollector.RowColor_FindProperty
                ' No row-colour property exists yet, so the menu offers to create one instead of
                ' listing colours.
                If myProp Is Nothing Then
                    '<no Row color>
                    Me.ToolStripMenuItem5.Visible = True
                    Me.SwitchOnRowColorsToolStripMenuItem.Visible = True
                Else
                    '<need to choice>
                    Me.ToolStripMenuItem5.Visible = True
                    Me.SetRowColor_MenuItem.Visible = True

                    '<Find current>
                    Dim c As Item = Me.myGetCurrent()
                    ' Colour choices are listed only when exactly one real item is selected.
                    If Not c Is Nothing Then
                        Dim currentColor As VelvatorCollectorEngine.ItemValue = c.FindRowColor

                        '<no current value is Empty>
                        For Each v As VelvatorCollectorEngine.ItemValue In myProp.Values
                            Dim a As New ToolStripMenuItem(v.ToString)
                            a.Tag = v
                            ' The item's current colour is ticked, and each entry is painted in
                            ' its own colour.
                            If v Is currentColor Then a.Checked = True
                            a.BackColor = v.ValueColor

                            AddHandler a.Click, AddressOf SetRowColor_ColorWasSelected
                            Me.SetRowColor_MenuItem.DropDownItems.Add(a)
                        Next
                        ' The "no colour" entry after the separator has no Tag.
                        ' SetRowColor_ColorWasSelected uses that to clear the colour.
                        Me.SetRowColor_MenuItem.DropDownItems.Add("-")
                        Dim b As New ToolStripMenuItem(My.Resources.CtrlItem_NoColor)
                        AddHandler b.Click, AddressOf SetRowColor_ColorWasSelected
                        Me.SetRowColor_MenuItem.DropDownItems.Add(b)
                    End If
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try


    End Sub
    ''' <summary>
    ''' Applies the chosen colour value to the current item, or clears it when the entry has no Tag,
    ''' then refreshes as if the selection changed.
    ''' </summary>
    Private Sub SetRowColor_ColorWasSelected(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim v As ToolStripMenuItem = sender
            ' A Tag that is neither Nothing nor an ItemValue is ignored.
            If Not v.Tag Is Nothing AndAlso Not TypeOf v.Tag Is VelvatorCollectorEngine.ItemValue Then Exit Sub
            Dim c As Item = Me.myGetCurrent()
            If Not c Is Nothing AndAlso ourIsEditMode Then
                Dim myProp As VelvatorCollectorEngine.ItemProperty = ourCollector.RowColor_FindProperty
                If Not myProp Is Nothing Then
                    ' A Nothing tag is passed as Nothing, which is how "no colour" reaches the
                    ' item.
                    c.SetValue_One(myProp, CType(v.Tag, VelvatorCollectorEngine.ItemValue))
                    Me.ListView_Items_ItemSelectionChanged(Nothing, Nothing)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' After confirmation, adds the collector's default row-colour property, then refreshes the
    ''' current item.
    ''' </summary>
    Private Sub SwitchOnRowColorsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SwitchOnRowColorsToolStripMenuItem.Click
        Try
            If MessageBox.Show(Me, My.Resources.CtrlItem_NoColor_AddProperty, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                Me.ourCollector.RowColor_AddDefaultProperty()
                Me.ListView_Items_ItemSelectionChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try


    End Sub

    ''' <summary>
    ''' Same action as the toolbar's New button.
    ''' </summary>
    Private Sub AddNewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewToolStripMenuItem.Click
        ToolStripButton_Item_New_Click(Me, Nothing)
    End Sub

    Private Sub DeleteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteToolStripMenuItem.Click
        ToolStripButton_Item_Delete_Click(Me, Nothing)
    End Sub

    Private Sub ImportNewPictureToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportNewPictureToolStripMenuItem.Click
        ToolStripButton_Picture_Import_Click(Me, Nothing)
    End Sub

    Private Sub DeletePictureToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePictureToolStripMenuItem1.Click
        ToolStripButton_Picture_Delete_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Creates a copy of the current item and starts renaming it. It works only in edit mode with
    ''' exactly one real item selected.
    ''' </summary>
    Private Sub AddCopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddCopyToolStripMenuItem.Click
        Try
            Dim ci As Item = Me.myGetCurrent
            If Not ci Is Nothing AndAlso ourIsEditMode Then
                ' The new item is appended to the shown list through MyOnListChanged, before its
                ' values are copied in.
                Dim x As Item = ourCollector.Items.AddNew
                x.CopyFrom(ci)
                Fill()
                ' In edit mode the last row is the placeholder, so the second to last is the
                ' appended copy.
                Dim li As ListView_Item = Me.ListView_Items.Items.Item(Me.ListView_Items.Items.Count - 2)
                li.Selected = True
                li.BeginEdit()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub AddCopyToolStripMenuItem1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddCopyToolStripMenuItem1.Click
        AddCopyToolStripMenuItem_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Removes the selected items from the shown list only. The collector keeps them, so they are
    ''' hidden, not deleted.
    ''' </summary>
    Private Sub HideToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HideToolStripMenuItem.Click
        Try


            Dim CurrentSelected As List(Of Item) = myGetSelected()
            If Not CurrentSelected Is Nothing Then
                For Each Item As Item In CurrentSelected
                    ' Items are removed from ourItems by identity.
                    Me.ourItems.Remove(Item)
                Next
                Sort()
                Me.ListView_Items_ItemSelectionChanged(Nothing, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub




#Region "Form Resizing"
    ''' <summary>
    ''' Applies the collector's saved splitter positions (only positive ones) and then lets splitter
    ''' moves be saved again.
    ''' </summary>
    Friend Sub Form_AfterShown()
        Try
            If Not m_Collector Is Nothing Then
                If m_Collector.UI_SplitterDistance3 > 0 Then
                    Me.SplitContainer1.SplitterDistance = m_Collector.UI_SplitterDistance3
                End If
                If m_Collector.UI_SplitterDistance4 > 0 Then
                    Me.SplitContainer2.SplitterDistance = m_Collector.UI_SplitterDistance4
                End If
            End If
            ' Cleared last, so the distances set above are not written straight back as if the
            ' user had moved them.
            IsBeforeShown = False
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Saves the user's splitter position into the collector once the form is shown.
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        If Not IsBeforeShown AndAlso Not m_Collector Is Nothing Then m_Collector.UI_SplitterDistance3 = SplitContainer1.SplitterDistance
    End Sub
    Private Sub SplitContainer2_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        If Not IsBeforeShown AndAlso Not m_Collector Is Nothing Then m_Collector.UI_SplitterDistance4 = SplitContainer2.SplitterDistance
    End Sub
#End Region
End Class
