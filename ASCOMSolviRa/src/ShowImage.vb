''' <summary>
''' Shows a picture, or the picture file when no picture is given, in a PictureBox with its
''' caption written at CaptionX, CaptionY.
''' </summary>
Public Module ShowImage

    Public Sub ShowImg(ByVal Box As PictureBox, ByVal FileName As String, ByVal Picture As Image, ByVal Caption As String, ByVal CaptionX As Integer, ByVal CaptionY As Integer)
        If Picture Is Nothing AndAlso FileName <> "" AndAlso IO.File.Exists(FileName) Then Picture = LoadImage(FileName)
        Dim Shown As New Bitmap(Math.Max(Box.Width, 1), Math.Max(Box.Height, 1))
        Using g As Graphics = Graphics.FromImage(Shown)
            g.Clear(Color.Black)
            If Picture IsNot Nothing Then g.DrawImage(Picture, 0, 0, Shown.Width, Shown.Height)
            g.DrawString(Caption, Box.Font, Brushes.Yellow, CaptionX, CaptionY)
        End Using
        If Box.Image IsNot Nothing Then Box.Image.Dispose()
        Box.Image = Shown
    End Sub

End Module
