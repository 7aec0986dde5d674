<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CtrlSelectOneProp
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(CtrlSelectOneProp))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripLabel_Caption = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton_Delete = New System.Windows.Forms.ToolStripButton
        Me.ComboBox_Properties = New System.Windows.Forms.ComboBox
        Me.TreeView_Values = New System.Windows.Forms.TreeView
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = Nothing
        Me.ToolStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.ToolStrip1.Font = Nothing
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel_Caption, Me.ToolStripButton_Delete})
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'ToolStripLabel_Caption
        '
        Me.ToolStripLabel_Caption.AccessibleDescription = Nothing
        Me.ToolStripLabel_Caption.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripLabel_Caption, "ToolStripLabel_Caption")
        Me.ToolStripLabel_Caption.BackgroundImage = Nothing
        Me.ToolStripLabel_Caption.Name = "ToolStripLabel_Caption"
        '
        'ToolStripButton_Delete
        '
        Me.ToolStripButton_Delete.AccessibleDescription = Nothing
        Me.ToolStripButton_Delete.AccessibleName = Nothing
        Me.ToolStripButton_Delete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        resources.ApplyResources(Me.ToolStripButton_Delete, "ToolStripButton_Delete")
        Me.ToolStripButton_Delete.BackgroundImage = Nothing
        Me.ToolStripButton_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Delete.Image = My.Resources.Critical
        Me.ToolStripButton_Delete.Name = "ToolStripButton_Delete"
        '
        'ComboBox_Properties
        '
        Me.ComboBox_Properties.AccessibleDescription = Nothing
        Me.ComboBox_Properties.AccessibleName = Nothing
        resources.ApplyResources(Me.ComboBox_Properties, "ComboBox_Properties")
        Me.ComboBox_Properties.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ComboBox_Properties.BackgroundImage = Nothing
        Me.ComboBox_Properties.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Properties.Font = Nothing
        Me.ComboBox_Properties.FormattingEnabled = True
        Me.ComboBox_Properties.Name = "ComboBox_Properties"
        '
        'TreeView_Values
        '
        Me.TreeView_Values.AccessibleDescription = Nothing
        Me.TreeView_Values.AccessibleName = Nothing
        resources.ApplyResources(Me.TreeView_Values, "TreeView_Values")
        Me.TreeView_Values.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TreeView_Values.BackgroundImage = Nothing
        Me.TreeView_Values.CheckBoxes = True
        Me.TreeView_Values.Font = Nothing
        Me.TreeView_Values.Name = "TreeView_Values"
        '
        'CtrlSelectOneProp
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.Controls.Add(Me.TreeView_Values)
        Me.Controls.Add(Me.ComboBox_Properties)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Font = Nothing
        Me.Name = "CtrlSelectOneProp"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel_Caption As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ComboBox_Properties As System.Windows.Forms.ComboBox
    Friend WithEvents TreeView_Values As System.Windows.Forms.TreeView
    Friend WithEvents ToolStripButton_Delete As System.Windows.Forms.ToolStripButton

End Class
