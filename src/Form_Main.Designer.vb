<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_Main
    Inherits System.Windows.Forms.Form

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

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.File_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&File")
        Me.New_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&New")
        Me.Open_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Open...")
        Me.Save_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Save")
        Me.SaveAs_MenuItem = New System.Windows.Forms.ToolStripMenuItem("Save &As...")
        Me.ReadOnly_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Read only")
        Me.PrintReport_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Print report")
        Me.ExportItems_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Export items...")
        Me.ExportProperties_MenuItem = New System.Windows.Forms.ToolStripMenuItem("Export p&roperties...")
        Me.ImportItems_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Import items...")
        Me.ImportProperties_MenuItem = New System.Windows.Forms.ToolStripMenuItem("Import proper&ties...")
        Me.Exit_MenuItem = New System.Windows.Forms.ToolStripMenuItem("E&xit")
        Me.Windows_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Windows")
        Me.ItemProperties_MenuItem = New System.Windows.Forms.ToolStripMenuItem("Item &properties")
        Me.Items_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Items")
        Me.Reports_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Reports")
        Me.Help_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Help")
        Me.Registration_MenuItem = New System.Windows.Forms.ToolStripMenuItem("&Registration...")
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.File_MenuItem, Me.Windows_MenuItem, Me.Help_MenuItem})
        Me.MenuStrip1.MdiWindowListItem = Me.Windows_MenuItem
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.Help_MenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Registration_MenuItem})
        Me.Windows_MenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ItemProperties_MenuItem, Me.Items_MenuItem, Me.Reports_MenuItem})
        '
        'File_MenuItem
        '
        Me.File_MenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.New_MenuItem, Me.Open_MenuItem, Me.Save_MenuItem, Me.SaveAs_MenuItem, New System.Windows.Forms.ToolStripSeparator, Me.PrintReport_MenuItem, New System.Windows.Forms.ToolStripSeparator, Me.ExportItems_MenuItem, Me.ExportProperties_MenuItem, Me.ImportItems_MenuItem, Me.ImportProperties_MenuItem, New System.Windows.Forms.ToolStripSeparator, Me.ReadOnly_MenuItem, New System.Windows.Forms.ToolStripSeparator, Me.Exit_MenuItem})
        Me.New_MenuItem.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N
        Me.Open_MenuItem.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O
        Me.Save_MenuItem.ShortcutKeys = System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S
        Me.ReadOnly_MenuItem.CheckOnClick = True
        '
        'Form_Main
        '
        Me.ClientSize = New System.Drawing.Size(1000, 700)
        Me.Controls.Add(Me.MenuStrip1)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents File_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents New_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Open_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Save_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAs_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReadOnly_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintReport_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportItems_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportProperties_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportItems_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportProperties_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Exit_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Windows_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ItemProperties_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Items_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Reports_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Help_MenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Registration_MenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
