''' <summary>
''' A square tile that shows one picture and a name text box for its owning Items_Ctrl. Setting
''' myItemPicture passes its Url to myImageLocation, which loads the PictureBox and fills the text
''' box. Focusing the text box, directly or by clicking the picture, makes this tile the owner's
''' Picture_Current. Double-clicking opens the image location with the shell.
''' </summary>
Public Class ItemPicture_Ctrl

    Public Property mySize() As Integer
        Get
            Return Me.Width
        End Get
        Set(ByVal value As Integer)
            ' Only Width is compared, so setting the current width leaves a differing height
            ' unchanged.
            If Me.Width <> value Then
                Me.Width = value
                Me.Height = value
            End If
        End Set
    End Property

    Public Property myImageLocation() As String
        Get
            Return PictureBox1.ImageLocation
        End Get
        Set(ByVal value As String)
            If PictureBox1.ImageLocation <> value Then
                PictureBox1.ImageLocation = value
                ' With an ItemPicture set, the full Url is shown; otherwise only the file name, so
                ' "C:\pics\a.jpg" shows "a.jpg".
                If Not myItemPicture Is Nothing Then
                    Name_TextBox.Text = myItemPicture.Url
                Else
                    Name_TextBox.Text = IO.Path.GetFileName(value)
                End If
            End If
        End Set
    End Property
    

    Private m_ItemPicture As VelvatorCollectorEngine.ItemPicture
    Public Property myItemPicture() As VelvatorCollectorEngine.ItemPicture
        Get
            Return m_ItemPicture
        End Get
        Set(ByVal value As VelvatorCollectorEngine.ItemPicture)
            If m_ItemPicture Is value Then Exit Property
            ' Stored before myImageLocation is set so that setter sees it and shows the Url.
            m_ItemPicture = value
            myImageLocation = value.Url
        End Set
    End Property

    Private m_CtrlItem As Items_Ctrl
    Public Property myCtrlItem() As Items_Ctrl
        Get
            Return m_CtrlItem
        End Get
        Set(ByVal value As Items_Ctrl)
            m_CtrlItem = value
            If Not m_CtrlItem Is Nothing AndAlso Not m_CtrlItem.ourCollector Is Nothing Then
                PictureBox1.BackColor = m_CtrlItem.ourCollector.UI_ColorB
            End If
        End Set
    End Property

    Private Sub ReceivedFocus()
        If Not myCtrlItem Is Nothing Then myCtrlItem.Picture_Current = Me
    End Sub
    Private Sub Name_TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Name_TextBox.GotFocus
        ReceivedFocus()
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Name_TextBox.Focus()
    End Sub

    Private Sub PictureBox1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.DoubleClick
        Try
            ' Any exception from launching the location is swallowed, so a bad path does nothing.
            Process.Start(myImageLocation)
        Catch ex As Exception

        End Try
    End Sub
End Class
