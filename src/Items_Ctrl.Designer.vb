<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Items_Ctrl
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Items_Ctrl))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSplitButton_Options = New System.Windows.Forms.ToolStripSplitButton()
        Me.ColumnsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.AddCopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Item_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Item_New = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Reports_ToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ListView_Items = New SyriLin.OurListView()
        Me.ContextMenuStrip_Item = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RenameToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddNewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AddCopyToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeleteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.HideToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.SetRowColor_MenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SwitchOnRowColorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.FlowLayoutPanel_Pictures = New System.Windows.Forms.FlowLayoutPanel()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripButton_Picture_Delete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Picture_URL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Picture_Import = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton_Picture_SizeUp = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Picture_SizeDown = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton_Refresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.TextBox_Description = New System.Windows.Forms.TextBox()
        Me.ContextMenuStrip_Picture = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ImportNewPictureToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.DeletePictureToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.ContextMenuStrip_Item.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip3.SuspendLayout()
        Me.ContextMenuStrip_Picture.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.BackColor = System.Drawing.Color.Yellow
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ListView_Items)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSplitButton_Options, Me.ToolStripSeparator3, Me.ToolStripButton_Item_Delete, Me.ToolStripSeparator2, Me.ToolStripButton_Item_New, Me.ToolStripSeparator4, Me.Reports_ToolStripDropDownButton})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        '
        'ToolStripSplitButton_Options
        '
        Me.ToolStripSplitButton_Options.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSplitButton_Options.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton_Options.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ColumnsToolStripMenuItem, Me.ToolStripMenuItem1, Me.AddCopyToolStripMenuItem})
        resources.ApplyResources(Me.ToolStripSplitButton_Options, "ToolStripSplitButton_Options")
        Me.ToolStripSplitButton_Options.Name = "ToolStripSplitButton_Options"
        '
        'ColumnsToolStripMenuItem
        '
        Me.ColumnsToolStripMenuItem.Name = "ColumnsToolStripMenuItem"
        resources.ApplyResources(Me.ColumnsToolStripMenuItem, "ColumnsToolStripMenuItem")
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        resources.ApplyResources(Me.ToolStripMenuItem1, "ToolStripMenuItem1")
        '
        'AddCopyToolStripMenuItem
        '
        Me.AddCopyToolStripMenuItem.Name = "AddCopyToolStripMenuItem"
        resources.ApplyResources(Me.AddCopyToolStripMenuItem, "AddCopyToolStripMenuItem")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripButton_Item_Delete
        '
        Me.ToolStripButton_Item_Delete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_Item_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Item_Delete.Image = My.Resources.Resources.delete2
        resources.ApplyResources(Me.ToolStripButton_Item_Delete, "ToolStripButton_Item_Delete")
        Me.ToolStripButton_Item_Delete.Name = "ToolStripButton_Item_Delete"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButton_Item_New
        '
        Me.ToolStripButton_Item_New.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_Item_New.Image = My.Resources.Resources.NewDocument
        resources.ApplyResources(Me.ToolStripButton_Item_New, "ToolStripButton_Item_New")
        Me.ToolStripButton_Item_New.Name = "ToolStripButton_Item_New"
        Me.ToolStripButton_Item_New.Overflow = System.Windows.Forms.ToolStripItemOverflow.Never
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        '
        'Reports_ToolStripDropDownButton
        '
        Me.Reports_ToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Reports_ToolStripDropDownButton.Image = My.Resources.Resources.PrintPreviewHS
        resources.ApplyResources(Me.Reports_ToolStripDropDownButton, "Reports_ToolStripDropDownButton")
        Me.Reports_ToolStripDropDownButton.Name = "Reports_ToolStripDropDownButton"
        '
        'ListView_Items
        '
        resources.ApplyResources(Me.ListView_Items, "ListView_Items")
        Me.ListView_Items.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ListView_Items.ContextMenuStrip = Me.ContextMenuStrip_Item
        Me.ListView_Items.FullRowSelect = True
        Me.ListView_Items.GridLines = True
        Me.ListView_Items.HideSelection = False
        Me.ListView_Items.Name = "ListView_Items"
        Me.ListView_Items.Sorting = System.Windows.Forms.SortOrder.Ascending
        Me.ListView_Items.UseCompatibleStateImageBehavior = False
        Me.ListView_Items.View = System.Windows.Forms.View.Details
        '
        'ContextMenuStrip_Item
        '
        Me.ContextMenuStrip_Item.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RenameToolStripMenuItem1, Me.AddNewToolStripMenuItem, Me.AddCopyToolStripMenuItem1, Me.ToolStripMenuItem2, Me.DeleteToolStripMenuItem, Me.ToolStripMenuItem4, Me.HideToolStripMenuItem, Me.ToolStripMenuItem5, Me.SetRowColor_MenuItem, Me.SwitchOnRowColorsToolStripMenuItem})
        Me.ContextMenuStrip_Item.Name = "ContextMenuStrip_Item"
        resources.ApplyResources(Me.ContextMenuStrip_Item, "ContextMenuStrip_Item")
        '
        'RenameToolStripMenuItem1
        '
        Me.RenameToolStripMenuItem1.Image = My.Resources.Resources.EditInformation
        resources.ApplyResources(Me.RenameToolStripMenuItem1, "RenameToolStripMenuItem1")
        Me.RenameToolStripMenuItem1.Name = "RenameToolStripMenuItem1"
        '
        'AddNewToolStripMenuItem
        '
        Me.AddNewToolStripMenuItem.Image = My.Resources.Resources.NewDocument
        resources.ApplyResources(Me.AddNewToolStripMenuItem, "AddNewToolStripMenuItem")
        Me.AddNewToolStripMenuItem.Name = "AddNewToolStripMenuItem"
        '
        'AddCopyToolStripMenuItem1
        '
        Me.AddCopyToolStripMenuItem1.Name = "AddCopyToolStripMenuItem1"
        resources.ApplyResources(Me.AddCopyToolStripMenuItem1, "AddCopyToolStripMenuItem1")
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        resources.ApplyResources(Me.ToolStripMenuItem2, "ToolStripMenuItem2")
        '
        'DeleteToolStripMenuItem
        '
        Me.DeleteToolStripMenuItem.Image = My.Resources.Resources.delete2
        resources.ApplyResources(Me.DeleteToolStripMenuItem, "DeleteToolStripMenuItem")
        Me.DeleteToolStripMenuItem.Name = "DeleteToolStripMenuItem"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        resources.ApplyResources(Me.ToolStripMenuItem4, "ToolStripMenuItem4")
        '
        'HideToolStripMenuItem
        '
        Me.HideToolStripMenuItem.Name = "HideToolStripMenuItem"
        resources.ApplyResources(Me.HideToolStripMenuItem, "HideToolStripMenuItem")
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(Me.ToolStripMenuItem5, "ToolStripMenuItem5")
        '
        'SetRowColor_MenuItem
        '
        Me.SetRowColor_MenuItem.Name = "SetRowColor_MenuItem"
        resources.ApplyResources(Me.SetRowColor_MenuItem, "SetRowColor_MenuItem")
        '
        'SwitchOnRowColorsToolStripMenuItem
        '
        Me.SwitchOnRowColorsToolStripMenuItem.Name = "SwitchOnRowColorsToolStripMenuItem"
        resources.ApplyResources(Me.SwitchOnRowColorsToolStripMenuItem, "SwitchOnRowColorsToolStripMenuItem")
        '
        'SplitContainer2
        '
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.BackColor = System.Drawing.Color.Yellow
        Me.SplitContainer2.Panel1.Controls.Add(Me.FlowLayoutPanel_Pictures)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ToolStrip2)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.BackColor = System.Drawing.Color.Yellow
        Me.SplitContainer2.Panel2.Controls.Add(Me.ToolStrip3)
        Me.SplitContainer2.Panel2.Controls.Add(Me.TextBox_Description)
        '
        'FlowLayoutPanel_Pictures
        '
        resources.ApplyResources(Me.FlowLayoutPanel_Pictures, "FlowLayoutPanel_Pictures")
        Me.FlowLayoutPanel_Pictures.Name = "FlowLayoutPanel_Pictures"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripButton_Picture_Delete, Me.ToolStripButton_Picture_URL, Me.ToolStripButton_Picture_Import, Me.ToolStripSeparator1, Me.ToolStripButton_Picture_SizeUp, Me.ToolStripButton_Picture_SizeDown, Me.ToolStripButton_Refresh})
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        resources.ApplyResources(Me.ToolStripLabel2, "ToolStripLabel2")
        '
        'ToolStripButton_Picture_Delete
        '
        Me.ToolStripButton_Picture_Delete.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_Picture_Delete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Picture_Delete.Image = My.Resources.Resources.delete2
        resources.ApplyResources(Me.ToolStripButton_Picture_Delete, "ToolStripButton_Picture_Delete")
        Me.ToolStripButton_Picture_Delete.Name = "ToolStripButton_Picture_Delete"
        '
        'ToolStripButton_Picture_URL
        '
        Me.ToolStripButton_Picture_URL.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_Picture_URL.Image = My.Resources.Resources.NewDocument
        resources.ApplyResources(Me.ToolStripButton_Picture_URL, "ToolStripButton_Picture_URL")
        Me.ToolStripButton_Picture_URL.Name = "ToolStripButton_Picture_URL"
        '
        'ToolStripButton_Picture_Import
        '
        Me.ToolStripButton_Picture_Import.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_Picture_Import.Image = My.Resources.Resources.NewDocument
        resources.ApplyResources(Me.ToolStripButton_Picture_Import, "ToolStripButton_Picture_Import")
        Me.ToolStripButton_Picture_Import.Name = "ToolStripButton_Picture_Import"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripButton_Picture_SizeUp
        '
        Me.ToolStripButton_Picture_SizeUp.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Picture_SizeUp.Image = My.Resources.Resources.ZoomPlus
        resources.ApplyResources(Me.ToolStripButton_Picture_SizeUp, "ToolStripButton_Picture_SizeUp")
        Me.ToolStripButton_Picture_SizeUp.Name = "ToolStripButton_Picture_SizeUp"
        '
        'ToolStripButton_Picture_SizeDown
        '
        Me.ToolStripButton_Picture_SizeDown.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Picture_SizeDown.Image = My.Resources.Resources.ZoomPMinus
        resources.ApplyResources(Me.ToolStripButton_Picture_SizeDown, "ToolStripButton_Picture_SizeDown")
        Me.ToolStripButton_Picture_SizeDown.Name = "ToolStripButton_Picture_SizeDown"
        '
        'ToolStripButton_Refresh
        '
        Me.ToolStripButton_Refresh.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.ToolStripButton_Refresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton_Refresh.Image = My.Resources.Resources.RefreshDocView
        resources.ApplyResources(Me.ToolStripButton_Refresh, "ToolStripButton_Refresh")
        Me.ToolStripButton_Refresh.Name = "ToolStripButton_Refresh"
        '
        'ToolStrip3
        '
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel3})
        resources.ApplyResources(Me.ToolStrip3, "ToolStrip3")
        Me.ToolStrip3.Name = "ToolStrip3"
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        resources.ApplyResources(Me.ToolStripLabel3, "ToolStripLabel3")
        '
        'TextBox_Description
        '
        Me.TextBox_Description.AcceptsReturn = True
        resources.ApplyResources(Me.TextBox_Description, "TextBox_Description")
        Me.TextBox_Description.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.TextBox_Description.Name = "TextBox_Description"
        '
        'ContextMenuStrip_Picture
        '
        Me.ContextMenuStrip_Picture.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImportNewPictureToolStripMenuItem, Me.ToolStripMenuItem3, Me.DeletePictureToolStripMenuItem1})
        Me.ContextMenuStrip_Picture.Name = "ContextMenuStrip_Picture"
        resources.ApplyResources(Me.ContextMenuStrip_Picture, "ContextMenuStrip_Picture")
        '
        'ImportNewPictureToolStripMenuItem
        '
        Me.ImportNewPictureToolStripMenuItem.Image = My.Resources.Resources.NewDocument
        resources.ApplyResources(Me.ImportNewPictureToolStripMenuItem, "ImportNewPictureToolStripMenuItem")
        Me.ImportNewPictureToolStripMenuItem.Name = "ImportNewPictureToolStripMenuItem"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        resources.ApplyResources(Me.ToolStripMenuItem3, "ToolStripMenuItem3")
        '
        'DeletePictureToolStripMenuItem1
        '
        Me.DeletePictureToolStripMenuItem1.Image = My.Resources.Resources.delete2
        resources.ApplyResources(Me.DeletePictureToolStripMenuItem1, "DeletePictureToolStripMenuItem1")
        Me.DeletePictureToolStripMenuItem1.Name = "DeletePictureToolStripMenuItem1"
        '
        'Items_Ctrl
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Items_Ctrl"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ContextMenuStrip_Item.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.PerformLayout()
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ContextMenuStrip_Picture.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox_Description As System.Windows.Forms.TextBox
    Friend WithEvents ListView_Items As SyriLin.OurListView
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton_Picture_Import As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Picture_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents FlowLayoutPanel_Pictures As System.Windows.Forms.FlowLayoutPanel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Picture_SizeUp As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Picture_SizeDown As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Refresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Item_Delete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Item_New As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSplitButton_Options As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ColumnsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ContextMenuStrip_Item As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ContextMenuStrip_Picture As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RenameToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddNewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeleteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportNewPictureToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DeletePictureToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AddCopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AddCopyToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Reports_ToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents HideToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton_Picture_URL As System.Windows.Forms.ToolStripButton
    Friend WithEvents SetRowColor_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SwitchOnRowColorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
End Class
