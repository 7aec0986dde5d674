' Lets the user pick which of a Collector's item properties are shown, in what order and at what
' width, and whether the picture count is shown. Assigning myCollector fills a tree with each
' group's properties that are not yet in ShowProperties and binds the list box to ShowProperties.
' Adding moves a property node out of the tree into ShowProperties. Removing reverses this,
' reinserting group and property nodes where they fall in the Collector's group and property
' order. Up and Down reorder ShowProperties, and width edits go straight into the selected
' ShowProperty.
Imports VelvatorCollectorEngine
Imports VelvatorLib

Public Class ItemShowProps_Ctrl

    Dim m_Collector As Collector
    ''' <summary>
    ''' The setter fills the tree first, then binds the list and checkbox. It dereferences the new
    ''' value, so assigning Nothing throws. Setting Checked may raise CheckedChanged, which writes
    ''' the same flag back to the Collector.
    ''' </summary>
    Public Property myCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As Collector)
            m_Collector = value
            Me.TreeView_Fill()
            Me.ListBox_ShowProps.DataSource = Me.myCollector.ShowProperties
            Me.ShowNoOfPict_CheckBox.Checked = Me.myCollector.ShowNoOfPictures
        End Set
    End Property


    ''' <summary>
    ''' ShowProperties is matched by reference. A group node is added only when its first unshown
    ''' property is found, so no empty group appears. For example, a group with three properties,
    ''' two of them shown, yields one group node with one child.
    ''' </summary>
    Private Sub TreeView_Fill()
        For Each grp As ItemPropertyGroup In Me.myCollector.ItemPropertyGroups
            Dim IsGroupAdded As Boolean = False
            Dim grp_node As New TreeNode_Property(grp)
            For Each prop As ItemProperty In grp.Properties
                Dim AddprToTreeView As Boolean = True
                For Each sp As ShowProperty In Me.myCollector.ShowProperties
                    If (sp.ItemProperty Is prop) Then
                        AddprToTreeView = False
                        Exit For
                    End If
                Next
                If (AddprToTreeView) Then
                    Dim prop_node As New TreeNode_Property(prop)
                    If (Not IsGroupAdded) Then
                        Me.TreeView_Properties.Nodes.Add(grp_node)
                        IsGroupAdded = True
                    End If
                    grp_node.Nodes.Add(prop_node)
                End If
            Next
        Next

    End Sub

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' A group node carries Group with Prop left Nothing, and a property node the reverse.
    ''' Button_Add relies on Prop being Nothing to ignore group nodes.
    ''' </summary>
    Private Class TreeNode_Property
        Inherits TreeNode
        Public Group As VelvatorCollectorEngine.ItemPropertyGroup
        Public Prop As VelvatorCollectorEngine.ItemProperty

        Public Sub New(ByVal g As VelvatorCollectorEngine.ItemPropertyGroup)
            Me.Group = g
            Me.Text = g.ToString
            Me.Expand()
        End Sub
        Public Sub New(ByVal p As VelvatorCollectorEngine.ItemProperty)
            Me.Prop = p
            Me.Text = p.ToString
        End Sub
    End Class

    Private Sub Button_Add_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Add.Click
        Try
            If (Not (Me.TreeView_Properties.SelectedNode Is Nothing)) Then
                ' Every node in the tree is a TreeNode_Property, so this implicit narrowing
                ' succeeds.
                Dim selNode As TreeNode_Property = Me.TreeView_Properties.SelectedNode
                If (Not selNode.Prop Is Nothing) Then
                    Me.myCollector.ShowProperties.Add(New VelvatorCollectorEngine.ShowProperty(Me.myCollector, selNode.Prop))
                    ' The selection moves before the node is removed so a neighbour stays
                    ' selected. It tries the next sibling, then the first property of the next
                    ' group, then the previous sibling, then the last property of the previous
                    ' group.
                    If (Not (selNode.NextNode Is Nothing)) Then
                        Me.TreeView_Properties.SelectedNode = selNode.NextNode
                    ElseIf (Not (selNode.Parent.NextNode Is Nothing) AndAlso (selNode.Parent.NextNode.Nodes.Count > 0)) Then
                        Me.TreeView_Properties.SelectedNode = selNode.Parent.NextNode.Nodes(0)
                    ElseIf (Not (selNode.PrevNode Is Nothing)) Then
                        Me.TreeView_Properties.SelectedNode = selNode.PrevNode
                    ElseIf (Not (selNode.Parent.PrevNode Is Nothing) AndAlso (selNode.Parent.PrevNode.Nodes.Count > 0)) Then
                        Me.TreeView_Properties.SelectedNode = selNode.Parent.PrevNode.Nodes(selNode.Parent.PrevNode.Nodes.Count - 1)
                    End If
                    ' If this was the group's only remaining property, the whole group node goes,
                    ' keeping the tree free of empty groups.
                    If (selNode.Parent.Nodes.Count <= 1) Then
                        selNode.Parent.Remove()
                    Else
                        selNode.Remove()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Button_remove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_remove.Click
        Try
            If (Not (Me.ListBox_ShowProps.SelectedItem Is Nothing)) Then
                Dim showprop As ShowProperty = CType(Me.ListBox_ShowProps.SelectedItem, ShowProperty)
                ' If the group is not in ItemPropertyGroups (index -1), the tree is left alone but
                ' the property is still removed from ShowProperties below.
                Dim index As Integer = Me.myCollector.ItemPropertyGroups.IndexOf(showprop.ItemProperty.Group)
                If (index >= 0) Then
                    Dim i As Integer
                    Dim sh_Grp_node As TreeNode_Property = Nothing
                    Dim found As Integer = 0
                    ' The loop stops at the node for the same group (found = 1) or at the first
                    ' group ordered after it (found = 2). If it runs out, the For leaves i equal
                    ' to Nodes.Count, so the insert below appends. Example: with groups ordered A,
                    ' B, C and A and C in the tree, a B property stops at C with i = 1, and B is
                    ' inserted between them.
                    For i = 0 To Me.TreeView_Properties.Nodes.Count - 1
                        sh_Grp_node = Me.TreeView_Properties.Nodes(i)
                        Dim index1 As Integer = Me.myCollector.ItemPropertyGroups.IndexOf(sh_Grp_node.Group)
                        If (index1 = index) Then
                            found = 1
                            Exit For
                        ElseIf (index1 > index) Then
                            found = 2
                            Exit For
                        End If
                    Next
                    If (found <> 1) Then
                        sh_Grp_node = New TreeNode_Property(showprop.ItemProperty.Group)
                        Me.TreeView_Properties.Nodes.Insert(i, sh_Grp_node)
                    End If

                    ' The same ordered search runs over the group's children, using the property
                    ' order within the group.
                    index = sh_Grp_node.Group.Properties.IndexOf(showprop.ItemProperty)
                    If (index >= 0) Then
                        found = 0
                        Dim sh_Prop_node As TreeNode_Property
                        For i = 0 To sh_Grp_node.Nodes.Count - 1
                            sh_Prop_node = sh_Grp_node.Nodes(i)
                            Dim index2 As Integer = sh_Grp_node.Group.Properties.IndexOf(sh_Prop_node.Prop)
                            If (index2 = index) Then
                                found = 1
                                Exit For
                            ElseIf (index2 > index) Then
                                found = 2
                                Exit For
                            End If
                        Next
                        If (found <> 1) Then
                            sh_Prop_node = New TreeNode_Property(showprop.ItemProperty)
                            sh_Grp_node.Nodes.Insert(i, sh_Prop_node)
                            Me.TreeView_Properties.SelectedNode = sh_Prop_node
                        End If

                    End If
                End If
                ' The property leaves ShowProperties only after the tree has been updated from it.
                myCollector.ShowProperties.Remove(showprop)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Button_Down_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Down.Click
        Try
            If (Not (Me.ListBox_ShowProps.SelectedItem Is Nothing)) Then

                Dim index As Integer = Me.myCollector.ShowProperties.IndexOf(CType(Me.ListBox_ShowProps.SelectedItem, ShowProperty))
                ' The last item is not moved. MoveItem's return value becomes the new selection,
                ' so the highlight follows the moved item.
                If (index < Me.myCollector.ShowProperties.Count - 1) Then
                    Me.ListBox_ShowProps.SelectedItem = Me.myCollector.ShowProperties.MoveItem(index, index + 2, Nothing)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Button_Up_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Up.Click
        Try
            If (Not (Me.ListBox_ShowProps.SelectedItem Is Nothing)) Then

                Dim index As Integer = Me.myCollector.ShowProperties.IndexOf(CType(Me.ListBox_ShowProps.SelectedItem, ShowProperty))
                ' The first item is not moved. As with Down, the returned item is reselected.
                If (index > 0) Then
                    Me.ListBox_ShowProps.SelectedItem = Me.myCollector.ShowProperties.MoveItem(index, index - 1, Nothing)
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub ListBox_ShowProps_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListBox_ShowProps.MouseDoubleClick
        Me.Button_remove_Click(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Assigning Value raises ValueChanged, which writes the same width back. A stored width
    ''' outside the control's Minimum/Maximum throws, and the message box reports it.
    ''' </summary>
    Private Sub ListBox_ShowProps_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListBox_ShowProps.SelectedIndexChanged
        Try
            If (Me.ListBox_ShowProps.SelectedItem Is Nothing) Then
                Me.NumericUpDown_Width.Enabled = False
            Else
                Dim showprop As ShowProperty = CType(Me.ListBox_ShowProps.SelectedItem, ShowProperty)
                Me.NumericUpDown_Width.Enabled = True
                Me.NumericUpDown_Width.Value = showprop.Width
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub NumericUpDown_Width_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown_Width.ValueChanged
        Try
            If (Not (Me.ListBox_ShowProps.SelectedItem Is Nothing)) Then
                ' Convert.ToInt32 on a Decimal rounds to the nearest integer, with halves going to
                ' the even value.
                CType(Me.ListBox_ShowProps.SelectedItem, ShowProperty).Width = Convert.ToInt32(Me.NumericUpDown_Width.Value)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Double-clicking a group node does nothing, because Button_Add skips nodes without a Prop.
    ''' </summary>
    Private Sub TreeView_Properties_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TreeView_Properties.DoubleClick
        Me.Button_Add_Click(Me, Nothing)
    End Sub

    Private Sub ShowNoOfPict_CheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowNoOfPict_CheckBox.CheckedChanged
        Try
            ' A toggle made before any Collector is assigned is ignored rather than throwing.
            If (Not (Me.myCollector Is Nothing)) Then
                Me.myCollector.ShowNoOfPictures = Me.ShowNoOfPict_CheckBox.Checked
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
End Class
