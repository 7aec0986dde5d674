Imports VelvatorCollectorEngine

''' <summary>
''' Tree of one property's values and their sub-values. In edit mode values are added, renamed by
''' label edit and deleted here; outside it the tree only shows them.
''' </summary>
Public Class ItemValues_Ctrl

    Public Event MyOnCurrentChangeEvent(ByVal caller As Object, ByVal current As Object, ByVal OnlyChangedName As Boolean)

    Private m_ItemProperty As ItemProperty
    Private m_IsEditMode As Boolean = True

    Public Sub New()
        InitializeComponent()
        MyIsEditMode = False
    End Sub

    Public Property myItemProperty() As ItemProperty
        Get
            Return m_ItemProperty
        End Get
        Set(ByVal value As ItemProperty)
            m_ItemProperty = value
            TreeView_Values.Nodes.Clear()
            If m_ItemProperty IsNot Nothing Then Fill(TreeView_Values.Nodes, m_ItemProperty.ValuesMain)
            TreeView_Values.ExpandAll()
        End Set
    End Property

    Public Property MyIsEditMode() As Boolean
        Get
            Return m_IsEditMode
        End Get
        Set(ByVal value As Boolean)
            m_IsEditMode = value
            For Each b As ToolStripItem In ToolStrip1.Items
                b.Visible = value
                b.Enabled = value
            Next
            TreeView_Values.LabelEdit = value
        End Set
    End Property

    Private Sub Fill(ByVal nodes As TreeNodeCollection, ByVal values As ItemValue_List)
        For Each v As ItemValue In values
            Fill(AddNode(nodes, v).Nodes, v.Children)
        Next
    End Sub

    Private Shared Function AddNode(ByVal nodes As TreeNodeCollection, ByVal v As ItemValue) As TreeNode
        Dim n As TreeNode = nodes.Add(v.ToString)
        n.Tag = v
        Return n
    End Function

    ''' <summary>
    ''' Adds a value to the list, selects it and lets the user name it at once.
    ''' </summary>
    Private Sub AddValue(ByVal values As ItemValue_List, ByVal nodes As TreeNodeCollection, ByVal text As String)
        Dim v As New ItemValue
        values.Add(v)
        v.Value = text
        Dim n As TreeNode = AddNode(nodes, v)
        n.EnsureVisible()
        TreeView_Values.SelectedNode = n
        If TreeView_Values.Visible Then n.BeginEdit()
    End Sub

    Private Sub ToolStripButton_NewValue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_NewValue.Click
        If Not m_IsEditMode OrElse m_ItemProperty Is Nothing Then Exit Sub
        AddValue(m_ItemProperty.ValuesMain, TreeView_Values.Nodes, My.Resources.CtrlItemValues_NewValue)
    End Sub

    Private Sub ToolStripButton_NewSubValue_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_NewSubValue.Click
        Dim n As TreeNode = TreeView_Values.SelectedNode
        If Not m_IsEditMode OrElse n Is Nothing Then Exit Sub
        AddValue(DirectCast(n.Tag, ItemValue).Children, n.Nodes, My.Resources.CtrlItemValues_NewSubValue)
    End Sub

    Private Sub ToolStripButton_Delete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton_Delete.Click
        If Not m_IsEditMode OrElse TreeView_Values.SelectedNode Is Nothing Then Exit Sub
        If MessageBox.Show(Me, My.Resources.CtrlItemValues_Delete, "", MessageBoxButtons.YesNo) = DialogResult.Yes Then DeleteSelected()
    End Sub

    ''' <summary>
    ''' Removes the selected value with its sub-values, after the user agreed.
    ''' </summary>
    Friend Sub DeleteSelected()
        Dim n As TreeNode = TreeView_Values.SelectedNode
        If Not m_IsEditMode OrElse n Is Nothing Then Exit Sub
        Dim v As ItemValue = DirectCast(n.Tag, ItemValue)
        If n.Parent Is Nothing Then
            m_ItemProperty.ValuesMain.Remove(v)
        Else
            DirectCast(n.Parent.Tag, ItemValue).Children.Remove(v)
        End If
        n.Remove()
        RaiseEvent MyOnCurrentChangeEvent(Me, If(TreeView_Values.SelectedNode Is Nothing, Nothing, TreeView_Values.SelectedNode.Tag), False)
    End Sub

    ''' <summary>
    ''' The typed text becomes the value, read in the kind of the property; the node shows it so.
    ''' </summary>
    Private Sub TreeView_Values_AfterLabelEdit(ByVal sender As Object, ByVal e As NodeLabelEditEventArgs) Handles TreeView_Values.AfterLabelEdit
        If e.Label Is Nothing OrElse Not m_IsEditMode Then Exit Sub
        Dim v As ItemValue = DirectCast(e.Node.Tag, ItemValue)
        v.Value = e.Label
        Dim n As TreeNode = e.Node
        Me.BeginInvoke(New MethodInvoker(Sub() n.Text = v.ToString))
        RaiseEvent MyOnCurrentChangeEvent(Me, v, True)
    End Sub

    Private Sub TreeView_Values_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TreeView_Values.AfterSelect
        RaiseEvent MyOnCurrentChangeEvent(Me, e.Node.Tag, False)
    End Sub

    ''' <summary>
    ''' Values changed in the property grid show when the user comes back to the tree.
    ''' </summary>
    Private Sub TreeView_Values_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles TreeView_Values.Enter
        RefreshTexts(TreeView_Values.Nodes)
    End Sub

    Private Sub RefreshTexts(ByVal nodes As TreeNodeCollection)
        For Each n As TreeNode In nodes
            n.Text = n.Tag.ToString
            RefreshTexts(n.Nodes)
        Next
    End Sub
End Class
