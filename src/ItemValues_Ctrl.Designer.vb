<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemValues_Ctrl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemValues_Ctrl))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_NewValue = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_NewSubValue = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Delete = New System.Windows.Forms.ToolStripButton
        Me.TreeView_Values = New System.Windows.Forms.TreeView
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_NewValue, Me.ToolStripButton_NewSubValue, Me.ToolStripButton_Delete})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripButton_NewValue
        '
        resources.ApplyResources(Me.ToolStripButton_NewValue, "ToolStripButton_NewValue")
        Me.ToolStripButton_NewValue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_NewValue.Name = "ToolStripButton_NewValue"
        '
        'ToolStripButton_NewSubValue
        '
        resources.ApplyResources(Me.ToolStripButton_NewSubValue, "ToolStripButton_NewSubValue")
        Me.ToolStripButton_NewSubValue.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_NewSubValue.Name = "ToolStripButton_NewSubValue"
        '
        'ToolStripButton_Delete
        '
        resources.ApplyResources(Me.ToolStripButton_Delete, "ToolStripButton_Delete")
        Me.ToolStripButton_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Delete.Name = "ToolStripButton_Delete"
        '
        'TreeView_Values
        '
        resources.ApplyResources(Me.TreeView_Values, "TreeView_Values")
        Me.TreeView_Values.HideSelection = False
        Me.TreeView_Values.Name = "TreeView_Values"
        '
        'ItemValues_Ctrl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TreeView_Values)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ItemValues_Ctrl"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_NewValue As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_NewSubValue As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeView_Values As System.Windows.Forms.TreeView

End Class
