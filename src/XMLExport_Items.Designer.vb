<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMLExport_Items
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XMLExport_Items))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ComboBox_Format = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.CheckList_DeselectAll_Button = New System.Windows.Forms.Button
        Me.CheckList_SelectAll_Button = New System.Windows.Forms.Button
        Me.CheckedListBox_Items = New System.Windows.Forms.CheckedListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Pictures_CheckBox = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TreeView = New System.Windows.Forms.TreeView
        Me.Button_FileName = New System.Windows.Forms.Button
        Me.TextBox_Filename = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel1
        '
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.ComboBox_Format)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.Button_FileName)
        Me.Panel1.Controls.Add(Me.TextBox_Filename)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Name = "Panel1"
        '
        'ComboBox_Format
        '
        Me.ComboBox_Format.FormattingEnabled = True
        Me.ComboBox_Format.Items.AddRange(New Object() {resources.GetString("ComboBox_Format.Items"), resources.GetString("ComboBox_Format.Items1"), resources.GetString("ComboBox_Format.Items2")})
        resources.ApplyResources(Me.ComboBox_Format, "ComboBox_Format")
        Me.ComboBox_Format.Name = "ComboBox_Format"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'TabControl1
        '
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.CheckList_DeselectAll_Button)
        Me.TabPage1.Controls.Add(Me.CheckList_SelectAll_Button)
        Me.TabPage1.Controls.Add(Me.CheckedListBox_Items)
        Me.TabPage1.Controls.Add(Me.Label4)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'CheckList_DeselectAll_Button
        '
        resources.ApplyResources(Me.CheckList_DeselectAll_Button, "CheckList_DeselectAll_Button")
        Me.CheckList_DeselectAll_Button.Name = "CheckList_DeselectAll_Button"
        Me.CheckList_DeselectAll_Button.UseVisualStyleBackColor = True
        '
        'CheckList_SelectAll_Button
        '
        resources.ApplyResources(Me.CheckList_SelectAll_Button, "CheckList_SelectAll_Button")
        Me.CheckList_SelectAll_Button.Name = "CheckList_SelectAll_Button"
        Me.CheckList_SelectAll_Button.UseVisualStyleBackColor = True
        '
        'CheckedListBox_Items
        '
        resources.ApplyResources(Me.CheckedListBox_Items, "CheckedListBox_Items")
        Me.CheckedListBox_Items.CheckOnClick = True
        Me.CheckedListBox_Items.FormattingEnabled = True
        Me.CheckedListBox_Items.Name = "CheckedListBox_Items"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Pictures_CheckBox)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Controls.Add(Me.TreeView)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Pictures_CheckBox
        '
        resources.ApplyResources(Me.Pictures_CheckBox, "Pictures_CheckBox")
        Me.Pictures_CheckBox.Checked = True
        Me.Pictures_CheckBox.CheckState = System.Windows.Forms.CheckState.Checked
        Me.Pictures_CheckBox.Name = "Pictures_CheckBox"
        Me.Pictures_CheckBox.UseVisualStyleBackColor = True
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TreeView
        '
        resources.ApplyResources(Me.TreeView, "TreeView")
        Me.TreeView.CheckBoxes = True
        Me.TreeView.Name = "TreeView"
        '
        'Button_FileName
        '
        resources.ApplyResources(Me.Button_FileName, "Button_FileName")
        Me.Button_FileName.Name = "Button_FileName"
        Me.Button_FileName.UseVisualStyleBackColor = True
        '
        'TextBox_Filename
        '
        resources.ApplyResources(Me.TextBox_Filename, "TextBox_Filename")
        Me.TextBox_Filename.Name = "TextBox_Filename"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'XMLExport_Items
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XMLExport_Items"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Button_FileName As System.Windows.Forms.Button
    Friend WithEvents TextBox_Filename As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TreeView As System.Windows.Forms.TreeView
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CheckedListBox_Items As System.Windows.Forms.CheckedListBox
    Friend WithEvents ComboBox_Format As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents CheckList_DeselectAll_Button As System.Windows.Forms.Button
    Friend WithEvents CheckList_SelectAll_Button As System.Windows.Forms.Button
    Friend WithEvents Pictures_CheckBox As System.Windows.Forms.CheckBox

End Class
