Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMLImport_Properties
    Inherits System.Windows.Forms.Form

    'Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Wird vom Windows Form-Designer benÃ¶tigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist fÃ¼r den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer mÃ¶glich. Das Bearbeiten mit dem Code-Editor ist nicht mÃ¶glich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XMLImport_Properties))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.PropertyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.XmlImport_DataDS1 = New SyriLin.XMLImport_DataDS()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TextBox_Filename = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ImportDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.PropNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AppendToColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropertyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.XmlImport_DataDS1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.AccessibleDescription = Nothing
        Me.TableLayoutPanel1.AccessibleName = Nothing
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.BackgroundImage = Nothing
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Font = Nothing
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'OK_Button
        '
        Me.OK_Button.AccessibleDescription = Nothing
        Me.OK_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.OK_Button, "OK_Button")
        Me.OK_Button.BackgroundImage = Nothing
        Me.OK_Button.Font = Nothing
        Me.OK_Button.Name = "OK_Button"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.AccessibleDescription = Nothing
        Me.Cancel_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Cancel_Button, "Cancel_Button")
        Me.Cancel_Button.BackgroundImage = Nothing
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = Nothing
        Me.Cancel_Button.Name = "Cancel_Button"
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Panel1
        '
        Me.Panel1.AccessibleDescription = Nothing
        Me.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.BackgroundImage = Nothing
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Panel1.Controls.Add(Me.DataGridView1)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.TextBox_Filename)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Font = Nothing
        Me.Panel1.Name = "Panel1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AccessibleDescription = Nothing
        Me.DataGridView1.AccessibleName = Nothing
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.BackgroundImage = Nothing
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ImportDataGridViewCheckBoxColumn, Me.PropNameDataGridViewTextBoxColumn, Me.AppendToColumn})
        Me.DataGridView1.DataSource = Me.PropertyBindingSource
        Me.DataGridView1.Font = Nothing
        Me.DataGridView1.Name = "DataGridView1"
        '
        'PropertyBindingSource
        '
        Me.PropertyBindingSource.DataMember = "MyPropertiesFromXML"
        Me.PropertyBindingSource.DataSource = Me.XmlImport_DataDS1
        '
        'XmlImport_DataDS1
        '
        Me.XmlImport_DataDS1.DataSetName = "XMLImport_DataDS"
        Me.XmlImport_DataDS1.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'Label3
        '
        Me.Label3.AccessibleDescription = Nothing
        Me.Label3.AccessibleName = Nothing
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Font = Nothing
        Me.Label3.Name = "Label3"
        '
        'TextBox_Filename
        '
        Me.TextBox_Filename.AccessibleDescription = Nothing
        Me.TextBox_Filename.AccessibleName = Nothing
        resources.ApplyResources(Me.TextBox_Filename, "TextBox_Filename")
        Me.TextBox_Filename.BackgroundImage = Nothing
        Me.TextBox_Filename.Font = Nothing
        Me.TextBox_Filename.Name = "TextBox_Filename"
        Me.TextBox_Filename.ReadOnly = True
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'ImportDataGridViewCheckBoxColumn
        '
        Me.ImportDataGridViewCheckBoxColumn.DataPropertyName = "Import"
        resources.ApplyResources(Me.ImportDataGridViewCheckBoxColumn, "ImportDataGridViewCheckBoxColumn")
        Me.ImportDataGridViewCheckBoxColumn.Name = "ImportDataGridViewCheckBoxColumn"
        '
        'PropNameDataGridViewTextBoxColumn
        '
        Me.PropNameDataGridViewTextBoxColumn.DataPropertyName = "PropName"
        resources.ApplyResources(Me.PropNameDataGridViewTextBoxColumn, "PropNameDataGridViewTextBoxColumn")
        Me.PropNameDataGridViewTextBoxColumn.Name = "PropNameDataGridViewTextBoxColumn"
        Me.PropNameDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AppendToColumn
        '
        Me.AppendToColumn.DataPropertyName = "AppendTo"
        resources.ApplyResources(Me.AppendToColumn, "AppendToColumn")
        Me.AppendToColumn.Name = "AppendToColumn"
        '
        'XMLImport_Properties
        '
        Me.AcceptButton = Me.OK_Button
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Nothing
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = Nothing
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XMLImport_Properties"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropertyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.XmlImport_DataDS1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox_Filename As System.Windows.Forms.TextBox
    Friend WithEvents Name2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents XmlImport_DataDS1 As SyriLin.XMLImport_DataDS
    Friend WithEvents PropertyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ImportDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PropNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AppendToColumn As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
