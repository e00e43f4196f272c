''' <summary>
''' Logos of the suite (shared by every part): the splash pictures PB2, PB3 behind the wait window and
''' the print logos PBLogo0-3 that the Word output saves as PNG files. No picture of them ships with
''' the suite, so each box holds a blank white picture of its size.
''' </summary>
Public Class Logos

    Public Sub New()
        InitializeComponent()
        For Each PB As PictureBox In New PictureBox() {PB2, PB3, PBLogo0, PBLogo1, PBLogo2, PBLogo3}
            Dim Bild As New Bitmap(PB.Width, PB.Height)
            Using g As Graphics = Graphics.FromImage(Bild)
                g.Clear(Color.White)
            End Using
            PB.Image = Bild
        Next
    End Sub

End Class
