' Shows a collector's items in a three-part layout. A filter selector, a search box and a
' match-mode combo feed Collector.Items_GetFiltered, and the result goes to the item list control.
' The list's current items fill the PropertyGrid, and its statistics are written into the status
' strip. Assigning myCollector wires the read-only event, colours and start-up filters, then
' refilters. Splitter positions are restored from the collector when the form is shown, and later
' moves are saved back to it.
Option Explicit On
Option Strict On

Public Class Form_Items

    ''' <summary>
    ''' Speicher wenn DerSplitter bewegt wird
    ''' </summary>
    Private IsBeforeShown As Boolean = True

#Region "Eigenschaften"

    ''' <summary>
    ''' The visible state is the inverse of Panel1Collapsed, so setting False collapses the left
    ''' panel.
    ''' </summary>
    Public Property OurShowLeft() As Boolean
        Get
            Return Not Me.SplitContainer1.Panel1Collapsed
        End Get
        Set(ByVal value As Boolean)
            Me.SplitContainer1.Panel1Collapsed = Not value
        End Set
    End Property

    ''' <summary>
    ''' The right side is Panel2 of SplitContainer2, not of SplitContainer1.
    ''' </summary>
    Public Property OurShowRight() As Boolean
        Get
            Return Not Me.SplitContainer2.Panel2Collapsed
        End Get
        Set(ByVal value As Boolean)
            Me.SplitContainer2.Panel2Collapsed = Not value
        End Set
    End Property

    ''' <summary>
    ''' Geladenes Collector
    ''' </summary>
    Private m_Collector As VelvatorCollectorEngine.Collector

    ''' <summary>
    ''' Collector dem Anzeigefeld zuweisen und initialisieren
    ''' </summary>
    Public Property myCollector() As VelvatorCollectorEngine.Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As VelvatorCollectorEngine.Collector)

            'release Event
            If Not m_Collector Is Nothing Then
                ' Unhooks from the previous collector before replacing it, so that collector's
                ' read-only changes no longer reach this form.
                RemoveHandler m_Collector.OnIsReadOnlyChanged, AddressOf OnIsReadOnlyChanged
            End If

            m_Collector = value

            ' Passed on even when value is Nothing, so the child controls drop their reference
            ' too.
            CtrlItem_Items.ourCollector = value
            Me.CtrlSelect.myCollector = value

            If Not m_Collector Is Nothing Then
                'Event
                AddHandler m_Collector.OnIsReadOnlyChanged, AddressOf OnIsReadOnlyChanged
                Me.BackColor = m_Collector.UI_ColorBack
                Me.PropertyGrid1.HelpBackColor = m_Collector.UI_ColorA
                Me.PropertyGrid1.ViewBackColor = m_Collector.UI_ColorB
                'Filter hinzufügen
                For Each ItemPropertyGroup As VelvatorCollectorEngine.ItemPropertyGroup In m_Collector.ItemPropertyGroups
                    For Each IP As VelvatorCollectorEngine.ItemProperty In ItemPropertyGroup.Properties
                        If IP.ShowFilterOnStart Then
                            Me.CtrlSelect.myAddFilter(IP)
                        End If
                    Next
                Next
            End If

            'Default = Contains
            Me.Search_ComboBox.SelectedIndex = VelvatorCollectorEngine.Collector.FilterOptions.Contains
            ' Applies the new collector's read-only state, then refilters explicitly, because
            ' resetting the combo index raises SelectedIndexChanged only when the index actually
            ' changes.
            OnIsReadOnlyChanged(Me)
            CtrlSelect_mySelectValuesChanged(Nothing, Nothing)
        End Set
    End Property

    ''' <summary>
    ''' Geladene Items
    ''' </summary>
    Public ReadOnly Property myItems() As List(Of VelvatorCollectorEngine.Item)
        Get
            ' The list held by the item control, which is the last filtered result set by
            ' CtrlSelect_mySelectValuesChanged.
            Return Me.CtrlItem_Items.ourItems
        End Get
    End Property


#End Region

#Region "MDIForm_Item"

    ''' <summary>
    ''' Vorallem um der Eigenschaften Anzeige ein eigenes Tab zu zu ordnen
    ''' </summary>
    Private Sub Form_Items_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Registers the item property tab type with global scope, so the grid offers it as an
        ' extra toolbar tab.
        Me.PropertyGrid1.PropertyTabs.AddTabType(GetType(SyriLin.ItemProperty_Tab), ComponentModel.PropertyTabScope.Global)
    End Sub

    ''' <summary>
    ''' Splitter-Positionen wiederherstellen
    ''' </summary>
    Private Sub Form_Items_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            If Not m_Collector Is Nothing Then
                ' A stored distance of zero or less counts as not saved, and the designer layout
                ' is kept.
                If m_Collector.UI_SplitterDistance1 > 0 Then
                    Me.SplitContainer1.SplitterDistance = m_Collector.UI_SplitterDistance1
                End If
                If m_Collector.UI_SplitterDistance2 > 0 Then
                    Me.SplitContainer2.SplitterDistance = m_Collector.UI_SplitterDistance2
                End If
            End If
            Me.IsBeforeShown = False
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

        ' Runs after the try block, whether or not restoring the splitters failed.
        Me.CtrlItem_Items.Form_AfterShown()

    End Sub

    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Assigning Nothing unhooks the read-only handler, clears both child controls and empties
        ' the item list through the refilter path.
        Me.myCollector = Nothing
        MyBase.OnClosed(e)
    End Sub

    ''' <summary>
    ''' PropertyGrid aktualisieren
    ''' </summary>
    Private Sub CtrlItem_Items_myOnCurrentChangeEvent(ByVal caller As Object, ByVal current() As VelvatorCollectorEngine.Item, ByVal OnlyChangedName As Boolean) Handles CtrlItem_Items.ourOnCurrentChangeEvent
        Try
            ' An empty array or a Nothing first element clears the grid. Otherwise all items go in
            ' as SelectedObjects, so the grid shows their shared properties. Any exception here is
            ' swallowed.
            If current.GetLength(0) = 0 OrElse current(0) Is Nothing Then
                Me.PropertyGrid1.SelectedObject = Nothing
            Else
                Me.PropertyGrid1.SelectedObjects = current
            End If
        Catch ex As Exception

        End Try

        'Eigenschaften Tab anzeigen wenn ein Item aktiviert wird
        If current.GetLength(0) = 1 Then
            For Each ctrl As Control In Me.PropertyGrid1.Controls
                If TypeOf ctrl Is ToolStrip Then
                    For Each o As Object In CType(ctrl, ToolStrip).Items
                        If TypeOf o Is ToolStripButton Then
                            Dim Btn As ToolStripButton = CType(o, ToolStripButton)
                            If Btn.Text = My.Resources.Item_PropertyTab_TabName Then
                                If Not Btn.Checked Then
                                    Btn.PerformClick()
                                End If
                            End If
                        End If
                    Next
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Statistik in die StatusStrip schreiben
    ''' </summary>
    Private Sub CtrlItem_Items_myOnStatisticChanged(ByVal caller As Object, ByVal Stat As SyriLin.Items_Ctrl.Statistic) Handles CtrlItem_Items.ourOnStatisticChanged

        Dim BufferText As String
        'All Items: x
        BufferText = Me.ToolStripStatusLabel_AllItems.Text

        ' Each label keeps its text up to and including the first separator and appends the new
        ' value. For example, "All Items: 12" with NoOfAllItems 15 becomes "All Items: 15".
        ' Without a ':' the index is -1, the prefix is empty and the text becomes " 15".
        BufferText = BufferText.Substring(0, BufferText.IndexOf(":"c) + 1) & " " & CStr(Stat.NoOfAllItems)
        Me.ToolStripStatusLabel_AllItems.Text = BufferText

        'Show Items: x
        BufferText = Me.ToolStripStatusLabel_ShowItem.Text

        BufferText = BufferText.Substring(0, BufferText.IndexOf(":"c) + 1) & " " & CStr(Stat.NoOfSelectedItems)
        Me.ToolStripStatusLabel_ShowItem.Text = BufferText

        'u.s.w
        BufferText = Me.ToolStripStatus_SelectedColumn.Text

        ' The column name is appended only when IsSumEtc; otherwise the label is cut back to its
        ' prefix, which hides stale values.
        BufferText = BufferText.Substring(0, BufferText.IndexOf(":"c) + 1)

        If Stat.IsSumEtc Then
            BufferText = BufferText & " " & Stat.SelectedColumn
        End If

        Me.ToolStripStatus_SelectedColumn.Text = BufferText

        'u.s.w
        BufferText = Me.ToolStripStatusLabel_Count.Text

        ' The count, sum and average labels split at '=' instead of ':'. "Sum = 3" becomes "Sum
        ' =", then "Sum = 7.5" for a sum of 7.5.
        BufferText = BufferText.Substring(0, BufferText.IndexOf("="c) + 1)

        If Stat.IsSumEtc Then
            BufferText = BufferText & " " & CStr(Stat.SelectedItems_Count)
        End If

        Me.ToolStripStatusLabel_Count.Text = BufferText

        'u.s.w
        BufferText = Me.ToolStripStatusLabel_Sum.Text

        BufferText = BufferText.Substring(0, BufferText.IndexOf("="c) + 1)

        If Stat.IsSumEtc Then
            ' "G" is general numeric format, the shorter of fixed and scientific notation.
            BufferText = BufferText & " " & Stat.SelectedItems_Sum.ToString("G")
        End If

        Me.ToolStripStatusLabel_Sum.Text = BufferText

        'u.s.w
        BufferText = Me.ToolStripStatusLabel_Avg.Text

        BufferText = BufferText.Substring(0, BufferText.IndexOf("="c) + 1)

        If Stat.IsSumEtc Then
            BufferText = BufferText & " " & Stat.SelectedItems_Avg.ToString("G")
        End If

        Me.ToolStripStatusLabel_Avg.Text = BufferText

    End Sub

    ''' <summary>
    ''' Collector ist Lese oder Schreibgeschützt
    ''' </summary>
    Private Sub OnIsReadOnlyChanged(ByVal sender As Object)
        ' ReadOnly Mode
        If Not Me.myCollector Is Nothing Then
            ' Edit mode is the inverse of IsReadOnly. With no collector, the current mode is left
            ' unchanged.
            CtrlItem_Items.ourIsEditMode = Not Me.myCollector.IsReadOnly
        End If
    End Sub

    ''' <summary>
    ''' Items nach Filter Darstellen
    ''' </summary>
    Private Sub CtrlSelect_mySelectValuesChanged(ByVal sender As CtrlSelectOneProp, ByVal e As System.EventArgs) Handles CtrlSelect.mySelectValuesChanged
        If Not m_Collector Is Nothing Then
            ' The combo index is cast straight to FilterOptions, so the combo's item order has to
            ' match the enum's order. Sender and e are never read, which lets other handlers call
            ' this with Nothing.
            CtrlItem_Items.ourItems = m_Collector.Items_GetFiltered(Me.CtrlSelect.myCurrentValues, Me.Search_TextBox.Text, CType(Me.Search_ComboBox.SelectedIndex, VelvatorCollectorEngine.Collector.FilterOptions))
        Else
            ' With no collector, the item list is cleared rather than left showing old items.
            CtrlItem_Items.ourItems = Nothing
        End If
    End Sub

    ''' <summary>
    ''' PropertyGrid: Description
    ''' </summary>
    Private Sub PropertyGrid1_PropertyValueChanged(ByVal s As System.Object, ByVal e As System.Windows.Forms.PropertyValueChangedEventArgs) Handles PropertyGrid1.PropertyValueChanged
        ' Only a change to the property named "Description" refreshes the list's description
        ' display; other grid edits do not.
        If Not (e Is Nothing) AndAlso Not (e.ChangedItem Is Nothing) AndAlso Not (e.ChangedItem.PropertyDescriptor Is Nothing) AndAlso (e.ChangedItem.PropertyDescriptor.Name = "Description") Then
            CtrlItem_Items.RefreshDescription()
        End If
    End Sub

    ''' <summary>
    ''' Speicher wenn DerSplitter bewegt wird
    ''' </summary>
    Private Sub SplitContainer1_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer1.SplitterMoved
        ' Ignores moves before Shown has finished and when no collector is loaded.
        If Not Me.IsBeforeShown AndAlso Not m_Collector Is Nothing Then
            m_Collector.UI_SplitterDistance1 = Me.SplitContainer1.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' Speicher wenn DerSplitter bewegt wird
    ''' </summary>
    Private Sub SplitContainer2_SplitterMoved(ByVal sender As System.Object, ByVal e As System.Windows.Forms.SplitterEventArgs) Handles SplitContainer2.SplitterMoved
        If Not Me.IsBeforeShown AndAlso Not m_Collector Is Nothing Then
            m_Collector.UI_SplitterDistance2 = Me.SplitContainer2.SplitterDistance
        End If
    End Sub

    ''' <summary>
    ''' Items neu anzeigen
    ''' </summary>
    Private Sub Search_TextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search_TextBox.TextChanged
        ' Every keystroke refilters the item list with the current search text.
        CtrlSelect_mySelectValuesChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Items neu anzeigen
    ''' </summary>
    Private Sub Search_ComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Search_ComboBox.SelectedIndexChanged
        ' Changing the match mode refilters with the same selector values and search text.
        CtrlSelect_mySelectValuesChanged(Nothing, Nothing)
    End Sub

#End Region

End Class
