''' <summary>
''' Drives registration with the BobEngine in the public bob field. It can build a registration
''' request file from the typed owner details and a chosen answer, copy an existing request file, or
''' load a license file into the engine. bob must be set before the form loads, because Load and
''' each button handler use it. When the engine already reports a registration file, the
''' TabPage_Plik tab is removed and the request button offers a copy instead. Exceptions from the
''' engine and dialogs are caught and shown in a message box.
''' </summary>
Public Class Form_Bob

    Public bob As VelvatorCollectorEngine.BobEngine

    Private Sub Form_Bob_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Button_DoZgloszenia tests this same flag, so its Else branch only selects TabPage_Plik
        ' when this Load step left the tab in place.
        If (bob.JestPlikRejestracyjny) Then
            Me.TabControl1.TabPages.Remove(Me.TabPage_Plik)
        End If
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Zamknij.Click
        ' Closing always reports OK, so a caller cannot tell this from a completed save by
        ' DialogResult alone.
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button_DoZgloszenia_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_DoZgloszenia.Click
        Try
            If (bob.JestPlikRejestracyjny) Then

                ' Answering No, or cancelling the save dialog, leaves the form open with nothing
                ' written.
                If MessageBox.Show(Me, My.Resources.Form_Bob_Register_Again, "", MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then

                    Dim f As New SaveFileDialog
                    f.Filter = My.Resources.Form_Bob_Register_Save_Filter
                    f.FileName = Zgloszenie_NazwaPliku
                    f.Title = My.Resources.Form_Bob_Register_Save_Title
                    If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        bob.CopyRegFile(f.FileName)
                        MessageBox.Show(Me, String.Format(My.Resources.Form_Bob_Register_Save_End, f.FileName))
                        Me.Close()
                    End If
                End If
            Else
                TabControl1.SelectedTab = Me.TabPage_Plik
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Default file name offered in both save dialogs.
    ''' </summary>
    Const Zgloszenie_NazwaPliku = "VelvatorKolejka.gbbmsg"

    Private Sub Button_GenerujZgloszenie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_GenerujZgloszenie.Click
        Try
            ' In VB, st(1) declares two elements, indices 0 and 1, and both are filled before the
            ' array goes to CreateRegistrationFile.
            Dim st(1) As VelvatorCollectorEngine.BobEngine.StatParams

            st(0).Symbol = "Poznanie"
            If (RadioButton_Inne.Checked) Then
                st(0).Value = "Inne"
            ElseIf (RadioButton_NaSpotkaniu.Checked) Then
                st(0).Value = "Na spotkaniu"
            ElseIf (RadioButton_OdKolegi.Checked) Then
                st(0).Value = "Od kolegi"
            ElseIf (RadioButton_ZForum.Checked) Then
                st(0).Value = "Z forum"
            ElseIf (RadioButton_ZGazety.Checked) Then
                st(0).Value = "Z gazety"
            ElseIf (RadioButton_ZWWW.Checked) Then
                st(0).Value = "Z www"
            Else
                ' With no radio button checked nothing is saved, and the Catch block shows this
                ' resource text.
                Throw New ApplicationException(My.Resources.Form_Bob_Register_Check_Err1)
            End If

            st(1).Symbol = "Poznanie_Opis"

            ' The description may be empty only when OdKolegi is checked. For example, ZForum with
            ' a blank box throws, but OdKolegi with a blank box passes.
            If (TextBox_Opis.Text.Length = 0) And (Not RadioButton_OdKolegi.Checked) Then _
                Throw New ApplicationException(My.Resources.Form_Bob_Register_Check_Err2)

            st(1).Value = TextBox_Opis.Text


            Dim f As New SaveFileDialog
            f.Filter = My.Resources.Form_Bob_Register_Save_Filter
            f.FileName = Zgloszenie_NazwaPliku
            f.Title = My.Resources.Form_Bob_Register_Save_Title
            If f.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                bob.CreateRegistrationFile(Me.TextBox_NrLicencji.Text, Me.TextBox_Owner.Text, Me.TextBox_Email.Text, Me.TextBox_Miasto.Text, Me.TextBox_Kraj.Text, f.FileName, st)
                MessageBox.Show(Me, String.Format(My.Resources.Form_Bob_Register_Save_End, f.FileName))
                Me.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub

    Private Sub Button_Licencja_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Licencja.Click
        ' The result is ignored, so the form closes whether loading succeeded, was cancelled or
        ' failed.
        Button_Licencja_DoLoad(Me, bob)
        Close()
    End Sub

    ''' <summary>
    ''' Shared so another window can load a license without this form. It returns True only when a
    ''' file was chosen and RegisterFile returned without throwing. It returns False on cancel or on
    ''' any exception, after showing the message against w.
    ''' </summary>
    Public Shared Function Button_Licencja_DoLoad(ByVal w As IWin32Window, ByVal bob As VelvatorCollectorEngine.BobEngine) As Boolean
        Try
            Dim f As New OpenFileDialog
            f.Filter = My.Resources.Form_Bob_Register_Load_Filter
            If f.ShowDialog(w) = System.Windows.Forms.DialogResult.OK Then
                bob.RegisterFile(f.FileName)
                MessageBox.Show(w, My.Resources.Form_Bob_Register_Load_End)
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(w, ex.Message)
        End Try
        Return False
    End Function

    Private Sub LinkLabel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LinkLabel1.Click
        Try
            ' The label's visible text is passed to Process.Start as the target, and any failure
            ' is shown rather than thrown.
            Process.Start(LinkLabel1.Text)
        Catch ex As Exception
            MessageBox.Show(Me, ex.Message)
        End Try
    End Sub
End Class
