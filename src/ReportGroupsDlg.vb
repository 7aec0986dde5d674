Imports VelvatorCollectorEngine

''' <summary>
''' The report's groups: each is a group header and footer pair, sorted and split by its group
''' fields (a property of the items, or the item's name).
''' </summary>
Public Class ReportGroupsDlg

    ''' <summary>
    ''' Both properties must be set before the dialog loads, because Load and every handler read
    ''' them without checking for Nothing.
    ''' </summary>
    Public Property OurCollector() As Collector
    Public Property OurReport() As Report

    Private Sub ReportGroupsDlg_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The list holds the Name field first, then every property of every group. The entries are
        ' of mixed types, which Button_AddField_Click tells apart with TypeOf.
        ComboBox_Field.Items.Add(ReportItem.SpecialItemTypes.Name)
        For Each g As ItemPropertyGroup In OurCollector.ItemPropertyGroups
            ComboBox_Field.Items.AddRange(g.Properties.ToArray)
        Next
        FillGroups()
    End Sub

    Private Function Sections(ByVal type As ReportSection.SectionTypes) As List(Of ReportSection)
        ' The order of OurReport.Sections is kept. The n-th header therefore pairs with the n-th
        ' footer purely by position.
        Return OurReport.Sections.Where(Function(s) s.SectionType = type).ToList
    End Function

    Private Sub FillGroups()
        ListBox_Groups.Items.Clear()
        ListBox_Groups.Items.AddRange(Sections(ReportSection.SectionTypes.GroupHeader).ToArray)
        ' The last group is selected, so a group just added is selected at once and its fields are
        ' listed.
        If ListBox_Groups.Items.Count > 0 Then ListBox_Groups.SelectedIndex = ListBox_Groups.Items.Count - 1
        FillFields()
    End Sub

    Private Sub FillFields()
        ListBox_Fields.Items.Clear()
        Dim g As ReportSection = TryCast(ListBox_Groups.SelectedItem, ReportSection)
        If g IsNot Nothing Then ListBox_Fields.Items.AddRange(g.GroupFields.ToArray)
    End Sub

    ''' <summary>
    ''' A new group gets a header and a footer section.
    ''' </summary>
    Friend Sub Button_NewGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_NewGroup.Click
        ' Header and footer are appended together, which keeps the pairing by index. For example,
        ' with two groups, the new header and footer both get index 2.
        OurReport.Sections.Add(New ReportSection(ReportSection.SectionTypes.GroupHeader) With {.Name = My.Resources.ReportGroupsDlg_New})
        OurReport.Sections.Add(New ReportSection(ReportSection.SectionTypes.GroupFooter) With {.Name = My.Resources.ReportGroupsDlg_New})
        FillGroups()
    End Sub

    Private Sub Button_DeleteGroup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_DeleteGroup.Click
        If ListBox_Groups.SelectedIndex < 0 Then Exit Sub
        If MessageBox.Show(Me, My.Resources.ReportGroupsDlg_DeleteSection, "", MessageBoxButtons.YesNo) = DialogResult.Yes Then DeleteGroup()
    End Sub

    ''' <summary>
    ''' Removes the selected group's header and the footer that pairs with it, after the user
    ''' agreed.
    ''' </summary>
    Friend Sub DeleteGroup()
        Dim i As Integer = ListBox_Groups.SelectedIndex
        ' The list box shows the headers in the same order as Sections, so the selected index
        ' picks the same header here.
        OurReport.Sections.Remove(Sections(ReportSection.SectionTypes.GroupHeader)(i))
        Dim footers As List(Of ReportSection) = Sections(ReportSection.SectionTypes.GroupFooter)
        ' The footer at the same index is removed only if one exists. If there are fewer footers
        ' than headers, only the header goes.
        If i < footers.Count Then OurReport.Sections.Remove(footers(i))
        FillGroups()
    End Sub

    Private Sub ListBox_Groups_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ListBox_Groups.SelectedIndexChanged
        FillFields()
    End Sub

    Friend Sub Button_AddField_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_AddField.Click
        Dim g As ReportSection = TryCast(ListBox_Groups.SelectedItem, ReportSection)
        If g Is Nothing OrElse ComboBox_Field.SelectedItem Is Nothing Then Exit Sub
        ' The Descending box is read when the field is added. Changing it later does not affect
        ' fields already added.
        Dim f As New ReportGroupField With {.Descending = CheckBox_Descending.Checked}
        If TypeOf ComboBox_Field.SelectedItem Is ItemProperty Then
            f.ItemProperty = DirectCast(ComboBox_Field.SelectedItem, ItemProperty)
        Else
            ' Any entry that is not an ItemProperty is the Name field entry added in Load.
            f.SpecialItemType = ReportItem.SpecialItemTypes.Name
        End If
        g.GroupFields.Add(f)
        FillFields()
    End Sub

    Private Sub Button_DeleteField_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button_DeleteField.Click
        Dim g As ReportSection = TryCast(ListBox_Groups.SelectedItem, ReportSection)
        If g Is Nothing OrElse ListBox_Fields.SelectedItem Is Nothing Then Exit Sub
        If MessageBox.Show(Me, My.Resources.ReportGroupsDlg_DeleteGroupField, "", MessageBoxButtons.YesNo) = DialogResult.Yes Then
            g.GroupFields.Remove(DirectCast(ListBox_Fields.SelectedItem, ReportGroupField))
            FillFields()
        End If
    End Sub
End Class
