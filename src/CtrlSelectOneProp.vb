' A user control for picking one filterable property from a combo box and checking some of its
' values in a tree. Setting myCollector fills the combo with filter groups, each followed by its
' indented filter properties. Choosing a property, or clearing the choice, rebuilds the tree and
' raises myGroupChanged. The tree takes one of three shapes: dates as year, month and day; numbers
' in buckets of GroupEveryN; or the property's own value hierarchy. Checking a node cascades to
' its descendants and raises mySelectValuesChanged, and myCurrentValues collects the checked value
' nodes.
Imports VelvatorCollectorEngine

Public Class CtrlSelectOneProp

    ''' <summary>
    ''' Raised after the tree is rebuilt for a newly selected property or a cleared selection, but
    ''' not when a group header is picked.
    ''' </summary>
    Public Event myGroupChanged(ByVal sender As CtrlSelectOneProp, ByVal e As System.EventArgs)
    ''' <summary>
    ''' Raised once per outermost AfterCheck, after any cascade, but not for the nested AfterCheck
    ''' events that the cascade itself triggers.
    ''' </summary>
    Public Event mySelectValuesChanged(ByVal sender As CtrlSelectOneProp, ByVal e As System.EventArgs)


    ''' <summary>
    ''' Holds exactly one of group or prop and leaves the other Nothing. The constructors reject
    ''' Nothing, so other code can test which field is set to tell a header from a property.
    ''' </summary>
    Private Class cbItem

        Public group As ItemPropertyGroup
        Public prop As ItemProperty

        Public Sub New(ByVal group As ItemPropertyGroup)
            If (group Is Nothing) Then Throw New ArgumentNullException("group")
            Me.group = group
        End Sub

        Public Sub New(ByVal prop As ItemProperty)
            If (prop Is Nothing) Then Throw New ArgumentNullException("prop")
            Me.prop = prop
        End Sub

        ''' <summary>
        ''' Group headers are shown flush left and properties are indented by three spaces, so each
        ''' property reads as a child of the header above it.
        ''' </summary>
        Public Overrides Function ToString() As String
            If (Me.group IsNot Nothing) Then
                Return Me.group.ToString
            End If
            Return ("   " & Me.prop.ToString)
        End Function
    End Class

    ''' <summary>
    ''' The only node kind that carries an ItemValue, and so the only kind addSelValue collects; it
    ''' is used for day leaves, numeric leaves and hierarchical values.
    ''' </summary>
    Private Class treeItem
        Inherits TreeNode

        Public Value As ItemValue

        Public Sub New(ByVal v As ItemValue)
            Me.Value = v
            MyBase.Text = v.ValueToString
        End Sub
    End Class

    ''' <summary>
    ''' Year or month header; its integer key orders the sorted insertion in FillValues.
    ''' </summary>
    Private Class treeItem_integer
        Inherits TreeNode

        Public value As Integer

        Public Sub New(ByVal v As Integer)
            Me.value = v
            MyBase.Text = CStr(v)
        End Sub
    End Class

    ''' <summary>
    ''' Bucket header; value is the bucket's lower bound and is used for ordering, while the text
    ''' shows the range.
    ''' </summary>
    Private Class treeItem_group
        Inherits TreeNode

        Public value As Double

        Public Sub New(ByVal v As Double, ByVal t As String)
            Me.value = v
            MyBase.Text = t
        End Sub
    End Class

    Private m_Collector As Collector
    Private m_WithoutValues As Boolean
    ''' <summary>
    ''' Re-entrancy guard, true while AfterCheck is cascading, so the AfterCheck events raised by
    ''' CheckRecur and by the parent toggle are ignored.
    ''' </summary>
    Private tvv_ac_InWork As Boolean

    Public Property myCollector() As Collector
        Get
            Return Me.m_Collector
        End Get
        Set(ByVal value As Collector)
            ' The combo is refilled on every set, so assigning Nothing empties it; colours are
            ' only applied when a collector is given.
            Me.m_Collector = value
            If (Me.m_Collector IsNot Nothing) Then
                Me.ComboBox_Properties.BackColor = Me.m_Collector.UI_ColorB
                Me.TreeView_Values.BackColor = Me.m_Collector.UI_ColorB
            End If
            Me.Fill()
        End Set
    End Property

    Public ReadOnly Property myCurrentGroup() As ItemPropertyGroup
        Get
            ' Gives the selected header itself, or the group that owns the selected property.
            If (Me.ComboBox_Properties.SelectedItem Is Nothing) Then Return Nothing
            Dim selectedItem As cbItem = DirectCast(Me.ComboBox_Properties.SelectedItem, cbItem)
            If (selectedItem.group IsNot Nothing) Then
                Return selectedItem.group
            End If
            Return selectedItem.prop.Group
        End Get
    End Property

    Public Property myCurrentProp() As ItemProperty
        Get
            If (Me.ComboBox_Properties.SelectedItem Is Nothing) Then Return Nothing
            Dim selectedItem As cbItem = DirectCast(Me.ComboBox_Properties.SelectedItem, cbItem)
            If (selectedItem.prop IsNot Nothing) Then
                Return selectedItem.prop
            End If
            Return Nothing
        End Get
        Set(ByVal Value As ItemProperty)
            ' Does nothing if Value is already selected and clears the selection for Nothing.
            ' Otherwise it finds the combo item by reference; a property missing from the list
            ' leaves the selection unchanged without error.
            Dim currentProp As ItemProperty = Me.myCurrentProp
            If ((currentProp Is Nothing) OrElse (currentProp IsNot Value)) Then
                If (Value Is Nothing) Then
                    Me.ComboBox_Properties.SelectedItem = Nothing
                    Return
                End If
                For Each current As cbItem In Me.ComboBox_Properties.Items
                    If (current.prop Is Value) Then
                        Me.ComboBox_Properties.SelectedItem = current
                        Return
                    End If
                Next
            End If
        End Set
    End Property

    ''' <summary>
    ''' Returns Nothing when nothing is selected; when a group header is selected, Prop is left
    ''' Nothing.
    ''' </summary>
    Public ReadOnly Property myCurrentValues() As ItemValuesSelected
        Get
            If (Me.myCurrentGroup Is Nothing) Then Return Nothing
            Dim vs As New ItemValuesSelected
            vs.Prop = Me.myCurrentProp
            Me.addSelValue(vs, Me.TreeView_Values.Nodes)
            Return vs
        End Get
    End Property

    ''' <summary>
    ''' Depth-first walk in tree order. Header nodes (year, month, bucket) are never added
    ''' themselves, but their children are still visited.
    ''' </summary>
    Private Sub addSelValue(ByVal ret As ItemValuesSelected, ByVal c As TreeNodeCollection)
        For Each current As TreeNode In c
            If (TypeOf current Is treeItem) Then
                Dim item As treeItem = DirectCast(current, treeItem)
                If (item.Checked AndAlso (item.Value IsNot Nothing)) Then
                    ret.Values.Add(item.Value)
                End If
            End If
            If (current.Nodes.Count > 0) Then
                Me.addSelValue(ret, current.Nodes)
            End If
        Next
    End Sub

    Public Property myWithoutValues() As Boolean
        Get
            Return Me.m_WithoutValues
        End Get
        Set(ByVal Value As Boolean)
            ' The height changes only when the value actually changes, so setting the same value
            ' twice does not change it by the tree height twice.
            If (Value <> Me.m_WithoutValues) Then
                Me.m_WithoutValues = Value
                Me.TreeView_Values.Visible = Not Value
                Me.ToolStripButton_Delete.Visible = Not Value
                If Value Then
                    ' The height moves by the tree's current height, so the tree must keep the
                    ' same height between toggles for the control to return to its earlier size.
                    Height -= Me.TreeView_Values.Height
                    Me.ToolStripLabel_Caption.Text = My.Resources.CtrlSelectOneProp_NewFilter
                Else
                    Height += Me.TreeView_Values.Height
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' Only groups with IsForFilter are listed, each directly followed by its own IsForFilter
    ''' properties. A filter group with no filterable property still appears as a header.
    ''' BeginUpdate and EndUpdate stop repainting during the refill.
    ''' </summary>
    Private Sub Fill()
        Me.ComboBox_Properties.BeginUpdate()
        Me.ComboBox_Properties.Items.Clear()
        If (Me.m_Collector IsNot Nothing) Then
            For Each group As ItemPropertyGroup In Me.m_Collector.ItemPropertyGroups
                If group.IsForFilter Then
                    Me.ComboBox_Properties.Items.Add(New cbItem(group))
                    For Each current As ItemProperty In group.Properties
                        If current.IsForFilter Then
                            Me.ComboBox_Properties.Items.Add(New cbItem(current))
                        End If
                    Next
                End If
            Next
        End If
        Me.ComboBox_Properties.EndUpdate()
    End Sub

    ''' <summary>
    ''' Selecting a group header matches neither branch, so the tree keeps the values of the earlier
    ''' property and no event is raised.
    ''' </summary>
    Private Sub ComboBox_Properties_SelectedValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Properties.SelectedValueChanged
        If (Me.ComboBox_Properties.SelectedItem Is Nothing) Then
            Me.FillValues()
            RaiseEvent myGroupChanged(Me, New EventArgs)
        ElseIf (DirectCast(Me.ComboBox_Properties.SelectedItem, cbItem).prop IsNot Nothing) Then
            Me.FillValues()
            RaiseEvent myGroupChanged(Me, New EventArgs)
        End If
    End Sub

    Private Sub FillValues()
        Me.TreeView_Values.BeginUpdate()
        Me.TreeView_Values.Nodes.Clear()
        Dim current As ItemProperty = Me.myCurrentProp
        If (current IsNot Nothing) Then
            ' Each date is placed under year, then month, then day, and every level is kept in
            ' ascending order. At each level the scan finds the first node whose key is at least
            ' the new key: if there is none the node is appended, if it is larger a new node is
            ' inserted before it, and if it is equal it is reused. Example: months 3 and 7 exist
            ' and a value falls in month 5; the scan stops at 7, which is larger, so 5 goes before
            ' it, giving 3, 5, 7.
            If (current.Type = ItemPropertyTypes.DateTime) Then
                Dim currentYear As Integer
                Dim currentMonth As Integer
                Dim today As DateTime = DateTime.Today
                currentYear = today.Year
                today = DateTime.Today
                currentMonth = today.Month
                For Each item As ItemValue In current.Values
                    Dim year As Integer
                    Dim month As Integer
                    Dim valueData As DateTime = item.ValueData
                    year = valueData.Year
                    month = valueData.Month
                    Dim node As treeItem_integer = Nothing
                    Dim level2 As treeItem_integer
                    Dim level3 As treeItem
                    ' Every root node in this branch is a treeItem_integer because the tree was
                    ' cleared above, so the typed loop variable matches.
                    For Each yearNode As treeItem_integer In Me.TreeView_Values.Nodes
                        If (yearNode.value >= year) Then
                            node = yearNode
                            Exit For
                        End If
                    Next
                    If (node Is Nothing) Then
                        node = New treeItem_integer(year)
                        Me.TreeView_Values.Nodes.Add(node)
                    ElseIf (node.value > year) Then
                        Dim newYearNode As New treeItem_integer(year)
                        Me.TreeView_Values.Nodes.Insert(Me.TreeView_Values.Nodes.IndexOf(node), newYearNode)
                        node = newYearNode
                    End If
                    level2 = Nothing
                    For Each monthNode As treeItem_integer In node.Nodes
                        If (monthNode.value >= month) Then
                            level2 = monthNode
                            Exit For
                        End If
                    Next
                    If (level2 Is Nothing) Then
                        level2 = New treeItem_integer(month)
                        node.Nodes.Add(level2)
                    ElseIf (level2.value > month) Then
                        Dim newMonthNode As New treeItem_integer(month)
                        node.Nodes.Insert(node.Nodes.IndexOf(level2), newMonthNode)
                        level2 = newMonthNode
                    End If
                    level3 = Nothing
                    For Each dayNode As treeItem In level2.Nodes
                        ' Whole DateTime values are compared, so a later item with exactly the
                        ' same ValueData reuses the existing day node and gets no node of its own.
                        If (Date.Compare(dayNode.Value.ValueData, valueData) >= 0) Then
                            level3 = dayNode
                            Exit For
                        End If
                    Next
                    If (level3 Is Nothing) Then
                        level3 = New treeItem(item)
                        level2.Nodes.Add(level3)
                    ElseIf (Date.Compare(level3.Value.ValueData, valueData) > 0) Then
                        Dim newDayNode As New treeItem(item)
                        level2.Nodes.Insert(level2.Nodes.IndexOf(level3), newDayNode)
                        level3 = newDayNode
                    End If
                    ' The year and month of today are expanded. A month with today's month number
                    ' is expanded in every year, but it only shows where its year is expanded.
                    If (node.value = currentYear) Then
                        node.Expand()
                    End If
                    If (level2.value = currentMonth) Then
                        level2.Expand()
                    End If
                Next
            ElseIf ((current.Type <> ItemPropertyTypes.Text) AndAlso (current.Type <> ItemPropertyTypes.Tree) AndAlso (current.GroupEveryN > 0)) Then
                For Each item As ItemValue In current.Values
                    Dim valueDouble As Double = item.ValueDouble
                    ' Example: value 37 with GroupEveryN 10 gives 37 Mod 10 = 7, so start 30 and
                    ' text "30...40". For -3, VB's Mod keeps the dividend's sign, so -3 Mod 10 =
                    ' -3 and the start is 0.
                    Dim groupStart As Double = valueDouble - (valueDouble Mod current.GroupEveryN)
                    Dim t As String = (CStr(groupStart) & "..." & CStr(groupStart + current.GroupEveryN))
                    Dim groupNode As treeItem_group = Nothing
                    Dim valueNode As treeItem
                    For Each existingGroup As treeItem_group In Me.TreeView_Values.Nodes
                        If (existingGroup.value >= groupStart) Then
                            groupNode = existingGroup
                            Exit For
                        End If
                    Next
                    If (groupNode Is Nothing) Then
                        groupNode = New treeItem_group(groupStart, t)
                        Me.TreeView_Values.Nodes.Add(groupNode)
                    ElseIf (groupNode.value > groupStart) Then
                        Dim newGroupNode As New treeItem_group(groupStart, t)
                        Me.TreeView_Values.Nodes.Insert(Me.TreeView_Values.Nodes.IndexOf(groupNode), newGroupNode)
                        groupNode = newGroupNode
                    End If
                    valueNode = Nothing
                    For Each existingValue As treeItem In groupNode.Nodes
                        ' Buckets use the same first-at-least-key scan as the dates. An equal
                        ' ValueDouble reuses the existing leaf, so a second item with the same
                        ' number gets no node.
                        If (existingValue.Value.ValueDouble >= valueDouble) Then
                            valueNode = existingValue
                            Exit For
                        End If
                    Next
                    If (valueNode Is Nothing) Then
                        valueNode = New treeItem(item)
                        groupNode.Nodes.Add(valueNode)
                    ElseIf (valueNode.Value.ValueDouble > valueDouble) Then
                        Dim newValueNode As New treeItem(item)
                        groupNode.Nodes.Insert(groupNode.Nodes.IndexOf(valueNode), newValueNode)
                        valueNode = newValueNode
                    End If
                Next
            Else
                ' All other cases show the property's main values as roots, with each value's
                ' children nested recursively in list order.
                For Each item As ItemValue In current.ValuesMain
                    Dim node As New treeItem(item)
                    Me.TreeView_Values.Nodes.Add(node)
                    If (item.Children.Count > 0) Then
                        Me.addSubValues(node, item.Children)
                    End If
                Next
            End If
        End If
        Me.TreeView_Values.EndUpdate()
    End Sub

    ''' <summary>
    ''' Recurses once per level of Children, so the tree depth mirrors the value hierarchy.
    ''' </summary>
    Private Sub addSubValues(ByVal tn As TreeNode, ByVal l As ItemValue_List)
        For Each current As ItemValue In l
            Dim node As New treeItem(current)
            tn.Nodes.Add(node)
            If (current.Children.Count > 0) Then
                Me.addSubValues(node, current.Children)
            End If
        Next
    End Sub

    Private Sub ToolStripButton_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Delete.Click
        Try
            ' Clearing the selection goes through SelectedValueChanged, which empties the tree and
            ' raises myGroupChanged; an exception thrown from there is shown in a message box.
            Me.ComboBox_Properties.SelectedItem = Nothing
        Catch exception As Exception
            MessageBox.Show(Me, exception.Message)
        End Try
    End Sub

    ''' <summary>
    ''' For a collapsed node or a header with children, all descendants take the node's new state.
    ''' For an expanded treeItem, repeated clicks on parent P cycle through: none, then P and all
    ''' children, then P alone, then the children alone, then none again. Nodes without children
    ''' only raise the event.
    ''' </summary>
    Private Sub TreeView_Values_AfterCheck(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView_Values.AfterCheck
        If Not Me.tvv_ac_InWork Then
            Dim allChecked As Boolean
            Try
                Me.tvv_ac_InWork = True
                If (e.Node.Nodes.Count > 0) Then
                    If (e.Node.IsExpanded AndAlso (TypeOf e.Node Is treeItem)) Then
                        allChecked = True
                        For Each child As treeItem In e.Node.Nodes
                            If Not child.Checked Then
                                allChecked = False
                                Exit For
                            End If
                        Next
                        If allChecked Then
                            Me.CheckRecur(e.Node, False)
                            ' Flips the node back after its descendants were cleared, which is
                            ' what moves the cycle from "all" to "P alone" and from "children
                            ' alone" to "none".
                            e.Node.Checked = Not e.Node.Checked
                        Else
                            Me.CheckRecur(e.Node, True)
                        End If
                    Else
                        Me.CheckRecur(e.Node, e.Node.Checked)
                    End If
                End If
            Finally
                ' Resets in Finally so a failure during the cascade does not leave later check
                ' events ignored.
                Me.tvv_ac_InWork = False
            End Try
            RaiseEvent mySelectValuesChanged(Me, New EventArgs)
        End If
    End Sub

    ''' <summary>
    ''' Sets every descendant but not the parent itself; the AfterCheck raised for each one is
    ''' ignored because tvv_ac_InWork is set.
    ''' </summary>
    Private Sub CheckRecur(ByVal parent As TreeNode, ByVal state As Boolean)
        For Each current As TreeNode In parent.Nodes
            current.Checked = state
            If (current.Nodes.Count > 0) Then
                Me.CheckRecur(current, state)
            End If
        Next
    End Sub

End Class
