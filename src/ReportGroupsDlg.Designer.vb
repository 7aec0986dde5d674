<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportGroupsDlg
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportGroupsDlg))
        Me.Label1 = New System.Windows.Forms.Label
        Me.ListBox_Groups = New System.Windows.Forms.ListBox
        Me.Button_NewGroup = New System.Windows.Forms.Button
        Me.Button_DeleteGroup = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.ListBox_Fields = New System.Windows.Forms.ListBox
        Me.ComboBox_Field = New System.Windows.Forms.ComboBox
        Me.CheckBox_Descending = New System.Windows.Forms.CheckBox
        Me.Button_AddField = New System.Windows.Forms.Button
        Me.Button_DeleteField = New System.Windows.Forms.Button
        Me.OK_Button = New System.Windows.Forms.Button
        Me.SuspendLayout()
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        resources.ApplyResources(Me.ListBox_Groups, "ListBox_Groups")
        Me.ListBox_Groups.Name = "ListBox_Groups"
        resources.ApplyResources(Me.Button_NewGroup, "Button_NewGroup")
        Me.Button_NewGroup.Name = "Button_NewGroup"
        resources.ApplyResources(Me.Button_DeleteGroup, "Button_DeleteGroup")
        Me.Button_DeleteGroup.Name = "Button_DeleteGroup"
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        resources.ApplyResources(Me.ListBox_Fields, "ListBox_Fields")
        Me.ListBox_Fields.Name = "ListBox_Fields"
        resources.ApplyResources(Me.ComboBox_Field, "ComboBox_Field")
        Me.ComboBox_Field.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_Field.Name = "ComboBox_Field"
        resources.ApplyResources(Me.CheckBox_Descending, "CheckBox_Descending")
        Me.CheckBox_Descending.Name = "CheckBox_Descending"
        resources.ApplyResources(Me.Button_AddField, "Button_AddField")
        Me.Button_AddField.Name = "Button_AddField"
        resources.ApplyResources(Me.Button_DeleteField, "Button_DeleteField")
        Me.Button_DeleteField.Name = "Button_DeleteField"
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.OK_Button.Name = "OK_Button"
        resources.ApplyResources(Me, "$this")
        Me.AcceptButton = Me.OK_Button
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.ListBox_Groups, Me.Button_NewGroup, Me.Button_DeleteGroup, Me.Label2, Me.ListBox_Fields, Me.ComboBox_Field, Me.CheckBox_Descending, Me.Button_AddField, Me.Button_DeleteField, Me.OK_Button})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportGroupsDlg"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListBox_Groups As System.Windows.Forms.ListBox
    Friend WithEvents Button_NewGroup As System.Windows.Forms.Button
    Friend WithEvents Button_DeleteGroup As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ListBox_Fields As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox_Field As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_Descending As System.Windows.Forms.CheckBox
    Friend WithEvents Button_AddField As System.Windows.Forms.Button
    Friend WithEvents Button_DeleteField As System.Windows.Forms.Button
    Friend WithEvents OK_Button As System.Windows.Forms.Button
End Class
