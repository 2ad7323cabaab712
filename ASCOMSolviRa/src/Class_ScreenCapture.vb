''' <summary>
''' The picture of a monitor view: Desktop (the screen), WebCam (the webcam's frame) or CCD (the
''' last MaxIm DL picture saved by SetMaximPicture).
''' </summary>
Public Class Class_ScreenCapture

    Public Function MyCapture(ByVal view As String) As Image
        Select Case view
            Case "Desktop"
                Dim Bounds As Rectangle = Screen.PrimaryScreen.Bounds
                Dim Shot As New Bitmap(Bounds.Width, Bounds.Height)
                Using g As Graphics = Graphics.FromImage(Shot)
                    g.CopyFromScreen(Bounds.Location, Point.Empty, Bounds.Size)
                End Using
                Return Shot
            Case "WebCam"
                Return WebCam.GrabFrame()
            Case "CCD"
                Dim BmpFile As String = TempFile(My.Settings.MaximBMPFileName)
                If IO.File.Exists(BmpFile) Then Return LoadImage(BmpFile)
        End Select
        Return Nothing
    End Function

End Class
