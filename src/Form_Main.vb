Imports VelvatorCollectorEngine

''' <summary>
''' The main window: holds the current collection, opens and saves it as a .col file, and opens
''' the windows that work on it.
''' </summary>
Public Class Form_Main

    ''' <summary>
    ''' The collection that every menu command and child window works on. It is written only in the
    ''' OurCollector setter, so child windows are always closed before it changes.
    ''' </summary>
    Private m_Collector As Collector
    ''' <summary>
    ''' Nothing until the collection is opened from or saved to a file. New resets it, Save uses it
    ''' to decide whether to ask for a name, and UpdateCaption shows it.
    ''' </summary>
    Private m_FileName As String

    Public Sub New()
        InitializeComponent()
        ' Going through the property sets the read-only check mark and the caption from the start.
        ' m_FileName is still Nothing here, so the caption is the bare title.
        OurCollector = New Collector
    End Sub

    ''' <summary>
    ''' The open windows belong to the collection they were opened with, so a new one closes them.
    ''' </summary>
    Public Property OurCollector() As Collector
        Get
            Return m_Collector
        End Get
        Set(ByVal value As Collector)
            ' Each child window was given the old collection in ShowChild, so it is closed rather
            ' than left pointing at it. MdiChildren returns an array, so closing forms inside the
            ' loop does not disturb the enumeration.
            For Each f As Form In Me.MdiChildren
                f.Close()
            Next
            m_Collector = value
            ' Changing Checked raises CheckedChanged, and that handler writes the check mark back
            ' into m_Collector. Because m_Collector was assigned on the line above, the new
            ' collection gets its own value back. With the two lines swapped, the old collection
            ' would take the new one's flag.
            ReadOnly_MenuItem.Checked = value.IsReadOnly
            ' When called from OpenFile, m_FileName still holds the previous name at this point.
            ' That is why OpenFile updates the caption again.
            UpdateCaption()
        End Set
    End Property

    ''' <summary>
    ''' Opens the file as the current collection; a file that holds none raises an exception and the
    ''' current collection stays.
    ''' </summary>
    Public Sub OpenFile(ByVal fileName As String)
        ' If Collector.Open throws, the assignment never runs. The old collection, its windows and
        ' m_FileName all stay as they were, and the exception goes to the caller.
        OurCollector = Collector.Open(fileName)
        m_FileName = fileName
        ' Needed because the setter drew the caption before m_FileName held the new name.
        UpdateCaption()
    End Sub

    Public Sub SaveFile(ByVal fileName As String)
        ' The save runs first, so a failed save leaves the previous file name and caption
        ' unchanged.
        m_Collector.Save(fileName)
        m_FileName = fileName
        UpdateCaption()
    End Sub

    Private Sub UpdateCaption()
        If m_FileName Is Nothing Then
            Me.Text = "SyriLin"
        Else
            ' Only the file name is shown, without its folder. For example, a path ending in
            ' "\data\coins.col" gives "coins.col".
            Me.Text = "SyriLin - " & IO.Path.GetFileName(m_FileName)
        End If
    End Sub

    Private Sub ShowError(ByVal ex As Exception)
        MessageBox.Show(Me, ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Sub

    Private Sub New_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles New_MenuItem.Click
        ' This must be cleared before the setter runs, because the setter's UpdateCaption then
        ' sees Nothing and shows the bare title.
        m_FileName = Nothing
        OurCollector = New Collector
    End Sub

    Private Sub Open_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Open_MenuItem.Click
        Using d As New OpenFileDialog
            d.Filter = My.Resources.Form_Main_doOpen_Filtr
            d.Title = My.Resources.Form_Main_doOpen_Title
            If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            ' Errors from opening are shown to the user instead of being passed on. The current
            ' collection stays.
            Try
                OpenFile(d.FileName)
            Catch ex As Exception
                ShowError(ex)
            End Try
        End Using
    End Sub

    Private Sub Save_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Save_MenuItem.Click
        If m_FileName Is Nothing Then
            ' A collection that was never saved has no name, so Save behaves like Save As. If that
            ' dialog is cancelled, m_FileName stays Nothing.
            SaveAs_MenuItem.PerformClick()
            Exit Sub
        End If
        Try
            SaveFile(m_FileName)
        Catch ex As Exception
            ShowError(ex)
        End Try
    End Sub

    Private Sub SaveAs_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveAs_MenuItem.Click
        Using d As New SaveFileDialog
            d.Filter = My.Resources.Form_Main_doSave_Filtr
            d.Title = My.Resources.Form_Main_doSave_Title
            If d.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
            Try
                SaveFile(d.FileName)
            Catch ex As Exception
                ShowError(ex)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Print report offers the collection's reports as they are when the File menu opens.
    ''' </summary>
    Private Sub File_MenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles File_MenuItem.DropDownOpening
        ' The list is rebuilt on every opening, so reports added or removed since the last time
        ' appear. Each entry's Tag carries its Report for PrintReport_Click.
        PrintReport_MenuItem.DropDownItems.Clear()
        For Each r As Report In m_Collector.Reports
            PrintReport_MenuItem.DropDownItems.Add(r.Name, Nothing, AddressOf PrintReport_Click).Tag = r
        Next
        ' With no reports the submenu is disabled rather than opening an empty list.
        PrintReport_MenuItem.Enabled = m_Collector.Reports.Count > 0
    End Sub

    ''' <summary>
    ''' Prints the report over the items that the active Items window shows, else over all items.
    ''' </summary>
    Private Sub PrintReport_Click(ByVal sender As Object, ByVal e As EventArgs)
        ReportCtrl_ReportPart.OurPrint(Me, DirectCast(DirectCast(sender, ToolStripItem).Tag, Report), ShownItems())
    End Sub

    ''' <summary>
    ''' The items that the active Items window shows, else all items.
    ''' </summary>
    Private Function ShownItems() As List(Of Item)
        Dim shown As Form_Items = TryCast(Me.ActiveMdiChild, Form_Items)
        ' When the active child is not an Items window, or there is none, TryCast gives Nothing
        ' and all items are used. The result is a new list, so adding or removing entries in it
        ' does not change the window's list or the collection.
        Return New List(Of Item)(If(shown Is Nothing, m_Collector.Items.ToList, shown.myItems))
    End Function

    Private Sub ExportItems_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportItems_MenuItem.Click
        ' Export uses the same selection rule as printing.
        Using d As New XMLExport_Items With {.myCollector = m_Collector, .myItems = ShownItems()}
            d.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ExportProperties_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExportProperties_MenuItem.Click
        Using d As New XMLExport_Properties With {.myCollector = m_Collector}
            d.ShowDialog(Me)
        End Using
    End Sub

    Private Sub ImportItems_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportItems_MenuItem.Click
        XMLImport_Items.myStartDialog(Me, m_Collector)
    End Sub

    Private Sub ImportProperties_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ImportProperties_MenuItem.Click
        XMLImport_Properties.myStartDialog(Me, m_Collector)
    End Sub

    Private Sub ReadOnly_MenuItem_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ReadOnly_MenuItem.CheckedChanged
        ' This runs on a user click and also when the OurCollector setter changes the check mark.
        ' CheckedChanged fires only when the mark actually changes.
        m_Collector.IsReadOnly = ReadOnly_MenuItem.Checked
    End Sub

    ''' <summary>
    ''' Brings the window of that kind forward, or opens one as a maximized child window.
    ''' </summary>
    Private Sub ShowChild(Of T As {Form, New})(ByVal setCollector As Action(Of T))
        ' At most one window of each type is open at a time; an existing one is brought forward
        ' instead of opening another.
        For Each f As Form In Me.MdiChildren
            If TypeOf f Is T Then
                f.Activate()
                Exit Sub
            End If
        Next
        Dim n As New T
        n.MdiParent = Me
        ' The collection is passed through a delegate because the child types expose it under
        ' different properties, myCollector on some and OurCollector on MDIForm_Reports. It is set
        ' after MdiParent and before Show.
        setCollector(n)
        n.WindowState = FormWindowState.Maximized
        n.Show()
    End Sub

    Private Sub ItemProperties_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ItemProperties_MenuItem.Click
        ShowChild(Of Form_ItemProperties)(Sub(f) f.myCollector = m_Collector)
    End Sub

    Private Sub Items_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Items_MenuItem.Click
        ShowChild(Of Form_Items)(Sub(f) f.myCollector = m_Collector)
    End Sub

    Private Sub Reports_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Reports_MenuItem.Click
        ShowChild(Of MDIForm_Reports)(Sub(f) f.OurCollector = m_Collector)
    End Sub

    Private Sub Registration_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Registration_MenuItem.Click
        Using f As New Form_Bob With {.bob = New BobEngine}
            f.ShowDialog(Me)
        End Using
    End Sub

    Private Sub Exit_MenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Exit_MenuItem.Click
        Me.Close()
    End Sub
End Class
