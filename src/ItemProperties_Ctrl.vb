Imports VelvatorCollectorEngine

''' <summary>
''' Tree of the property groups and their properties. In edit mode groups and properties are added,
''' renamed by label edit and deleted here; outside it the tree only shows them. Properties, and
''' the item's Name field when shown, are dragged from here into the report designer.
''' </summary>
Public Class ItemProperties_Ctrl

    ''' <summary>
    ''' current is the Tag of the node involved: an ItemPropertyGroup, an ItemProperty, a
    ''' SpecialItemTypes value, or Nothing when nothing is selected. OnlyChangedName is True only
    ''' after a label edit.
    ''' </summary>
    Public Event MyOnCurrentChangeEvent(ByVal caller As Object, ByVal current As Object, ByVal OnlyChangedName As Boolean)

    Private m_ItemPropertyGroups As ItemPropertyGroup_List
    Private m_IsEditMode As Boolean = True
    Private m_ShowNameField As Boolean

    Public Sub New()
        InitializeComponent()
        ' The setter runs here whatever the field's initial value, so the toolbar starts hidden
        ' and label editing starts off.
        OurIsEditMode = False
    End Sub

    Public Property OurEnableDrag() As Boolean
    Public Property OurShowNameField() As Boolean
        Get
            Return m_ShowNameField
        End Get
        Set(ByVal value As Boolean)
            m_ShowNameField = value
            ' Every change rebuilds the whole tree, so the selection and any edit in progress are
            ' lost.
            Fill()
        End Set
    End Property

    Public Property OurItemPropertyGroups() As ItemPropertyGroup_List
        Get
            Return m_ItemPropertyGroups
        End Get
        Set(ByVal value As ItemPropertyGroup_List)
            m_ItemPropertyGroups = value
            Fill()
        End Set
    End Property

    Public Property OurIsEditMode() As Boolean
        Get
            Return m_IsEditMode
        End Get
        Set(ByVal value As Boolean)
            m_IsEditMode = value
            For Each b As ToolStripItem In ToolStrip1.Items
                b.Visible = value
                b.Enabled = value
            Next
            ' Label editing follows edit mode. AfterLabelEdit checks the mode again as well.
            TreeView_Properties.LabelEdit = value
        End Set
    End Property

    Private Sub Fill()
        TreeView_Properties.Nodes.Clear()
        ' With no groups assigned, the tree stays empty and no Name field node is added.
        If m_ItemPropertyGroups Is Nothing Then Exit Sub
        ' The Name field node is added first at the top level and has no children. Delete and
        ' label edit refuse it by its SpecialItemTypes tag.
        If m_ShowNameField Then AddNode(TreeView_Properties.Nodes, ReportItem.SpecialItemTypes.Name)
        For Each g As ItemPropertyGroup In m_ItemPropertyGroups
            Dim gn As TreeNode = AddNode(TreeView_Properties.Nodes, g)
            For Each p As ItemProperty In g.Properties
                AddNode(gn.Nodes, p)
            Next
        Next
        TreeView_Properties.ExpandAll()
    End Sub

    Private Shared Function AddNode(ByVal nodes As TreeNodeCollection, ByVal o As Object) As TreeNode
        ' The node text is taken from ToString once. Names changed elsewhere show only after Fill
        ' or the Enter handler runs again.
        Dim n As TreeNode = nodes.Add(o.ToString)
        n.Tag = o
        Return n
    End Function

    ''' <summary>
    ''' Selects the new node and lets the user name it at once.
    ''' </summary>
    Private Sub StartEdit(ByVal n As TreeNode)
        n.EnsureVisible()
        TreeView_Properties.SelectedNode = n
        ' BeginEdit is skipped while the tree is not visible; the node is still selected.
        If TreeView_Properties.Visible Then n.BeginEdit()
    End Sub

    Private Sub ToolStripButton_NewGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_NewGroup.Click
        If Not m_IsEditMode OrElse m_ItemPropertyGroups Is Nothing Then Exit Sub
        Dim g As New ItemPropertyGroup With {.Name = My.Resources.CtrlItemProperties_NewGroup}
        m_ItemPropertyGroups.Add(g)
        ' The new group is appended to both the list and the tree, so node order keeps matching
        ' list order, after the Name field node when it is shown.
        StartEdit(AddNode(TreeView_Properties.Nodes, g))
    End Sub

    ''' <summary>
    ''' Adds a property to the selected group, or to the group of the selected property.
    ''' </summary>
    Private Sub ToolStripButton_NewProperty_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_NewProperty.Click
        Dim gn As TreeNode = TreeView_Properties.SelectedNode
        If Not m_IsEditMode OrElse gn Is Nothing Then Exit Sub
        ' The tree has two levels, so a property node's parent is its group node.
        If gn.Parent IsNot Nothing Then gn = gn.Parent
        ' The Name field node is top level but is not tagged with a group, so selecting it adds
        ' nothing.
        If Not TypeOf gn.Tag Is ItemPropertyGroup Then Exit Sub
        Dim p As New ItemProperty With {.Name = My.Resources.CtrlItemProperties_NewProperty}
        DirectCast(gn.Tag, ItemPropertyGroup).Properties.Add(p)
        StartEdit(AddNode(gn.Nodes, p))
    End Sub

    Private Sub ToolStripButton_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Delete.Click
        Dim n As TreeNode = TreeView_Properties.SelectedNode
        If Not m_IsEditMode OrElse n Is Nothing OrElse TypeOf n.Tag Is ReportItem.SpecialItemTypes Then Exit Sub
        Dim q As String = My.Resources.CtrlItemProperties_DeleteProperty
        ' The confirmation text depends on whether a group or a property is about to go.
        If TypeOf n.Tag Is ItemPropertyGroup Then q = My.Resources.CtrlItemProperties_DeleteGroup
        If MessageBox.Show(Me, q, "", MessageBoxButtons.YesNo) = DialogResult.Yes Then DeleteSelected()
    End Sub

    ''' <summary>
    ''' Removes the selected group or property from the collection, after the user agreed.
    ''' </summary>
    Friend Sub DeleteSelected()
        Dim n As TreeNode = TreeView_Properties.SelectedNode
        ' The guards are repeated because this method is Friend and can be called without going
        ' through the button handler.
        If Not m_IsEditMode OrElse n Is Nothing OrElse TypeOf n.Tag Is ReportItem.SpecialItemTypes Then Exit Sub
        If TypeOf n.Tag Is ItemPropertyGroup Then
            m_ItemPropertyGroups.Remove(DirectCast(n.Tag, ItemPropertyGroup))
        Else
            ' A property node's parent tag is the group that owns it, so the property is removed
            ' from that group's list.
            DirectCast(n.Parent.Tag, ItemPropertyGroup).Properties.Remove(DirectCast(n.Tag, ItemProperty))
        End If
        n.Remove()
        ' After the removal, this reports whichever node the tree now has selected, or Nothing
        ' when none is.
        RaiseEvent MyOnCurrentChangeEvent(Me, If(TreeView_Properties.SelectedNode Is Nothing, Nothing, TreeView_Properties.SelectedNode.Tag), False)
    End Sub

    Private Sub TreeView_Properties_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles TreeView_Properties.AfterLabelEdit
        ' Label is Nothing when the user cancels or leaves the text unchanged, and then nothing is
        ' written.
        If e.Label Is Nothing OrElse Not m_IsEditMode Then Exit Sub
        If TypeOf e.Node.Tag Is ItemPropertyGroup Then
            DirectCast(e.Node.Tag, ItemPropertyGroup).Name = e.Label
        ElseIf TypeOf e.Node.Tag Is ItemProperty Then
            DirectCast(e.Node.Tag, ItemProperty).Name = e.Label
        Else
            ' Cancelling makes the Name field node's text revert, since it has nothing to rename.
            e.CancelEdit = True
            Exit Sub
        End If
        RaiseEvent MyOnCurrentChangeEvent(Me, e.Node.Tag, True)
    End Sub

    Private Sub TreeView_Properties_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView_Properties.AfterSelect
        RaiseEvent MyOnCurrentChangeEvent(Me, e.Node.Tag, False)
    End Sub

    Private Sub TreeView_Properties_ItemDrag(ByVal sender As Object, ByVal e As ItemDragEventArgs) Handles TreeView_Properties.ItemDrag
        Dim tag As Object = DirectCast(e.Item, TreeNode).Tag
        If TypeOf tag Is ItemProperty Then
            ' A property is dragged as its own object. The Name field goes under its own format
            ' name, so a drop target can tell the two apart. Dragging works in and out of edit
            ' mode.
            DoDragDrop(New DataObject(tag), DragDropEffects.Copy)
        ElseIf TypeOf tag Is ReportItem.SpecialItemTypes Then
            DoDragDrop(New DataObject("VelvatorCollectorEngine.SpecialProperty", tag), DragDropEffects.Copy)
        End If
    End Sub

    ''' <summary>
    ''' Names changed in the property grid show when the user comes back to the tree.
    ''' </summary>
    Private Sub TreeView_Properties_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TreeView_Properties.Enter
        ' Only two levels are refreshed: top-level nodes and their children. That covers groups,
        ' their properties and the Name field node.
        For Each gn As TreeNode In TreeView_Properties.Nodes
            gn.Text = gn.Tag.ToString
            For Each pn As TreeNode In gn.Nodes
                pn.Text = pn.Tag.ToString
            Next
        Next
    End Sub
End Class
