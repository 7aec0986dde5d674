<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Items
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Items))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.CtrlSelect = New SyriLin.CtrlSelect
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer
        Me.Search_ComboBox = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Search_TextBox = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.CtrlItem_Items = New SyriLin.Items_Ctrl
        Me.PropertyGrid1 = New System.Windows.Forms.PropertyGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel_AllItems = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel_ShowItem = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatus_SelectedColumn = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel_Count = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel_Sum = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel_Avg = New System.Windows.Forms.ToolStripStatusLabel
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.CtrlSelect)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'CtrlSelect
        '
        resources.ApplyResources(Me.CtrlSelect, "CtrlSelect")
        Me.CtrlSelect.myCollector = Nothing
        Me.CtrlSelect.Name = "CtrlSelect"
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.Search_ComboBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label3)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Search_TextBox)
        Me.SplitContainer2.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.CtrlItem_Items)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.PropertyGrid1)
        '
        'Search_ComboBox
        '
        resources.ApplyResources(Me.Search_ComboBox, "Search_ComboBox")
        Me.Search_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Search_ComboBox.DropDownWidth = 200
        Me.Search_ComboBox.FormattingEnabled = True
        Me.Search_ComboBox.Items.AddRange(New Object() {resources.GetString("Search_ComboBox.Items"), resources.GetString("Search_ComboBox.Items1"), resources.GetString("Search_ComboBox.Items2")})
        Me.Search_ComboBox.Name = "Search_ComboBox"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'Search_TextBox
        '
        resources.ApplyResources(Me.Search_TextBox, "Search_TextBox")
        Me.Search_TextBox.Name = "Search_TextBox"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'CtrlItem_Items
        '
        resources.ApplyResources(Me.CtrlItem_Items, "CtrlItem_Items")
        Me.CtrlItem_Items.Name = "CtrlItem_Items"
        Me.CtrlItem_Items.ourCollector = Nothing
        Me.CtrlItem_Items.ourIsEditMode = False
        Me.CtrlItem_Items.ourItems = Nothing
        '
        'PropertyGrid1
        '
        resources.ApplyResources(Me.PropertyGrid1, "PropertyGrid1")
        Me.PropertyGrid1.HelpBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PropertyGrid1.Name = "PropertyGrid1"
        Me.PropertyGrid1.ViewBackColor = System.Drawing.Color.Yellow
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel_AllItems, Me.ToolStripStatusLabel_ShowItem, Me.ToolStripStatus_SelectedColumn, Me.ToolStripStatusLabel_Count, Me.ToolStripStatusLabel_Sum, Me.ToolStripStatusLabel_Avg})
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'ToolStripStatusLabel_AllItems
        '
        Me.ToolStripStatusLabel_AllItems.Name = "ToolStripStatusLabel_AllItems"
        resources.ApplyResources(Me.ToolStripStatusLabel_AllItems, "ToolStripStatusLabel_AllItems")
        '
        'ToolStripStatusLabel_ShowItem
        '
        Me.ToolStripStatusLabel_ShowItem.BorderStyle = System.Windows.Forms.Border3DStyle.SunkenOuter
        Me.ToolStripStatusLabel_ShowItem.Name = "ToolStripStatusLabel_ShowItem"
        resources.ApplyResources(Me.ToolStripStatusLabel_ShowItem, "ToolStripStatusLabel_ShowItem")
        '
        'ToolStripStatus_SelectedColumn
        '
        Me.ToolStripStatus_SelectedColumn.Name = "ToolStripStatus_SelectedColumn"
        resources.ApplyResources(Me.ToolStripStatus_SelectedColumn, "ToolStripStatus_SelectedColumn")
        '
        'ToolStripStatusLabel_Count
        '
        Me.ToolStripStatusLabel_Count.Name = "ToolStripStatusLabel_Count"
        resources.ApplyResources(Me.ToolStripStatusLabel_Count, "ToolStripStatusLabel_Count")
        '
        'ToolStripStatusLabel_Sum
        '
        Me.ToolStripStatusLabel_Sum.Name = "ToolStripStatusLabel_Sum"
        resources.ApplyResources(Me.ToolStripStatusLabel_Sum, "ToolStripStatusLabel_Sum")
        '
        'ToolStripStatusLabel_Avg
        '
        Me.ToolStripStatusLabel_Avg.Name = "ToolStripStatusLabel_Avg"
        resources.ApplyResources(Me.ToolStripStatusLabel_Avg, "ToolStripStatusLabel_Avg")
        '
        'Form_Items
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.ControlBox = False
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Form_Items"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PropertyGrid1 As System.Windows.Forms.PropertyGrid
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CtrlItem_Items As SyriLin.Items_Ctrl
    Friend WithEvents CtrlSelect As SyriLin.CtrlSelect
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel_AllItems As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_ShowItem As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatus_SelectedColumn As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Sum As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel_Avg As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Search_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Search_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
