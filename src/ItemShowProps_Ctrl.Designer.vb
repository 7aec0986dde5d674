<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ItemShowProps_Ctrl
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ItemShowProps_Ctrl))
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.TreeView_Properties = New System.Windows.Forms.TreeView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.NumericUpDown_Width = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Button_Down = New System.Windows.Forms.Button
        Me.Button_Up = New System.Windows.Forms.Button
        Me.Button_remove = New System.Windows.Forms.Button
        Me.Button_Add = New System.Windows.Forms.Button
        Me.ListBox_ShowProps = New System.Windows.Forms.ListBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ShowNoOfPict_CheckBox = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        CType(Me.NumericUpDown_Width, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'TreeView_Properties
        '
        resources.ApplyResources(Me.TreeView_Properties, "TreeView_Properties")
        Me.TreeView_Properties.HideSelection = False
        Me.TreeView_Properties.Name = "TreeView_Properties"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.NumericUpDown_Width)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Button_Down)
        Me.Panel1.Controls.Add(Me.Button_Up)
        Me.Panel1.Controls.Add(Me.Button_remove)
        Me.Panel1.Controls.Add(Me.Button_Add)
        Me.Panel1.Controls.Add(Me.ListBox_ShowProps)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.TreeView_Properties)
        Me.Panel1.Name = "Panel1"
        '
        'NumericUpDown_Width
        '
        resources.ApplyResources(Me.NumericUpDown_Width, "NumericUpDown_Width")
        Me.NumericUpDown_Width.Increment = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Width.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumericUpDown_Width.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown_Width.Name = "NumericUpDown_Width"
        Me.NumericUpDown_Width.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'Button_Down
        '
        resources.ApplyResources(Me.Button_Down, "Button_Down")
        Me.Button_Down.Name = "Button_Down"
        Me.Button_Down.UseVisualStyleBackColor = True
        '
        'Button_Up
        '
        resources.ApplyResources(Me.Button_Up, "Button_Up")
        Me.Button_Up.Name = "Button_Up"
        Me.Button_Up.UseVisualStyleBackColor = True
        '
        'Button_remove
        '
        resources.ApplyResources(Me.Button_remove, "Button_remove")
        Me.Button_remove.Name = "Button_remove"
        Me.Button_remove.UseVisualStyleBackColor = True
        '
        'Button_Add
        '
        resources.ApplyResources(Me.Button_Add, "Button_Add")
        Me.Button_Add.Name = "Button_Add"
        Me.Button_Add.UseVisualStyleBackColor = True
        '
        'ListBox_ShowProps
        '
        resources.ApplyResources(Me.ListBox_ShowProps, "ListBox_ShowProps")
        Me.ListBox_ShowProps.FormattingEnabled = True
        Me.ListBox_ShowProps.Name = "ListBox_ShowProps"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'ShowNoOfPict_CheckBox
        '
        resources.ApplyResources(Me.ShowNoOfPict_CheckBox, "ShowNoOfPict_CheckBox")
        Me.ShowNoOfPict_CheckBox.Name = "ShowNoOfPict_CheckBox"
        Me.ShowNoOfPict_CheckBox.UseVisualStyleBackColor = True
        '
        'ItemShowProps_Ctrl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.ShowNoOfPict_CheckBox)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.OK_Button)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ItemShowProps_Ctrl"
        Me.ShowInTaskbar = False
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.NumericUpDown_Width, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TreeView_Properties As System.Windows.Forms.TreeView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ListBox_ShowProps As System.Windows.Forms.ListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Button_Down As System.Windows.Forms.Button
    Friend WithEvents Button_Up As System.Windows.Forms.Button
    Friend WithEvents Button_remove As System.Windows.Forms.Button
    Friend WithEvents Button_Add As System.Windows.Forms.Button
    Friend WithEvents NumericUpDown_Width As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ShowNoOfPict_CheckBox As System.Windows.Forms.CheckBox
End Class
