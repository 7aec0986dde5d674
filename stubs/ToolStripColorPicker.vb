' Stand-in for the toolbar colour picker of an outside library (OfficePickers.ColorPicker) that no
' package registry serves. Only what the report designer uses: a split button that shows its
' colour, offers a palette and the colour dialog in its drop-down (SelectedColorChanged), and
' tells when its button part is clicked (ButtonPortionClicked).
Namespace Global.OfficePickers.ColorPicker

    Public Enum ToolStripColorPickerDisplayType
        ImageAndDropDown
    End Enum

    Public Class ToolStripColorPicker
        Inherits ToolStripSplitButton

        Public Event SelectedColorChanged As EventHandler
        Public Event ButtonPortionClicked As EventHandler
        Private m_Color As Color = Color.Black

        Public Sub New()
            For Each c As Color In {Color.Black, Color.White, Color.Gray, Color.Red, Color.Orange, Color.Yellow, Color.Green, Color.Blue, Color.Purple}
                DropDownItems.Add(New ToolStripMenuItem(c.Name, Swatch(c), AddressOf Palette_Click) With {.Tag = c})
            Next
            DropDownItems.Add("...", Nothing, AddressOf More_Click)
            Image = Swatch(m_Color)
        End Sub

        Public Property ButtonDisplayStyle() As ToolStripColorPickerDisplayType

        Public Property Color() As Color
            Get
                Return m_Color
            End Get
            Set(ByVal value As Color)
                m_Color = value
                Image = Swatch(value)
            End Set
        End Property

        Private Sub Pick(ByVal c As Color)
            Me.Color = c
            RaiseEvent SelectedColorChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub Palette_Click(ByVal sender As Object, ByVal e As EventArgs)
            Pick(DirectCast(DirectCast(sender, ToolStripItem).Tag, Color))
        End Sub

        Private Sub More_Click(ByVal sender As Object, ByVal e As EventArgs)
            Using d As New ColorDialog With {.Color = m_Color}
                If d.ShowDialog() = DialogResult.OK Then Pick(d.Color)
            End Using
        End Sub

        Protected Overrides Sub OnButtonClick(ByVal e As EventArgs)
            MyBase.OnButtonClick(e)
            RaiseEvent ButtonPortionClicked(Me, e)
        End Sub

        Private Shared Function Swatch(ByVal c As Color) As Bitmap
            Dim b As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(b)
                g.Clear(c)
                g.DrawRectangle(Pens.Gray, 0, 0, 15, 15)
            End Using
            Return b
        End Function
    End Class
End Namespace
