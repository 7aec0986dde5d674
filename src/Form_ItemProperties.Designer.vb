<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_ItemProperties
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_ItemProperties))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.CtrlItemProperties = New SyriLin.ItemProperties_Ctrl
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.CtrlItemValues = New SyriLin.ItemValues_Ctrl
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.CtrlItemProperties)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'CtrlItemProperties
        '
        resources.ApplyResources(Me.CtrlItemProperties, "CtrlItemProperties")
        Me.CtrlItemProperties.BackColor = System.Drawing.Color.Yellow
        Me.CtrlItemProperties.Name = "CtrlItemProperties"
        Me.CtrlItemProperties.OurEnableDrag = False
        Me.CtrlItemProperties.OurIsEditMode = False
        Me.CtrlItemProperties.OurItemPropertyGroups = Nothing
        Me.CtrlItemProperties.OurShowNameField = False
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.CtrlItemValues)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PropertyGrid1)
        '
        'CtrlItemValues
        '
        Me.CtrlItemValues.BackColor = System.Drawing.Color.Yellow
        resources.ApplyResources(Me.CtrlItemValues, "CtrlItemValues")
        Me.CtrlItemValues.MyIsEditMode = False
        Me.CtrlItemValues.myItemProperty = Nothing
        Me.CtrlItemValues.Name = "CtrlItemValues"
        '
        'PropertyGrid1
        '
        resources.ApplyResources(Me.PropertyGrid1, "PropertyGrid1")
        Me.PropertyGrid1.HelpBackColor = System.Drawing.Color.Yellow
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.ViewBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Form_ItemProperties
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_ItemProperties"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CtrlItemProperties As SyriLin.ItemProperties_Ctrl
    Friend WithEvents PropertyGrid1 As PropertyGrid
    Friend WithEvents SplitContainer2 As SplitContainer
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents CtrlItemValues As SyriLin.ItemValues_Ctrl
    Friend WithEvents Label1 As Label
End Class
