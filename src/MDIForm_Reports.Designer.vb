<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MDIForm_Reports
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MDIForm_Reports))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.CtrlItemProperties = New SyriLin.ItemProperties_Ctrl()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.Border_ToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.BorderPen_ToolStripColorPicker = New OfficePickers.ColorPicker.ToolStripColorPicker()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Fill_ToolStripLabel = New System.Windows.Forms.ToolStripLabel()
        Me.Fill_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.FillColor1_ToolStripColorPicker = New OfficePickers.ColorPicker.ToolStripColorPicker()
        Me.FillColor2_ToolStripColorPicker2 = New OfficePickers.ColorPicker.ToolStripColorPicker()
        Me.FillDirection_ToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Fill_HorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fill_VerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fill_ForwardDiagonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Fill_BackwardDiagonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.TextColor1_ToolStripColorPicker = New OfficePickers.ColorPicker.ToolStripColorPicker()
        Me.TextColor2_ToolStripColorPicker = New OfficePickers.ColorPicker.ToolStripColorPicker()
        Me.TextDirection_ToolStripDropDownButton = New System.Windows.Forms.ToolStripDropDownButton()
        Me.Text_HorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Text_VerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Text_ForwardDiagonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Text_BackwardDiagonalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Text_Bold_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Text_Italic_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Text_Underline_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Text_Strikeout_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Text_FontName_ToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.Text_FontSize_ToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.Tool_Preview_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Tool_PrintLandscape_ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.Zoom_ToolStripComboBox = New System.Windows.Forms.ToolStripComboBox()
        Me.Fill_ToolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.ReportHF_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.PageHF_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Sections_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tool_Normal_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tool_Delete_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.Tool_Line_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Rect_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Text_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Tool_Picture_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.Bindings_ToolStripButton = New System.Windows.Forms.ToolStripButton()
        Me.ReportCtrl = New SyriLin.ReportCtrl()
        Me.PropertyGrid = New System.Windows.Forms.PropertyGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Reports_ComboBox = New System.Windows.Forms.ComboBox()
        Me.ReportListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Report_Rename_Button = New System.Windows.Forms.Button()
        Me.Report_New_Button = New System.Windows.Forms.Button()
        Me.Report_Delete_Button = New System.Windows.Forms.Button()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.ReportListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.AccessibleDescription = Nothing
        Me.SplitContainer1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1, "SplitContainer1")
        Me.SplitContainer1.BackgroundImage = Nothing
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Font = Nothing
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.AccessibleDescription = Nothing
        Me.SplitContainer1.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1.Panel1, "SplitContainer1.Panel1")
        Me.SplitContainer1.Panel1.BackgroundImage = Nothing
        Me.SplitContainer1.Panel1.Controls.Add(Me.CtrlItemProperties)
        Me.SplitContainer1.Panel1.Font = Nothing
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AccessibleDescription = Nothing
        Me.SplitContainer1.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer1.Panel2, "SplitContainer1.Panel2")
        Me.SplitContainer1.Panel2.BackgroundImage = Nothing
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer2)
        Me.SplitContainer1.Panel2.Font = Nothing
        '
        'CtrlItemProperties
        '
        Me.CtrlItemProperties.AccessibleDescription = Nothing
        Me.CtrlItemProperties.AccessibleName = Nothing
        resources.ApplyResources(Me.CtrlItemProperties, "CtrlItemProperties")
        Me.CtrlItemProperties.BackColor = System.Drawing.Color.Yellow
        Me.CtrlItemProperties.BackgroundImage = Nothing
        Me.CtrlItemProperties.Font = Nothing
        Me.CtrlItemProperties.Name = "CtrlItemProperties"
        Me.CtrlItemProperties.OurEnableDrag = False
        Me.CtrlItemProperties.OurIsEditMode = False
        Me.CtrlItemProperties.OurItemPropertyGroups = Nothing
        Me.CtrlItemProperties.OurShowNameField = True
        '
        'SplitContainer2
        '
        Me.SplitContainer2.AccessibleDescription = Nothing
        Me.SplitContainer2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer2, "SplitContainer2")
        Me.SplitContainer2.BackgroundImage = Nothing
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Font = Nothing
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.AccessibleDescription = Nothing
        Me.SplitContainer2.Panel1.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer2.Panel1, "SplitContainer2.Panel1")
        Me.SplitContainer2.Panel1.BackgroundImage = Nothing
        Me.SplitContainer2.Panel1.Controls.Add(Me.ToolStrip2)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ToolStrip1)
        Me.SplitContainer2.Panel1.Controls.Add(Me.ReportCtrl)
        Me.SplitContainer2.Panel1.Font = Nothing
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.AccessibleDescription = Nothing
        Me.SplitContainer2.Panel2.AccessibleName = Nothing
        resources.ApplyResources(Me.SplitContainer2.Panel2, "SplitContainer2.Panel2")
        Me.SplitContainer2.Panel2.BackgroundImage = Nothing
        Me.SplitContainer2.Panel2.Controls.Add(Me.PropertyGrid)
        Me.SplitContainer2.Panel2.Font = Nothing
        '
        'ToolStrip2
        '
        Me.ToolStrip2.AccessibleDescription = Nothing
        Me.ToolStrip2.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip2, "ToolStrip2")
        Me.ToolStrip2.BackgroundImage = Nothing
        Me.ToolStrip2.Font = Nothing
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Border_ToolStripLabel, Me.BorderPen_ToolStripColorPicker, Me.ToolStripSeparator3, Me.Fill_ToolStripLabel, Me.Fill_ToolStripButton, Me.FillColor1_ToolStripColorPicker, Me.FillColor2_ToolStripColorPicker2, Me.FillDirection_ToolStripDropDownButton, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.TextColor1_ToolStripColorPicker, Me.TextColor2_ToolStripColorPicker, Me.TextDirection_ToolStripDropDownButton, Me.Text_Bold_ToolStripButton, Me.Text_Italic_ToolStripButton, Me.Text_Underline_ToolStripButton, Me.Text_Strikeout_ToolStripButton, Me.Text_FontName_ToolStripComboBox, Me.Text_FontSize_ToolStripComboBox})
        Me.ToolStrip2.Name = "ToolStrip2"
        '
        'Border_ToolStripLabel
        '
        Me.Border_ToolStripLabel.AccessibleDescription = Nothing
        Me.Border_ToolStripLabel.AccessibleName = Nothing
        resources.ApplyResources(Me.Border_ToolStripLabel, "Border_ToolStripLabel")
        Me.Border_ToolStripLabel.BackgroundImage = Nothing
        Me.Border_ToolStripLabel.Name = "Border_ToolStripLabel"
        '
        'BorderPen_ToolStripColorPicker
        '
        Me.BorderPen_ToolStripColorPicker.AccessibleDescription = Nothing
        Me.BorderPen_ToolStripColorPicker.AccessibleName = Nothing
        resources.ApplyResources(Me.BorderPen_ToolStripColorPicker, "BorderPen_ToolStripColorPicker")
        Me.BorderPen_ToolStripColorPicker.BackgroundImage = Nothing
        Me.BorderPen_ToolStripColorPicker.ButtonDisplayStyle = OfficePickers.ColorPicker.ToolStripColorPickerDisplayType.ImageAndDropDown
        Me.BorderPen_ToolStripColorPicker.Color = System.Drawing.Color.Black
        Me.BorderPen_ToolStripColorPicker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.BorderPen_ToolStripColorPicker.Name = "BorderPen_ToolStripColorPicker"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.AccessibleDescription = Nothing
        Me.ToolStripSeparator3.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        '
        'Fill_ToolStripLabel
        '
        Me.Fill_ToolStripLabel.AccessibleDescription = Nothing
        Me.Fill_ToolStripLabel.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_ToolStripLabel, "Fill_ToolStripLabel")
        Me.Fill_ToolStripLabel.BackgroundImage = Nothing
        Me.Fill_ToolStripLabel.Name = "Fill_ToolStripLabel"
        '
        'Fill_ToolStripButton
        '
        Me.Fill_ToolStripButton.AccessibleDescription = Nothing
        Me.Fill_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_ToolStripButton, "Fill_ToolStripButton")
        Me.Fill_ToolStripButton.BackgroundImage = Nothing
        Me.Fill_ToolStripButton.CheckOnClick = True
        Me.Fill_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Fill_ToolStripButton.Name = "Fill_ToolStripButton"
        '
        'FillColor1_ToolStripColorPicker
        '
        Me.FillColor1_ToolStripColorPicker.AccessibleDescription = Nothing
        Me.FillColor1_ToolStripColorPicker.AccessibleName = Nothing
        resources.ApplyResources(Me.FillColor1_ToolStripColorPicker, "FillColor1_ToolStripColorPicker")
        Me.FillColor1_ToolStripColorPicker.BackgroundImage = Nothing
        Me.FillColor1_ToolStripColorPicker.ButtonDisplayStyle = OfficePickers.ColorPicker.ToolStripColorPickerDisplayType.ImageAndDropDown
        Me.FillColor1_ToolStripColorPicker.Color = System.Drawing.Color.White
        Me.FillColor1_ToolStripColorPicker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FillColor1_ToolStripColorPicker.Name = "FillColor1_ToolStripColorPicker"
        '
        'FillColor2_ToolStripColorPicker2
        '
        Me.FillColor2_ToolStripColorPicker2.AccessibleDescription = Nothing
        Me.FillColor2_ToolStripColorPicker2.AccessibleName = Nothing
        resources.ApplyResources(Me.FillColor2_ToolStripColorPicker2, "FillColor2_ToolStripColorPicker2")
        Me.FillColor2_ToolStripColorPicker2.BackgroundImage = Nothing
        Me.FillColor2_ToolStripColorPicker2.ButtonDisplayStyle = OfficePickers.ColorPicker.ToolStripColorPickerDisplayType.ImageAndDropDown
        Me.FillColor2_ToolStripColorPicker2.Color = System.Drawing.Color.White
        Me.FillColor2_ToolStripColorPicker2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FillColor2_ToolStripColorPicker2.Name = "FillColor2_ToolStripColorPicker2"
        '
        'FillDirection_ToolStripDropDownButton
        '
        Me.FillDirection_ToolStripDropDownButton.AccessibleDescription = Nothing
        Me.FillDirection_ToolStripDropDownButton.AccessibleName = Nothing
        resources.ApplyResources(Me.FillDirection_ToolStripDropDownButton, "FillDirection_ToolStripDropDownButton")
        Me.FillDirection_ToolStripDropDownButton.BackgroundImage = Nothing
        Me.FillDirection_ToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FillDirection_ToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Fill_HorizontalToolStripMenuItem, Me.Fill_VerticalToolStripMenuItem, Me.Fill_ForwardDiagonalToolStripMenuItem, Me.Fill_BackwardDiagonalToolStripMenuItem})
        Me.FillDirection_ToolStripDropDownButton.Name = "FillDirection_ToolStripDropDownButton"
        '
        'Fill_HorizontalToolStripMenuItem
        '
        Me.Fill_HorizontalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Fill_HorizontalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_HorizontalToolStripMenuItem, "Fill_HorizontalToolStripMenuItem")
        Me.Fill_HorizontalToolStripMenuItem.BackgroundImage = Nothing
        Me.Fill_HorizontalToolStripMenuItem.Name = "Fill_HorizontalToolStripMenuItem"
        Me.Fill_HorizontalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Fill_VerticalToolStripMenuItem
        '
        Me.Fill_VerticalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Fill_VerticalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_VerticalToolStripMenuItem, "Fill_VerticalToolStripMenuItem")
        Me.Fill_VerticalToolStripMenuItem.BackgroundImage = Nothing
        Me.Fill_VerticalToolStripMenuItem.Name = "Fill_VerticalToolStripMenuItem"
        Me.Fill_VerticalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Fill_ForwardDiagonalToolStripMenuItem
        '
        Me.Fill_ForwardDiagonalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Fill_ForwardDiagonalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_ForwardDiagonalToolStripMenuItem, "Fill_ForwardDiagonalToolStripMenuItem")
        Me.Fill_ForwardDiagonalToolStripMenuItem.BackgroundImage = Nothing
        Me.Fill_ForwardDiagonalToolStripMenuItem.Name = "Fill_ForwardDiagonalToolStripMenuItem"
        Me.Fill_ForwardDiagonalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Fill_BackwardDiagonalToolStripMenuItem
        '
        Me.Fill_BackwardDiagonalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Fill_BackwardDiagonalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_BackwardDiagonalToolStripMenuItem, "Fill_BackwardDiagonalToolStripMenuItem")
        Me.Fill_BackwardDiagonalToolStripMenuItem.BackgroundImage = Nothing
        Me.Fill_BackwardDiagonalToolStripMenuItem.Name = "Fill_BackwardDiagonalToolStripMenuItem"
        Me.Fill_BackwardDiagonalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.AccessibleDescription = Nothing
        Me.ToolStripSeparator4.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator4, "ToolStripSeparator4")
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AccessibleDescription = Nothing
        Me.ToolStripLabel1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripLabel1, "ToolStripLabel1")
        Me.ToolStripLabel1.BackgroundImage = Nothing
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        '
        'TextColor1_ToolStripColorPicker
        '
        Me.TextColor1_ToolStripColorPicker.AccessibleDescription = Nothing
        Me.TextColor1_ToolStripColorPicker.AccessibleName = Nothing
        resources.ApplyResources(Me.TextColor1_ToolStripColorPicker, "TextColor1_ToolStripColorPicker")
        Me.TextColor1_ToolStripColorPicker.BackgroundImage = Nothing
        Me.TextColor1_ToolStripColorPicker.ButtonDisplayStyle = OfficePickers.ColorPicker.ToolStripColorPickerDisplayType.ImageAndDropDown
        Me.TextColor1_ToolStripColorPicker.Color = System.Drawing.Color.Black
        Me.TextColor1_ToolStripColorPicker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TextColor1_ToolStripColorPicker.Name = "TextColor1_ToolStripColorPicker"
        '
        'TextColor2_ToolStripColorPicker
        '
        Me.TextColor2_ToolStripColorPicker.AccessibleDescription = Nothing
        Me.TextColor2_ToolStripColorPicker.AccessibleName = Nothing
        resources.ApplyResources(Me.TextColor2_ToolStripColorPicker, "TextColor2_ToolStripColorPicker")
        Me.TextColor2_ToolStripColorPicker.BackgroundImage = Nothing
        Me.TextColor2_ToolStripColorPicker.ButtonDisplayStyle = OfficePickers.ColorPicker.ToolStripColorPickerDisplayType.ImageAndDropDown
        Me.TextColor2_ToolStripColorPicker.Color = System.Drawing.Color.Black
        Me.TextColor2_ToolStripColorPicker.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TextColor2_ToolStripColorPicker.Name = "TextColor2_ToolStripColorPicker"
        '
        'TextDirection_ToolStripDropDownButton
        '
        Me.TextDirection_ToolStripDropDownButton.AccessibleDescription = Nothing
        Me.TextDirection_ToolStripDropDownButton.AccessibleName = Nothing
        resources.ApplyResources(Me.TextDirection_ToolStripDropDownButton, "TextDirection_ToolStripDropDownButton")
        Me.TextDirection_ToolStripDropDownButton.BackgroundImage = Nothing
        Me.TextDirection_ToolStripDropDownButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.TextDirection_ToolStripDropDownButton.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Text_HorizontalToolStripMenuItem, Me.Text_VerticalToolStripMenuItem, Me.Text_ForwardDiagonalToolStripMenuItem, Me.Text_BackwardDiagonalToolStripMenuItem})
        Me.TextDirection_ToolStripDropDownButton.Name = "TextDirection_ToolStripDropDownButton"
        '
        'Text_HorizontalToolStripMenuItem
        '
        Me.Text_HorizontalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Text_HorizontalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_HorizontalToolStripMenuItem, "Text_HorizontalToolStripMenuItem")
        Me.Text_HorizontalToolStripMenuItem.BackgroundImage = Nothing
        Me.Text_HorizontalToolStripMenuItem.Name = "Text_HorizontalToolStripMenuItem"
        Me.Text_HorizontalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Text_VerticalToolStripMenuItem
        '
        Me.Text_VerticalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Text_VerticalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_VerticalToolStripMenuItem, "Text_VerticalToolStripMenuItem")
        Me.Text_VerticalToolStripMenuItem.BackgroundImage = Nothing
        Me.Text_VerticalToolStripMenuItem.Name = "Text_VerticalToolStripMenuItem"
        Me.Text_VerticalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Text_ForwardDiagonalToolStripMenuItem
        '
        Me.Text_ForwardDiagonalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Text_ForwardDiagonalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_ForwardDiagonalToolStripMenuItem, "Text_ForwardDiagonalToolStripMenuItem")
        Me.Text_ForwardDiagonalToolStripMenuItem.BackgroundImage = Nothing
        Me.Text_ForwardDiagonalToolStripMenuItem.Name = "Text_ForwardDiagonalToolStripMenuItem"
        Me.Text_ForwardDiagonalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Text_BackwardDiagonalToolStripMenuItem
        '
        Me.Text_BackwardDiagonalToolStripMenuItem.AccessibleDescription = Nothing
        Me.Text_BackwardDiagonalToolStripMenuItem.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_BackwardDiagonalToolStripMenuItem, "Text_BackwardDiagonalToolStripMenuItem")
        Me.Text_BackwardDiagonalToolStripMenuItem.BackgroundImage = Nothing
        Me.Text_BackwardDiagonalToolStripMenuItem.Name = "Text_BackwardDiagonalToolStripMenuItem"
        Me.Text_BackwardDiagonalToolStripMenuItem.ShortcutKeyDisplayString = Nothing
        '
        'Text_Bold_ToolStripButton
        '
        Me.Text_Bold_ToolStripButton.AccessibleDescription = Nothing
        Me.Text_Bold_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_Bold_ToolStripButton, "Text_Bold_ToolStripButton")
        Me.Text_Bold_ToolStripButton.BackgroundImage = Nothing
        Me.Text_Bold_ToolStripButton.CheckOnClick = True
        Me.Text_Bold_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Text_Bold_ToolStripButton.Name = "Text_Bold_ToolStripButton"
        '
        'Text_Italic_ToolStripButton
        '
        Me.Text_Italic_ToolStripButton.AccessibleDescription = Nothing
        Me.Text_Italic_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_Italic_ToolStripButton, "Text_Italic_ToolStripButton")
        Me.Text_Italic_ToolStripButton.BackgroundImage = Nothing
        Me.Text_Italic_ToolStripButton.CheckOnClick = True
        Me.Text_Italic_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Text_Italic_ToolStripButton.Name = "Text_Italic_ToolStripButton"
        '
        'Text_Underline_ToolStripButton
        '
        Me.Text_Underline_ToolStripButton.AccessibleDescription = Nothing
        Me.Text_Underline_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_Underline_ToolStripButton, "Text_Underline_ToolStripButton")
        Me.Text_Underline_ToolStripButton.BackgroundImage = Nothing
        Me.Text_Underline_ToolStripButton.CheckOnClick = True
        Me.Text_Underline_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Text_Underline_ToolStripButton.Name = "Text_Underline_ToolStripButton"
        '
        'Text_Strikeout_ToolStripButton
        '
        Me.Text_Strikeout_ToolStripButton.AccessibleDescription = Nothing
        Me.Text_Strikeout_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_Strikeout_ToolStripButton, "Text_Strikeout_ToolStripButton")
        Me.Text_Strikeout_ToolStripButton.BackgroundImage = Nothing
        Me.Text_Strikeout_ToolStripButton.CheckOnClick = True
        Me.Text_Strikeout_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Text_Strikeout_ToolStripButton.Name = "Text_Strikeout_ToolStripButton"
        '
        'Text_FontName_ToolStripComboBox
        '
        Me.Text_FontName_ToolStripComboBox.AccessibleDescription = Nothing
        Me.Text_FontName_ToolStripComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_FontName_ToolStripComboBox, "Text_FontName_ToolStripComboBox")
        Me.Text_FontName_ToolStripComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Text_FontName_ToolStripComboBox.Name = "Text_FontName_ToolStripComboBox"
        '
        'Text_FontSize_ToolStripComboBox
        '
        Me.Text_FontSize_ToolStripComboBox.AccessibleDescription = Nothing
        Me.Text_FontSize_ToolStripComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.Text_FontSize_ToolStripComboBox, "Text_FontSize_ToolStripComboBox")
        Me.Text_FontSize_ToolStripComboBox.Name = "Text_FontSize_ToolStripComboBox"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.AccessibleDescription = Nothing
        Me.ToolStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.BackgroundImage = Nothing
        Me.ToolStrip1.Font = Nothing
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Tool_Preview_ToolStripButton, Me.Tool_PrintLandscape_ToolStripButton1, Me.ToolStripSeparator7, Me.Zoom_ToolStripComboBox, Me.Fill_ToolStripSeparator, Me.ReportHF_ToolStripButton, Me.PageHF_ToolStripButton, Me.Sections_ToolStripButton, Me.ToolStripSeparator2, Me.Tool_Normal_ToolStripButton, Me.ToolStripSeparator5, Me.Tool_Delete_ToolStripButton, Me.ToolStripSeparator6, Me.Tool_Line_ToolStripButton, Me.Tool_Rect_ToolStripButton, Me.Tool_Text_ToolStripButton, Me.Tool_Picture_ToolStripButton, Me.Bindings_ToolStripButton})
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'Tool_Preview_ToolStripButton
        '
        Me.Tool_Preview_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Preview_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Preview_ToolStripButton, "Tool_Preview_ToolStripButton")
        Me.Tool_Preview_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Preview_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Preview_ToolStripButton.Name = "Tool_Preview_ToolStripButton"
        '
        'Tool_PrintLandscape_ToolStripButton1
        '
        Me.Tool_PrintLandscape_ToolStripButton1.AccessibleDescription = Nothing
        Me.Tool_PrintLandscape_ToolStripButton1.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_PrintLandscape_ToolStripButton1, "Tool_PrintLandscape_ToolStripButton1")
        Me.Tool_PrintLandscape_ToolStripButton1.BackgroundImage = Nothing
        Me.Tool_PrintLandscape_ToolStripButton1.CheckOnClick = True
        Me.Tool_PrintLandscape_ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_PrintLandscape_ToolStripButton1.Image = Global.SyriLin.My.Resources.Resources.PrintLandscape1
        Me.Tool_PrintLandscape_ToolStripButton1.Name = "Tool_PrintLandscape_ToolStripButton1"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.AccessibleDescription = Nothing
        Me.ToolStripSeparator7.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator7, "ToolStripSeparator7")
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        '
        'Zoom_ToolStripComboBox
        '
        Me.Zoom_ToolStripComboBox.AccessibleDescription = Nothing
        Me.Zoom_ToolStripComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.Zoom_ToolStripComboBox, "Zoom_ToolStripComboBox")
        Me.Zoom_ToolStripComboBox.Items.AddRange(New Object() {resources.GetString("Zoom_ToolStripComboBox.Items"), resources.GetString("Zoom_ToolStripComboBox.Items1"), resources.GetString("Zoom_ToolStripComboBox.Items2"), resources.GetString("Zoom_ToolStripComboBox.Items3"), resources.GetString("Zoom_ToolStripComboBox.Items4"), resources.GetString("Zoom_ToolStripComboBox.Items5"), resources.GetString("Zoom_ToolStripComboBox.Items6"), resources.GetString("Zoom_ToolStripComboBox.Items7"), resources.GetString("Zoom_ToolStripComboBox.Items8")})
        Me.Zoom_ToolStripComboBox.Name = "Zoom_ToolStripComboBox"
        '
        'Fill_ToolStripSeparator
        '
        Me.Fill_ToolStripSeparator.AccessibleDescription = Nothing
        Me.Fill_ToolStripSeparator.AccessibleName = Nothing
        resources.ApplyResources(Me.Fill_ToolStripSeparator, "Fill_ToolStripSeparator")
        Me.Fill_ToolStripSeparator.Name = "Fill_ToolStripSeparator"
        '
        'ReportHF_ToolStripButton
        '
        Me.ReportHF_ToolStripButton.AccessibleDescription = Nothing
        Me.ReportHF_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.ReportHF_ToolStripButton, "ReportHF_ToolStripButton")
        Me.ReportHF_ToolStripButton.BackgroundImage = Nothing
        Me.ReportHF_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ReportHF_ToolStripButton.Name = "ReportHF_ToolStripButton"
        '
        'PageHF_ToolStripButton
        '
        Me.PageHF_ToolStripButton.AccessibleDescription = Nothing
        Me.PageHF_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.PageHF_ToolStripButton, "PageHF_ToolStripButton")
        Me.PageHF_ToolStripButton.BackgroundImage = Nothing
        Me.PageHF_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.PageHF_ToolStripButton.Name = "PageHF_ToolStripButton"
        '
        'Sections_ToolStripButton
        '
        Me.Sections_ToolStripButton.AccessibleDescription = Nothing
        Me.Sections_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Sections_ToolStripButton, "Sections_ToolStripButton")
        Me.Sections_ToolStripButton.BackgroundImage = Nothing
        Me.Sections_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Sections_ToolStripButton.Name = "Sections_ToolStripButton"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.AccessibleDescription = Nothing
        Me.ToolStripSeparator2.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        '
        'Tool_Normal_ToolStripButton
        '
        Me.Tool_Normal_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Normal_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Normal_ToolStripButton, "Tool_Normal_ToolStripButton")
        Me.Tool_Normal_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Normal_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Normal_ToolStripButton.Name = "Tool_Normal_ToolStripButton"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.AccessibleDescription = Nothing
        Me.ToolStripSeparator5.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator5, "ToolStripSeparator5")
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        '
        'Tool_Delete_ToolStripButton
        '
        Me.Tool_Delete_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Delete_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Delete_ToolStripButton, "Tool_Delete_ToolStripButton")
        Me.Tool_Delete_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Delete_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Delete_ToolStripButton.Name = "Tool_Delete_ToolStripButton"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.AccessibleDescription = Nothing
        Me.ToolStripSeparator6.AccessibleName = Nothing
        resources.ApplyResources(Me.ToolStripSeparator6, "ToolStripSeparator6")
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        '
        'Tool_Line_ToolStripButton
        '
        Me.Tool_Line_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Line_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Line_ToolStripButton, "Tool_Line_ToolStripButton")
        Me.Tool_Line_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Line_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Line_ToolStripButton.Image = Global.SyriLin.My.Resources.Resources.Drawings_Line
        Me.Tool_Line_ToolStripButton.Name = "Tool_Line_ToolStripButton"
        '
        'Tool_Rect_ToolStripButton
        '
        Me.Tool_Rect_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Rect_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Rect_ToolStripButton, "Tool_Rect_ToolStripButton")
        Me.Tool_Rect_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Rect_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Rect_ToolStripButton.Image = Global.SyriLin.My.Resources.Resources.Drawings_Rect
        Me.Tool_Rect_ToolStripButton.Name = "Tool_Rect_ToolStripButton"
        '
        'Tool_Text_ToolStripButton
        '
        Me.Tool_Text_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Text_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Text_ToolStripButton, "Tool_Text_ToolStripButton")
        Me.Tool_Text_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Text_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Text_ToolStripButton.Image = Global.SyriLin.My.Resources.Resources.Drawings_Text
        Me.Tool_Text_ToolStripButton.Name = "Tool_Text_ToolStripButton"
        '
        'Tool_Picture_ToolStripButton
        '
        Me.Tool_Picture_ToolStripButton.AccessibleDescription = Nothing
        Me.Tool_Picture_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Tool_Picture_ToolStripButton, "Tool_Picture_ToolStripButton")
        Me.Tool_Picture_ToolStripButton.BackgroundImage = Nothing
        Me.Tool_Picture_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.Tool_Picture_ToolStripButton.Image = Global.SyriLin.My.Resources.Resources.Drawings_Picture
        Me.Tool_Picture_ToolStripButton.Name = "Tool_Picture_ToolStripButton"
        '
        'Bindings_ToolStripButton
        '
        Me.Bindings_ToolStripButton.AccessibleDescription = Nothing
        Me.Bindings_ToolStripButton.AccessibleName = Nothing
        resources.ApplyResources(Me.Bindings_ToolStripButton, "Bindings_ToolStripButton")
        Me.Bindings_ToolStripButton.BackgroundImage = Nothing
        Me.Bindings_ToolStripButton.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.Bindings_ToolStripButton.Name = "Bindings_ToolStripButton"
        '
        'ReportCtrl
        '
        Me.ReportCtrl.AccessibleDescription = Nothing
        Me.ReportCtrl.AccessibleName = Nothing
        Me.ReportCtrl.AllowDrop = True
        resources.ApplyResources(Me.ReportCtrl, "ReportCtrl")
        Me.ReportCtrl.BackgroundImage = Nothing
        Me.ReportCtrl.Font = Nothing
        Me.ReportCtrl.Name = "ReportCtrl"
        Me.ReportCtrl.OurCurrItem = Nothing
        Me.ReportCtrl.OurReport = Nothing
        Me.ReportCtrl.OurZoom = 0R
        '
        'PropertyGrid
        '
        Me.PropertyGrid.AccessibleDescription = Nothing
        Me.PropertyGrid.AccessibleName = Nothing
        resources.ApplyResources(Me.PropertyGrid, "PropertyGrid")
        Me.PropertyGrid.BackgroundImage = Nothing
        Me.PropertyGrid.Font = Nothing
        Me.PropertyGrid.HelpBackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PropertyGrid.Name = "PropertyGrid"
        Me.PropertyGrid.ViewBackColor = System.Drawing.Color.Yellow
        '
        'Label1
        '
        Me.Label1.AccessibleDescription = Nothing
        Me.Label1.AccessibleName = Nothing
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.AccessibleDescription = Nothing
        Me.StatusStrip1.AccessibleName = Nothing
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.StatusStrip1.BackgroundImage = Nothing
        Me.StatusStrip1.Font = Nothing
        Me.StatusStrip1.Name = "StatusStrip1"
        '
        'Label2
        '
        Me.Label2.AccessibleDescription = Nothing
        Me.Label2.AccessibleName = Nothing
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Font = Nothing
        Me.Label2.Name = "Label2"
        '
        'Reports_ComboBox
        '
        Me.Reports_ComboBox.AccessibleDescription = Nothing
        Me.Reports_ComboBox.AccessibleName = Nothing
        resources.ApplyResources(Me.Reports_ComboBox, "Reports_ComboBox")
        Me.Reports_ComboBox.BackgroundImage = Nothing
        Me.Reports_ComboBox.DataSource = Me.ReportListBindingSource
        Me.Reports_ComboBox.DisplayMember = "Name"
        Me.Reports_ComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.Reports_ComboBox.Font = Nothing
        Me.Reports_ComboBox.FormattingEnabled = True
        Me.Reports_ComboBox.Name = "Reports_ComboBox"
        '
        'ReportListBindingSource
        '
        Me.ReportListBindingSource.DataSource = GetType(VelvatorCollectorEngine.Report_List)
        '
        'Report_Rename_Button
        '
        Me.Report_Rename_Button.AccessibleDescription = Nothing
        Me.Report_Rename_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Report_Rename_Button, "Report_Rename_Button")
        Me.Report_Rename_Button.BackgroundImage = Nothing
        Me.Report_Rename_Button.Font = Nothing
        Me.Report_Rename_Button.Name = "Report_Rename_Button"
        Me.Report_Rename_Button.UseVisualStyleBackColor = True
        '
        'Report_New_Button
        '
        Me.Report_New_Button.AccessibleDescription = Nothing
        Me.Report_New_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Report_New_Button, "Report_New_Button")
        Me.Report_New_Button.BackgroundImage = Nothing
        Me.Report_New_Button.Font = Nothing
        Me.Report_New_Button.Name = "Report_New_Button"
        Me.Report_New_Button.UseVisualStyleBackColor = True
        '
        'Report_Delete_Button
        '
        Me.Report_Delete_Button.AccessibleDescription = Nothing
        Me.Report_Delete_Button.AccessibleName = Nothing
        resources.ApplyResources(Me.Report_Delete_Button, "Report_Delete_Button")
        Me.Report_Delete_Button.BackgroundImage = Nothing
        Me.Report_Delete_Button.Font = Nothing
        Me.Report_Delete_Button.Name = "Report_Delete_Button"
        Me.Report_Delete_Button.UseVisualStyleBackColor = True
        '
        'MDIForm_Reports
        '
        Me.AccessibleDescription = Nothing
        Me.AccessibleName = Nothing
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.BackgroundImage = Nothing
        Me.ControlBox = False
        Me.Controls.Add(Me.Report_Delete_Button)
        Me.Controls.Add(Me.Report_New_Button)
        Me.Controls.Add(Me.Report_Rename_Button)
        Me.Controls.Add(Me.Reports_ComboBox)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Font = Nothing
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "MDIForm_Reports"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.ResumeLayout(False)
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.ReportListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PropertyGrid As System.Windows.Forms.PropertyGrid
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ReportCtrl As SyriLin.ReportCtrl
    Friend WithEvents CtrlItemProperties As SyriLin.ItemProperties_Ctrl
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ReportHF_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PageHF_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Reports_ComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents Report_Rename_Button As System.Windows.Forms.Button
    Friend WithEvents Report_New_Button As System.Windows.Forms.Button
    Friend WithEvents Report_Delete_Button As System.Windows.Forms.Button
    Friend WithEvents ReportListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents Sections_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tool_Preview_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Fill_ToolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Border_ToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BorderPen_ToolStripColorPicker As OfficePickers.ColorPicker.ToolStripColorPicker
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Fill_ToolStripLabel As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Fill_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents FillColor1_ToolStripColorPicker As OfficePickers.ColorPicker.ToolStripColorPicker
    Friend WithEvents FillColor2_ToolStripColorPicker2 As OfficePickers.ColorPicker.ToolStripColorPicker
    Friend WithEvents FillDirection_ToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Fill_HorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fill_VerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fill_ForwardDiagonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Fill_BackwardDiagonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TextColor1_ToolStripColorPicker As OfficePickers.ColorPicker.ToolStripColorPicker
    Friend WithEvents TextColor2_ToolStripColorPicker As OfficePickers.ColorPicker.ToolStripColorPicker
    Friend WithEvents TextDirection_ToolStripDropDownButton As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents Text_HorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Text_VerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Text_ForwardDiagonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Text_BackwardDiagonalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents Text_Bold_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Text_Italic_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Text_Underline_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Text_Strikeout_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Text_FontName_ToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Text_FontSize_ToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Tool_Normal_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Delete_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Tool_Line_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Rect_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Text_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents Tool_Picture_ToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Zoom_ToolStripComboBox As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents Tool_PrintLandscape_ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents Bindings_ToolStripButton As System.Windows.Forms.ToolStripButton
End Class
