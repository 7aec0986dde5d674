<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemProperties_Ctrl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemProperties_Ctrl))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_NewGroup = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_NewProperty = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Delete = New System.Windows.Forms.ToolStripButton
        Me.TreeView_Properties = New System.Windows.Forms.TreeView
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_NewGroup, Me.ToolStripButton_NewProperty, Me.ToolStripButton_Delete})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripButton_NewGroup
        '
        resources.ApplyResources(Me.ToolStripButton_NewGroup, "ToolStripButton_NewGroup")
        Me.ToolStripButton_NewGroup.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_NewGroup.Name = "ToolStripButton_NewGroup"
        '
        'ToolStripButton_NewProperty
        '
        resources.ApplyResources(Me.ToolStripButton_NewProperty, "ToolStripButton_NewProperty")
        Me.ToolStripButton_NewProperty.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_NewProperty.Name = "ToolStripButton_NewProperty"
        '
        'ToolStripButton_Delete
        '
        resources.ApplyResources(Me.ToolStripButton_Delete, "ToolStripButton_Delete")
        Me.ToolStripButton_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton_Delete.Name = "ToolStripButton_Delete"
        '
        'TreeView_Properties
        '
        resources.ApplyResources(Me.TreeView_Properties, "TreeView_Properties")
        Me.TreeView_Properties.HideSelection = False
        Me.TreeView_Properties.Name = "TreeView_Properties"
        '
        'ItemProperties_Ctrl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.TreeView_Properties)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "ItemProperties_Ctrl"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_NewGroup As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_NewProperty As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents TreeView_Properties As System.Windows.Forms.TreeView

End Class
