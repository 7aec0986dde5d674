<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class XMLImport_Items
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(XMLImport_Items))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.OK_Button = New System.Windows.Forms.Button
        Me.Cancel_Button = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.myItemsDataGridView = New System.Windows.Forms.DataGridView
        Me.myItemBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.myXmlImport_DataDS = New SyriLin.XMLImport_DataDS
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.myPropsDataGridView = New System.Windows.Forms.DataGridView
        Me.myPropertyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.TextBox_Filename = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Import = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.PropNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.AppendToColumn = New System.Windows.Forms.DataGridViewComboBoxColumn
        Me.ItemImportDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn
        Me.ItemNameColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemDescColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.ItemDescDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.myItemsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myItemBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myXmlImport_DataDS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.myPropsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.myPropertyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.TextBox_Filename)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Name = "Panel1"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.myItemsDataGridView)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'myItemsDataGridView
        '
        Me.myItemsDataGridView.AllowUserToAddRows = False
        Me.myItemsDataGridView.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.myItemsDataGridView, "myItemsDataGridView")
        Me.myItemsDataGridView.AutoGenerateColumns = False
        Me.myItemsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.myItemsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemImportDataGridViewCheckBoxColumn, Me.ItemNameColumn, Me.ItemDescColumn, Me.ItemNameDataGridViewTextBoxColumn, Me.ItemDescDataGridViewTextBoxColumn})
        Me.myItemsDataGridView.DataSource = Me.myItemBindingSource
        Me.myItemsDataGridView.Name = "myItemsDataGridView"
        '
        'myItemBindingSource
        '
        Me.myItemBindingSource.DataMember = "myItemsFromXML"
        Me.myItemBindingSource.DataSource = Me.myXmlImport_DataDS
        '
        'myXmlImport_DataDS
        '
        Me.myXmlImport_DataDS.DataSetName = "XMLImport_DataDS"
        Me.myXmlImport_DataDS.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.myPropsDataGridView)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'myPropsDataGridView
        '
        Me.myPropsDataGridView.AllowUserToAddRows = False
        Me.myPropsDataGridView.AllowUserToDeleteRows = False
        resources.ApplyResources(Me.myPropsDataGridView, "myPropsDataGridView")
        Me.myPropsDataGridView.AutoGenerateColumns = False
        Me.myPropsDataGridView.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.myPropsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Import, Me.PropNameDataGridViewTextBoxColumn, Me.AppendToColumn})
        Me.myPropsDataGridView.DataSource = Me.myPropertyBindingSource
        Me.myPropsDataGridView.Name = "myPropsDataGridView"
        '
        'myPropertyBindingSource
        '
        Me.myPropertyBindingSource.DataMember = "MyPropertiesFromXML"
        Me.myPropertyBindingSource.DataSource = Me.myXmlImport_DataDS
        '
        'TextBox_Filename
        '
        resources.ApplyResources(Me.TextBox_Filename, "TextBox_Filename")
        Me.TextBox_Filename.Name = "TextBox_Filename"
        Me.TextBox_Filename.ReadOnly = True
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Import
        '
        Me.Import.DataPropertyName = "Import"
        resources.ApplyResources(Me.Import, "Import")
        Me.Import.Name = "Import"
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
        'ItemImportDataGridViewCheckBoxColumn
        '
        Me.ItemImportDataGridViewCheckBoxColumn.DataPropertyName = "ItemImport"
        resources.ApplyResources(Me.ItemImportDataGridViewCheckBoxColumn, "ItemImportDataGridViewCheckBoxColumn")
        Me.ItemImportDataGridViewCheckBoxColumn.Name = "ItemImportDataGridViewCheckBoxColumn"
        '
        'ItemNameColumn
        '
        Me.ItemNameColumn.DataPropertyName = "ItemName"
        resources.ApplyResources(Me.ItemNameColumn, "ItemNameColumn")
        Me.ItemNameColumn.Name = "ItemNameColumn"
        Me.ItemNameColumn.ReadOnly = True
        '
        'ItemDescColumn
        '
        Me.ItemDescColumn.DataPropertyName = "ItemDesc"
        resources.ApplyResources(Me.ItemDescColumn, "ItemDescColumn")
        Me.ItemDescColumn.Name = "ItemDescColumn"
        Me.ItemDescColumn.ReadOnly = True
        '
        'ItemNameDataGridViewTextBoxColumn
        '
        Me.ItemNameDataGridViewTextBoxColumn.DataPropertyName = "ItemName"
        resources.ApplyResources(Me.ItemNameDataGridViewTextBoxColumn, "ItemNameDataGridViewTextBoxColumn")
        Me.ItemNameDataGridViewTextBoxColumn.Name = "ItemNameDataGridViewTextBoxColumn"
        '
        'ItemDescDataGridViewTextBoxColumn
        '
        Me.ItemDescDataGridViewTextBoxColumn.DataPropertyName = "ItemDesc"
        resources.ApplyResources(Me.ItemDescDataGridViewTextBoxColumn, "ItemDescDataGridViewTextBoxColumn")
        Me.ItemDescDataGridViewTextBoxColumn.Name = "ItemDescDataGridViewTextBoxColumn"
        '
        'XMLImport_Items
        '
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "XMLImport_Items"
        Me.ShowInTaskbar = False
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        CType(Me.myItemsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myItemBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myXmlImport_DataDS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.myPropsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.myPropertyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Cancel_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents myPropsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents TextBox_Filename As System.Windows.Forms.TextBox
    Friend WithEvents Name2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents myXmlImport_DataDS As SyriLin.XMLImport_DataDS
    Friend WithEvents myPropertyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents myItemsDataGridView As System.Windows.Forms.DataGridView
    Friend WithEvents myItemBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ItemImportColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ImportDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ItemImportDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents ItemNameColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemDescColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemDescDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Import As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents PropNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AppendToColumn As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
