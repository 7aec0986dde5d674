<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ReportBindingsDlg
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ReportBindingsDlg))
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.ItemPropertyBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportItemListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.PropNameBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ReportBindingListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ItemPropertyDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ReportItemDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewComboBoxColumn()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ItemPropertyBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportItemListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PropNameBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ReportBindingListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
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
        'DataGridView1
        ' 
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ItemPropertyDataGridViewTextBoxColumn, Me.ReportItemDataGridViewTextBoxColumn, Me.ReportItemPropertyNameDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.ReportBindingListBindingSource
        Me.DataGridView1.Name = "DataGridView1"
        ' 
        'ItemPropertyBindingSource
        ' 
        Me.ItemPropertyBindingSource.DataSource = GetType(VelvatorCollectorEngine.ItemProperty)
        ' 
        'ReportItemListBindingSource
        ' 
        Me.ReportItemListBindingSource.DataSource = GetType(VelvatorCollectorEngine.ReportItem_List)
        ' 
        'PropNameBindingSource
        ' 
        Me.PropNameBindingSource.DataSource = GetType(ReportBindingsDlg.PropName)
        ' 
        'ReportBindingListBindingSource
        ' 
        Me.ReportBindingListBindingSource.DataSource = GetType(VelvatorCollectorEngine.ReportBinding_List)
        ' 
        'ItemPropertyDataGridViewTextBoxColumn
        ' 
        Me.ItemPropertyDataGridViewTextBoxColumn.DataPropertyName = "ItemProperty"
        Me.ItemPropertyDataGridViewTextBoxColumn.DataSource = Me.ItemPropertyBindingSource
        Me.ItemPropertyDataGridViewTextBoxColumn.DisplayMember = "Name"
        Me.ItemPropertyDataGridViewTextBoxColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ItemPropertyDataGridViewTextBoxColumn.DividerWidth = 5
        Me.ItemPropertyDataGridViewTextBoxColumn.DropDownWidth = 200
        resources.ApplyResources(Me.ItemPropertyDataGridViewTextBoxColumn, "ItemPropertyDataGridViewTextBoxColumn")
        Me.ItemPropertyDataGridViewTextBoxColumn.Name = "ItemPropertyDataGridViewTextBoxColumn"
        Me.ItemPropertyDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemPropertyDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ItemPropertyDataGridViewTextBoxColumn.ValueMember = "_Self"
        ' 
        'ReportItemDataGridViewTextBoxColumn
        ' 
        Me.ReportItemDataGridViewTextBoxColumn.DataPropertyName = "ReportItem"
        Me.ReportItemDataGridViewTextBoxColumn.DataSource = Me.ReportItemListBindingSource
        Me.ReportItemDataGridViewTextBoxColumn.DisplayMember = "FullName"
        Me.ReportItemDataGridViewTextBoxColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ReportItemDataGridViewTextBoxColumn.DropDownWidth = 200
        resources.ApplyResources(Me.ReportItemDataGridViewTextBoxColumn, "ReportItemDataGridViewTextBoxColumn")
        Me.ReportItemDataGridViewTextBoxColumn.Name = "ReportItemDataGridViewTextBoxColumn"
        Me.ReportItemDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportItemDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ReportItemDataGridViewTextBoxColumn.ValueMember = "_Self"
        ' 
        'ReportItemPropertyNameDataGridViewTextBoxColumn
        ' 
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.DataPropertyName = "ReportItemPropertyName"
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.DataSource = Me.PropNameBindingSource
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.DisplayMember = "DisplayName"
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.ComboBox
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.DropDownWidth = 200
        resources.ApplyResources(Me.ReportItemPropertyNameDataGridViewTextBoxColumn, "ReportItemPropertyNameDataGridViewTextBoxColumn")
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.Name = "ReportItemPropertyNameDataGridViewTextBoxColumn"
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.ReportItemPropertyNameDataGridViewTextBoxColumn.ValueMember = "RealName"
        ' 
        'ReportBindingsDlg
        ' 
        Me.AcceptButton = Me.OK_Button
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.DataGridView1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.OK_Button)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ReportBindingsDlg"
        Me.ShowInTaskbar = False
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ItemPropertyBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportItemListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PropNameBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ReportBindingListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents OK_Button As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ReportBindingListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ItemPropertyBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ReportItemListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents PropNameBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ItemPropertyDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ReportItemDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ReportItemPropertyNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewComboBoxColumn

End Class
