' Hosts the report designer window: the user picks, creates, renames or deletes reports from the
' collector's report list, edits the selected one in ReportCtrl, and inspects the current item in
' the PropertyGrid. OurCollector must be set before the form is shown; it binds the report list,
' applies the collector's UI colors and subscribes to its read-only event, and setting it back to
' Nothing on close undoes this. Toolbar choices flow into ReportCtrl through SetPenColor,
' SetFillColors, SetTextColors and SetTextFont, each followed by GridRefresh. In the other
' direction, ReportCtrl raises OurRefreshToolbar and the form updates the buttons and the text
' toolbar to match the report and its current item.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports VelvatorCollectorEngine

Public Class MDIForm_Reports
    ''' <summary>
    ''' Backing field for OurCollector; it holds the collector whose event this form is subscribed
    ''' to, so it must only change through the property setter.
    ''' </summary>
    Private m_Collector As Collector
    Public Property OurCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As Collector)
            ' The old collector is unhooked before the field is overwritten; afterwards the form
            ' no longer has a reference it could use to remove the handler.
            If m_Collector IsNot Nothing Then
                RemoveHandler m_Collector.OnIsReadOnlyChanged, AddressOf OnIsReadOnlyChanged
                CtrlItemProperties.OurItemPropertyGroups = Nothing
            End If


            ' When value is Nothing, only the report list is cleared; the form keeps its current
            ' colors.
            m_Collector = value
            If m_Collector IsNot Nothing Then
                AddHandler m_Collector.OnIsReadOnlyChanged, AddressOf OnIsReadOnlyChanged

                ' The collector's UI colors are applied once, when it is assigned; later changes
                ' to these values are not picked up here.
                Me.BackColor = m_Collector.UI_ColorBack
                Me.PropertyGrid.HelpBackColor = m_Collector.UI_ColorA
                Me.PropertyGrid.ViewBackColor = m_Collector.UI_ColorB

                CtrlItemProperties.OurItemPropertyGroups = m_Collector.ItemPropertyGroups

                ' The report list reaches the form's controls through this binding source, so
                ' replacing the collector swaps the whole list in a single step.
                ReportListBindingSource.DataSource = m_Collector.Reports

            Else
                ReportListBindingSource.DataSource = Nothing
            End If
            ' Runs for both a new collector and Nothing; this window's handler does nothing.
            Call OnIsReadOnlyChanged(Me)
        End Set
    End Property
    ''' <summary>
    ''' Detaches the report from ReportCtrl when the window closes; OnClosed then releases the
    ''' collector.
    ''' </summary>
    Private Sub MDIForm_Reports_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            Me.ReportCtrl.OurReport = Nothing

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub MDIForm_Reports_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Registers the item-property tab on the grid with global scope, so the tab is available
        ' for any object the grid shows, not only for the current one.
        Me.PropertyGrid.PropertyTabs.AddTabType(GetType(ItemProperty_Tab), ComponentModel.PropertyTabScope.Global)

        ' Fills the font box with the families installed on this machine. The collection is
        ' disposable, so Using releases it once the names have been copied.
        Using fonts As New InstalledFontCollection
            For Each F As FontFamily In fonts.Families
                Me.Text_FontName_ToolStripComboBox.Items.Add(F.Name)
            Next
        End Using
        ' The default font is set as text, so a machine without Arial still shows the name.
        Me.Text_FontName_ToolStripComboBox.Text = "Arial"

        ' Fills the size list in steps of 0.25: 0.25, 0.5, … 4.0. The loop stops once the value
        ' reaches 4.25, which gives 16 entries. Quarter steps are exact in Single, so no rounding
        ' drift builds up.
        With Me.Text_FontSize_ToolStripComboBox.Items
            Dim fontSize As Single = 0.25
            Do
                .Add(fontSize.ToString)
                fontSize += 0.25!
            Loop Until fontSize > 4
        End With
        ' The default size of 0.6 lies between the 0.5 and 0.75 steps; it matches the fallback
        ' that SetTextFont uses for an unreadable size.
        Me.Text_FontSize_ToolStripComboBox.Text = (0.6).ToString

        ' Pushes the current selection and every toolbar setting into ReportCtrl once, so the
        ' control starts with the same pen, fill, text colors and font that the toolbar shows.
        Call Reports_ComboBox_SelectedValueChanged(Nothing, Nothing)
        Call SetPenColor()
        Call SetFillColors()
        Call SetTextColors()
        Call SetTextFont()

    End Sub
    Private Sub MDIForm_Reports_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' Prompts for a first report when the collector has none. If OurCollector was not set,
            ' this access throws and the message box shows the error.
            If Me.OurCollector.Reports.Count = 0 Then
                Call Report_New_Button_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub
    Protected Overrides Sub OnClosed(ByVal e As System.EventArgs)
        ' Assigning Nothing goes through the setter, which removes the event handler from the
        ' collector and unbinds the report list before the base close logic runs.
        Me.OurCollector = Nothing

        MyBase.OnClosed(e)
    End Sub
    Private Sub OnIsReadOnlyChanged(ByVal sender As Object)
    End Sub

    Private Sub Report_New_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Report_New_Button.Click
        Try
            ' InputBox returns an empty string when the user cancels, so the emptiness check also
            ' covers cancellation, and no report is added.
            Dim NewName As String = InputBox(My.Resources.MDIForm_Reports_NewName)
            If Not String.IsNullOrEmpty(NewName) Then
                Dim R As New Report
                R.Name = NewName
                Me.OurCollector.Reports.Add(R)
                ' Selecting the new report raises SelectedValueChanged if the combo box lists it,
                ' which loads the report into ReportCtrl.
                Me.Reports_ComboBox.SelectedItem = R
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Report_Rename_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Report_Rename_Button.Click
        Try
            If Me.Reports_ComboBox.SelectedItem IsNot Nothing Then
                Dim NewName As String = InputBox(My.Resources.MDIForm_Reports_NewName)
                ' SelectedItem is cast to Report implicitly; the Nothing check below also guards
                ' against an empty selection.
                Dim R As Report = Me.Reports_ComboBox.SelectedItem
                If Not String.IsNullOrEmpty(NewName) AndAlso R IsNot Nothing Then
                    R.Name = NewName
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Report_Delete_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Report_Delete_Button.Click
        Try
            Dim R As Report = Me.Reports_ComboBox.SelectedItem
            ' The confirmation text is built from a resource format string with the report name as
            ' its only argument. The report is removed only on Yes.
            If R IsNot Nothing AndAlso MessageBox.Show(Me, String.Format(My.Resources.MDIForm_Reports_DeleteQ, R.Name), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.OurCollector.Reports.Remove(R)
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Runs for every change of selection and once from Load. It loads the selected report, or
    ''' Nothing, into ReportCtrl and hides the designer area when no report is selected.
    ''' </summary>
    Private Sub Reports_ComboBox_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Reports_ComboBox.SelectedValueChanged
        Try
            Dim R As Report = Me.Reports_ComboBox.SelectedItem
            Me.ReportCtrl.OurReport = R

            Me.SplitContainer1.Visible = R IsNot Nothing

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The grid shows the object wrapped by ReportCtrl's current item, not the wrapper, so it edits
    ''' the report element directly.
    ''' </summary>
    Private Sub ReportCtrl_OurOnCurrItemChanged(ByVal caller As Object, ByVal arg As System.EventArgs) Handles ReportCtrl.OurOnCurrItemChanged
        If Me.ReportCtrl.OurCurrItem IsNot Nothing Then
            Me.PropertyGrid.SelectedObject = Me.ReportCtrl.OurCurrItem.Item
        Else
            Me.PropertyGrid.SelectedObject = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Setting SelectedObject to Nothing and then back to the same object makes the grid read every
    ''' value again. This is how values changed by ReportCtrl become visible.
    ''' </summary>
    Private Sub GridRefresh()
        Dim O As Object = Me.PropertyGrid.SelectedObject
        If O IsNot Nothing Then
            Me.PropertyGrid.SelectedObject = Nothing
            Me.PropertyGrid.SelectedObject = O
        End If
    End Sub

    ''' <summary>
    ''' Handles ReportCtrl's request to update the toolbar: enables or disables buttons depending on
    ''' whether a report is loaded, reflects the report's orientation and sections, copies the
    ''' current text item's style, and marks the active mouse mode.
    ''' </summary>
    Private Sub ReportCtrl_OurRefreshToolbar(ByVal caller As Object, ByVal arg As System.EventArgs) Handles ReportCtrl.OurRefreshToolbar
        Try
            If Me.ReportCtrl.OurReport Is Nothing Then
                Me.ReportHF_ToolStripButton.Enabled = False
                Me.PageHF_ToolStripButton.Enabled = False

                Me.Tool_Preview_ToolStripButton.Enabled = False
                Me.Tool_PrintLandscape_ToolStripButton1.Enabled = False

            Else
                Me.ReportHF_ToolStripButton.Enabled = True
                Me.PageHF_ToolStripButton.Enabled = True

                Me.Tool_Preview_ToolStripButton.Enabled = True
                Me.Tool_PrintLandscape_ToolStripButton1.Enabled = True

                ' The landscape button shows the report's orientation here, since its click
                ' handler only flips the Landscape property.
                Me.Tool_PrintLandscape_ToolStripButton1.Checked = Me.ReportCtrl.OurReport.Landscape

                With Me.ReportCtrl.OurReport.Sections
                    ' The report header/footer button counts as checked if either section exists.
                    ' For example, a report with a Header but no Footer shows checked.
                    If .FindSection(ReportSection.SectionTypes.Header) Is Nothing AndAlso .FindSection(ReportSection.SectionTypes.Footer) Is Nothing Then
                        Me.ReportHF_ToolStripButton.Checked = False
                    Else
                        Me.ReportHF_ToolStripButton.Checked = True
                    End If

                    If .FindSection(ReportSection.SectionTypes.PageHead) Is Nothing AndAlso .FindSection(ReportSection.SectionTypes.PageFoot) Is Nothing Then
                        Me.PageHF_ToolStripButton.Checked = False
                    Else
                        Me.PageHF_ToolStripButton.Checked = True
                    End If
                End With

                ' Only a ReportItem has text style properties. For other items the text toolbar
                ' keeps its current values.
                If Me.ReportCtrl.OurCurrItem IsNot Nothing AndAlso TypeOf Me.ReportCtrl.OurCurrItem.Item Is ReportItem Then
                    Dim IT As ReportItem = Me.ReportCtrl.OurCurrItem.Item


                    ' Assigning Checked raises CheckedChanged whenever the value differs. While
                    ' the toolbar is brought into line with the item, SetTextFont writes nothing;
                    ' then ReportCtrl takes the item's style, which the toolbar now shows, for the
                    ' next new item. The item's own values are passed, so a font that the list
                    ' lacks (the box cannot show it) is not replaced on the item.
                    m_RefreshingTextToolbar = True
                    Me.Text_Bold_ToolStripButton.Checked = IT.TextBold
                    Me.Text_Italic_ToolStripButton.Checked = IT.TextItalic
                    Me.Text_Underline_ToolStripButton.Checked = IT.TextUnderline
                    Me.Text_Strikeout_ToolStripButton.Checked = IT.TextStrikeout

                    Me.Text_FontName_ToolStripComboBox.Text = IT.TextFontName
                    Me.Text_FontSize_ToolStripComboBox.Text = IT.TextFontSize.ToString
                    m_RefreshingTextToolbar = False
                    Me.ReportCtrl.SetTextFont(IT.TextBold, IT.TextItalic, IT.TextUnderline, IT.TextStrikeout, IT.TextFontName, IT.TextFontSize)
                End If

            End If

            ' The six tool buttons act as a radio group: only the one matching the current mode is
            ' checked. A mode not in this list leaves all six unchecked.
            With Me.ReportCtrl.OurMouseMode
                Me.Tool_Normal_ToolStripButton.Checked = (.Equals(ReportCtrl.MouseModes.None))
                Me.Tool_Delete_ToolStripButton.Checked = (.Equals(ReportCtrl.MouseModes.Oper_Delete))
                Me.Tool_Line_ToolStripButton.Checked = (.Equals(ReportCtrl.MouseModes.Oper_Line))
                Me.Tool_Rect_ToolStripButton.Checked = (.Equals(ReportCtrl.MouseModes.Oper_Rectangle))
                Me.Tool_Picture_ToolStripButton.Checked = (.Equals(ReportCtrl.MouseModes.Oper_Picture))
                Me.Tool_Text_ToolStripButton.Checked = (.Equals(ReportCtrl.MouseModes.Oper_Text))

            End With
            ' Re-selects the current item in the grid, so the grid also reflects any change that
            ' caused this refresh.
            Call ReportCtrl_OurOnCurrItemChanged(Nothing, Nothing)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try

    End Sub

    Private Sub Tool_Preview_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Preview_ToolStripButton.Click
        Try

            If Me.ReportCtrl.OurReport IsNot Nothing Then
                Me.ReportCtrl.OurPreview()
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_PrintLandscape_ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_PrintLandscape_ToolStripButton1.Click
        Try

            If Me.ReportCtrl.OurReport IsNot Nothing Then
                ' Flips the orientation. The button's check state is set from Landscape in
                ' ReportCtrl_OurRefreshToolbar, not here.
                Me.ReportCtrl.OurReport.Landscape = Not Me.ReportCtrl.OurReport.Landscape
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Zoom_ToolStripComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Zoom_ToolStripComboBox.KeyPress
        ' Enter and Backspace apply the zoom immediately. Other keys wait for a selection or for
        ' validation.
        If e.KeyChar = ControlChars.Cr OrElse e.KeyChar = ControlChars.Back Then
            Call Zoom_Changed()
        End If
    End Sub

    Private Sub Zoom_ToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom_ToolStripComboBox.SelectedIndexChanged
        Call Zoom_Changed()
    End Sub

    Private Sub Zoom_ToolStripComboBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zoom_ToolStripComboBox.Validated
        Call Zoom_Changed()
    End Sub

    ''' <summary>
    ''' Shared by the zoom box's key, selection and validation handlers. A percent sign is removed
    ''' and the number is divided by 100; for example, "150%" gives 150 and a zoom of 1.5. Text that
    ''' does not parse leaves the zoom unchanged.
    ''' </summary>
    Private Sub Zoom_Changed()
        Try
            Dim Z As Double
            If Double.TryParse(Me.Zoom_ToolStripComboBox.Text.Replace("%", ""), Z) Then
                Me.ReportCtrl.OurZoom = Z / 100
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub



    Private Sub ReportHF_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReportHF_ToolStripButton.Click
        ' Each button passes a pair of section types to ReportCtrl. Whether the pair is added or
        ' removed is decided there; the button's checked state is updated afterwards by
        ' OurRefreshToolbar.
        Me.ReportCtrl.AddRemoveHeaderFooter(ReportSection.SectionTypes.Header, ReportSection.SectionTypes.Footer)
    End Sub

    Private Sub PageHF_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PageHF_ToolStripButton.Click
        Me.ReportCtrl.AddRemoveHeaderFooter(ReportSection.SectionTypes.PageHead, ReportSection.SectionTypes.PageFoot)
    End Sub

    Private Sub Sections_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sections_ToolStripButton.Click
        Try

            If Me.ReportCtrl.OurReport IsNot Nothing Then
                ' The groups dialog needs both the collector and the report. It is shown modally,
                ' so the report cannot change while the dialog is open.
                Dim Dlg As New ReportGroupsDlg
                Dlg.OurCollector = Me.OurCollector
                Dlg.OurReport = Me.ReportCtrl.OurReport
                Dlg.ShowDialog(Me)
            End If

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_Normal_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Normal_ToolStripButton.Click
        Try
            ' Each tool button starts a mouse mode in ReportCtrl together with a cursor image. The
            ' normal mode passes no image.
            Me.ReportCtrl.OurStartMouseMode(ReportCtrl.MouseModes.None, Nothing)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_Delete_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Delete_ToolStripButton.Click
        Try
            Me.ReportCtrl.OurStartMouseMode(ReportCtrl.MouseModes.Oper_Delete, My.Resources.DeleteImg)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_Line_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Line_ToolStripButton.Click
        Try
            Me.ReportCtrl.OurStartMouseMode(ReportCtrl.MouseModes.Oper_Line, My.Resources.Drawings_Line)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_Rect_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Rect_ToolStripButton.Click
        Try
            Me.ReportCtrl.OurStartMouseMode(ReportCtrl.MouseModes.Oper_Rectangle, My.Resources.Drawings_Rect)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_Text_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Text_ToolStripButton.Click
        Try
            Me.ReportCtrl.OurStartMouseMode(ReportCtrl.MouseModes.Oper_Text, My.Resources.Drawings_Text)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Tool_Picture_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Tool_Picture_ToolStripButton.Click
        Try
            Me.ReportCtrl.OurStartMouseMode(ReportCtrl.MouseModes.Oper_Picture, My.Resources.Drawings_Picture)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub


    Private Sub Bindings_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bindings_ToolStripButton.Click
        Try
            If Me.ReportCtrl.OurReport IsNot Nothing Then
                Dim Dlg As New ReportBindingsDlg
                Dlg.OurReport = Me.ReportCtrl.OurReport
                Dlg.ShowDialog(Me)

            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Also runs on ButtonPortionClicked, so clicking the button itself applies the current color
    ''' again, not only a new choice.
    ''' </summary>
    Private Sub BorderPen_ToolStripColorPicker_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BorderPen_ToolStripColorPicker.SelectedColorChanged, BorderPen_ToolStripColorPicker.ButtonPortionClicked
        Try
            Call SetPenColor()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
    Private Sub SetPenColor()
        Me.ReportCtrl.SetBorderColor(Me.BorderPen_ToolStripColorPicker.Color)
        Call GridRefresh()
    End Sub

    Private Sub Fill_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fill_ToolStripButton.Click
        Call SetFillColors()

    End Sub
    Private Sub FillColor1_ToolStripColorPicker_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FillColor1_ToolStripColorPicker.SelectedColorChanged, FillColor1_ToolStripColorPicker.ButtonPortionClicked
        ' Picking the first fill color also copies it into the second, so the new fill starts as a
        ' solid color until a second color is chosen. Fill is switched on at the same time.
        Me.FillColor2_ToolStripColorPicker2.Color = Me.FillColor1_ToolStripColorPicker.Color
        Me.Fill_ToolStripButton.Checked = True
        Call SetFillColors()

    End Sub
    Private Sub FillColor2_ToolStripColorPicker2_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FillColor2_ToolStripColorPicker2.SelectedColorChanged, FillColor2_ToolStripColorPicker2.ButtonPortionClicked
        Me.Fill_ToolStripButton.Checked = True
        Call SetFillColors()
    End Sub

    ''' <summary>
    ''' Gradient direction for fills, defaulting to Horizontal. Each direction menu item sets it and
    ''' copies its own image onto the drop-down button, so the button shows the current choice.
    ''' </summary>
    Private m_FillDirection As LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
    Private Sub Fill_HorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fill_HorizontalToolStripMenuItem.Click
        m_FillDirection = Drawing2D.LinearGradientMode.Horizontal
        Me.FillDirection_ToolStripDropDownButton.Image = Me.Fill_HorizontalToolStripMenuItem.Image
        Call SetFillColors()
    End Sub

    Private Sub Fill_VerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fill_VerticalToolStripMenuItem.Click
        m_FillDirection = Drawing2D.LinearGradientMode.Vertical
        Me.FillDirection_ToolStripDropDownButton.Image = Me.Fill_VerticalToolStripMenuItem.Image
        Call SetFillColors()
    End Sub

    Private Sub Fill_ForwardDiagonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fill_ForwardDiagonalToolStripMenuItem.Click
        m_FillDirection = Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.FillDirection_ToolStripDropDownButton.Image = Me.Fill_ForwardDiagonalToolStripMenuItem.Image
        Call SetFillColors()
    End Sub

    Private Sub Fill_BackwardDiagonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Fill_BackwardDiagonalToolStripMenuItem.Click
        m_FillDirection = Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.FillDirection_ToolStripDropDownButton.Image = Me.Fill_BackwardDiagonalToolStripMenuItem.Image
        Call SetFillColors()
    End Sub

    Private Sub SetFillColors()
        Try
            ' Passes whether fill is on, both gradient colors and the direction to ReportCtrl,
            ' then refreshes the grid so it shows the values ReportCtrl has stored.
            Me.ReportCtrl.SetFillColor(Me.Fill_ToolStripButton.Checked, Me.FillColor1_ToolStripColorPicker.Color, Me.FillColor2_ToolStripColorPicker2.Color, Me.m_FillDirection)
            Call GridRefresh()

        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Text_ToolStripButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Call SetTextColors()
    End Sub

    Private Sub TextColor1_ToolStripColorPicker_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColor1_ToolStripColorPicker.SelectedColorChanged, TextColor1_ToolStripColorPicker.ButtonPortionClicked
        ' As with fills, choosing the first text color resets the second to match, which gives a
        ' single-color text until the second is changed.
        Me.TextColor2_ToolStripColorPicker.Color = Me.TextColor1_ToolStripColorPicker.Color
        Call SetTextColors()
    End Sub

    Private Sub TextColor2_ToolStripColorPicker_SelectedColorChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextColor2_ToolStripColorPicker.SelectedColorChanged, TextColor2_ToolStripColorPicker.ButtonPortionClicked
        Call SetTextColors()
    End Sub

    ''' <summary>
    ''' Gradient direction for text, defaulting to Horizontal. It is kept and updated in the same
    ''' way as m_FillDirection.
    ''' </summary>
    Private m_TextDirection As LinearGradientMode = Drawing2D.LinearGradientMode.Horizontal
    Private Sub Text_HorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_HorizontalToolStripMenuItem.Click
        m_TextDirection = Drawing2D.LinearGradientMode.Horizontal
        Me.TextDirection_ToolStripDropDownButton.Image = Me.Text_HorizontalToolStripMenuItem.Image
        Call SetTextColors()
    End Sub

    Private Sub Text_VerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_VerticalToolStripMenuItem.Click
        m_TextDirection = Drawing2D.LinearGradientMode.Vertical
        Me.TextDirection_ToolStripDropDownButton.Image = Me.Text_VerticalToolStripMenuItem.Image
        Call SetTextColors()
    End Sub

    Private Sub Text_ForwardDiagonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_ForwardDiagonalToolStripMenuItem.Click
        m_TextDirection = Drawing2D.LinearGradientMode.ForwardDiagonal
        Me.TextDirection_ToolStripDropDownButton.Image = Me.Text_ForwardDiagonalToolStripMenuItem.Image
        Call SetTextColors()
    End Sub


    Private Sub Text_BackwardDiagonalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_BackwardDiagonalToolStripMenuItem.Click
        m_TextDirection = Drawing2D.LinearGradientMode.BackwardDiagonal
        Me.TextDirection_ToolStripDropDownButton.Image = Me.Text_BackwardDiagonalToolStripMenuItem.Image
        Call SetTextColors()
    End Sub
    Private Sub SetTextColors()
        Try
            ' Text colors have no on/off flag; both colors and the direction are always passed.
            Me.ReportCtrl.SetTextColor(Me.TextColor1_ToolStripColorPicker.Color, Me.TextColor2_ToolStripColorPicker.Color, Me.m_TextDirection)
            Call GridRefresh()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each style button applies the full text style through SetTextFont whenever its check state
    ''' changes, including changes made in code by ReportCtrl_OurRefreshToolbar, which the guard
    ''' flag stops.
    ''' </summary>
    Private Sub Text_Bold_ToolStripButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Bold_ToolStripButton.CheckedChanged
        Call SetTextFont()
    End Sub
    Private Sub Text_Italic_ToolStripButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Italic_ToolStripButton.CheckedChanged
        Call SetTextFont()
    End Sub

    Private Sub Text_Underline_ToolStripButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Underline_ToolStripButton.CheckedChanged
        Call SetTextFont()
    End Sub

    Private Sub Text_Strikeout_ToolStripButton_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_Strikeout_ToolStripButton.CheckedChanged
        Call SetTextFont()
    End Sub

    Private Sub Text_FontName_ToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_FontName_ToolStripComboBox.SelectedIndexChanged
        Call SetTextFont()
    End Sub

    Private Sub Text_FontSize_ToolStripComboBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Text_FontSize_ToolStripComboBox.KeyPress
        ' Enter applies the typed size. Setting Handled stops the box from processing the key
        ' itself.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
            Call SetTextFont()
        End If
    End Sub

    ''' <summary>
    ''' Leave, Validated and SelectedIndexChanged also apply the size, so a typed value takes effect
    ''' even without Enter.
    ''' </summary>
    Private Sub Text_FontSize_ToolStripComboBox_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Text_FontSize_ToolStripComboBox.Leave
        Call SetTextFont()
    End Sub

    Private Sub Text_FontSize_ToolStripComboBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_FontSize_ToolStripComboBox.SelectedIndexChanged
        Call SetTextFont()
    End Sub

    Private Sub Text_FontSize_ToolStripComboBox_Validated(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Text_FontSize_ToolStripComboBox.Validated
        Call SetTextFont()
    End Sub
    ''' <summary>
    ''' True only while ReportCtrl_OurRefreshToolbar copies an item's style into the toolbar; during
    ''' that time SetTextFont returns at once.
    ''' </summary>
    Private m_RefreshingTextToolbar As Boolean
    Private Sub SetTextFont()
        If m_RefreshingTextToolbar Then Return
        Try

            ' A size that cannot be read falls back to 0.6. TryParse sets SZ to 0 when it fails,
            ' and the check below maps that and any negative value to 0.6. For example, "abc" or
            ' "-1" gives 0.6, and "1.5" gives 1.5.
            Dim SZ As Double = 0.6
            Double.TryParse(Me.Text_FontSize_ToolStripComboBox.Text, SZ)
            If SZ <= 0 Then SZ = 0.6
            ' Sends all four style flags, the font name as typed or selected, and the size to
            ' ReportCtrl in a single call, then refreshes the grid.
            Me.ReportCtrl.SetTextFont(Me.Text_Bold_ToolStripButton.Checked, Me.Text_Italic_ToolStripButton.Checked, Me.Text_Underline_ToolStripButton.Checked, Me.Text_Strikeout_ToolStripButton.Checked, Me.Text_FontName_ToolStripComboBox.Text, SZ)
            Call GridRefresh()
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub


End Class
