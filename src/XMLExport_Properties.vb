' A dialog that lets the user pick which item properties of a collector are exported to XML, and
' the target file. Setting myCollector rebuilds a two-level tree with one node per property group
' and one checkable child per property, and each child's check mirrors that property's
' XMLPropExport_Exported flag. Checking nodes writes back to those flags and keeps group and child
' checks consistent. TreeView_AfterCheck_Lock stops check changes made in code from re-entering
' the handler. OK passes the filename from the text box to SaveXML_Properties.
Option Explicit On 

Imports VelvatorCollectorEngine
Imports System.IO

Public Class XMLExport_Properties

    Private m_Collector As Collector

    Public Property myCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal Value As Collector)
            m_Collector = Value
            FillTree()
        End Set
    End Property


    Private Sub XMLExport_Properties_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each load replaces the filename with the resource name placed in the user's Personal
        ' folder.
        Me.TextBox_Filename.Text = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), My.Resources.XMLExport_Properties_FileName)
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Button_FileName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_FileName.Click
        Try
            Dim SaveFileDlg As New SaveFileDialog
            ' Lets the user name a file that does not exist yet.
            SaveFileDlg.CheckFileExists = False
            SaveFileDlg.FileName = Me.TextBox_Filename.Text
            If SaveFileDlg.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                Me.TextBox_Filename.Text = SaveFileDlg.FileName
            End If
            SaveFileDlg.Dispose()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub


    Private Sub FillTree()
        Try
            ' Held while nodes are built, so that setting Checked here does not run AfterCheck and
            ' write flags back.
            TreeView_AfterCheck_Lock = True
            Me.TreeView.BeginUpdate()
            ' The tree is always rebuilt from scratch, and a Nothing collector leaves it empty.
            Me.TreeView.Nodes.Clear()
            If Not m_Collector Is Nothing Then
                For Each Grp As ItemPropertyGroup In m_Collector.ItemPropertyGroups
                    Dim GrpNode As TreeNode = New TreeItem(Grp)
                    Me.TreeView.Nodes.Add(GrpNode)
                    ' A group is checked only if every property is exported, so flags True and
                    ' False give an unchecked group, and a group with no properties stays checked.
                    Dim GrpAllExported As Boolean = True
                    For Each Prop As ItemProperty In Grp.Properties
                        GrpNode.Nodes.Add(New TreeItem(Prop))
                        If Not Prop.XMLPropExport_Exported Then
                            GrpAllExported = False
                        End If
                    Next
                    GrpNode.Checked = GrpAllExported
                Next
            End If
            Me.TreeView.EndUpdate()
        Finally
            TreeView_AfterCheck_Lock = False
        End Try
    End Sub

    Private TreeView_AfterCheck_Lock As Boolean = False

    Private Sub TreeView_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView.AfterCheck
        ' The Checked assignments below raise AfterCheck again, and this guard ignores those
        ' nested calls.
        If TreeView_AfterCheck_Lock Then Exit Sub
        Try
            TreeView_AfterCheck_Lock = True
            ' FillTree adds only TreeItem nodes, so this cast holds for every node.
            Dim TreeItem As TreeItem = e.Node
            ' For a group node, every child and its export flag follow the group's new state.
            If Not TreeItem.myGroup Is Nothing Then
                For Each PropNode As TreeItem In TreeItem.Nodes
                    PropNode.Checked = TreeItem.Checked
                    PropNode.myProp.XMLPropExport_Exported = TreeItem.Checked
                Next
            ElseIf Not TreeItem.myProp Is Nothing Then
                TreeItem.myProp.XMLPropExport_Exported = TreeItem.Checked
                ' After a property is checked, the group becomes checked only if all siblings are
                ' checked: with three children and two already checked, checking the third checks
                ' the group.
                If TreeItem.Checked Then
                    Dim GroupNode As TreeNode = TreeItem.Parent
                    If Not GroupNode Is Nothing Then
                        Dim CheckFlag As Boolean = True
                        For Each Node As TreeNode In GroupNode.Nodes
                            If Not Node.Checked Then
                                CheckFlag = False
                                Exit For
                            End If
                        Next
                        GroupNode.Checked = CheckFlag
                    End If
                Else
                    ' Unchecking any property unchecks its group, and the lock keeps the siblings
                    ' unchanged.
                    If Not TreeItem.Parent Is Nothing Then
                        TreeItem.Parent.Checked = False
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        Finally
            TreeView_AfterCheck_Lock = False
        End Try
    End Sub


    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        Try
            ' Any failure, including a missing collector, is shown in a message box and the dialog
            ' stays open.
            myCollector.SaveXML_Properties(TextBox_Filename.Text)
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            Me.Close()
            MessageBox.Show(Me, String.Format(My.Resources.XMLExport_Properties_OK, TextBox_Filename.Text))
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' A tree node that carries either a group or a property; each constructor sets exactly one of
    ''' the two fields.
    ''' </summary>
    Private Class TreeItem
        Inherits TreeNode

        Public ReadOnly myGroup As ItemPropertyGroup
        Public ReadOnly myProp As ItemProperty

        Public Sub New(ByVal g As ItemPropertyGroup)
            myGroup = g
            Me.Text = g.ToString
            ' Group nodes start expanded so their properties are visible.
            Me.Expand()
        End Sub

        Public Sub New(ByVal p As ItemProperty)
            myProp = p
            Me.Text = p.ToString
            ' The initial check comes from the property's export flag.
            Me.Checked = p.XMLPropExport_Exported
        End Sub

    End Class
End Class
