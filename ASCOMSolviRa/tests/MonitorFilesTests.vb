''' <summary>
''' The Monitor's files and FTP upload, with the webcam and MaxIm DL stand-ins and an FTP server
''' (Debian's pyftpdlib) started on loopback for these tests.
''' </summary>
<Collection("MyRoof")>
Public Class MonitorFilesTests
    Implements IDisposable

    ''' <summary>
    ''' This is the shared settings object, so the constructor fixes the sizes and caption flags
    ''' each test relies on.
    ''' </summary>
    Private ReadOnly Settings As Global.ASCOM.SolviRa.My.MySettings = Global.ASCOM.SolviRa.My.MySettings.Default
    ''' <summary>
    ''' Each instance gets its own folders, so files from one test never show up in another. Dispose
    ''' deletes them together with their contents.
    ''' </summary>
    Private ReadOnly Temp As String = Folder("temp")
    Private ReadOnly Uploads As String = Folder("ftp")
    Private Server As Process

    Public Sub New()
        Settings.TempLocalPath = Temp
        Settings.FtpImageCaption = ""
        Settings.FtpImageTimeStamp = False
        Settings.FtpImageCaptionX = 5
        Settings.FtpImageCaptionY = 5
        Settings.FtpDeskTopWidth = 200
        Settings.FtpDeskTopHeight = 100
        Settings.FtpWebCamWidth = 0
        Settings.FtpWebCamHeight = 0
        Settings.FtpCCDWidth = 64
        Settings.FtpCCDHeight = 48
        UseNoCard()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebCam.StopPreviewWindow()
        MyRoof.DisposeMaximDLVariables()
        ' Server is set only by the FTP test, so for the other tests it is Nothing and the kill is
        ' skipped.
        If Server IsNot Nothing AndAlso Not Server.HasExited Then Server.Kill()
        IO.Directory.Delete(Temp, True)
        IO.Directory.Delete(Uploads, True)
    End Sub

    Private Shared Function Folder(ByVal Name As String) As String
        ' The Guid "N" format gives 32 hex digits without hyphens, which keeps the folder name
        ' unique and free of separators.
        Dim Path As String = IO.Path.Combine(IO.Path.GetTempPath(), "solvira-" & Name & "-" & Guid.NewGuid().ToString("N"))
        IO.Directory.CreateDirectory(Path)
        Return Path
    End Function

    Private Function Picture(ByVal Name As String) As Bitmap
        ' The image from LoadImage is wrapped in a new Bitmap so that GetPixel and Size can be
        ' used on it.
        Return New Bitmap(MyRoof.LoadImage(IO.Path.Combine(Temp, Name)))
    End Function

    ''' <summary>
    ''' True when the corner where captions go holds yellow text.
    ''' </summary>
    Private Shared Function HasCaption(ByVal Shot As Bitmap) As Boolean
        ' The scan starts at (5, 5), the caption position set by FtpImageCaptionX and Y. Any pixel
        ' with strong red and green and weak blue, i.e. yellow, counts as caption text.
        For x As Integer = 5 To 60
            For y As Integer = 5 To 20
                Dim c As Color = Shot.GetPixel(x, y)
                If c.R > 150 And c.G > 150 And c.B < 110 Then Return True
            Next
        Next
        Return False
    End Function

    <Fact>
    Public Sub SaveAllWritesEachPictureAtItsSizeAndTheStatusText()
        Settings.FtpImageCaption = "OBS"
        ' VideoSource 0 selects the first webcam source. The preview and the MaxIm DL link must
        ' run before Save_All for the webcam and CCD pictures to be written; the next test shows
        ' them absent otherwise.
        WebCam.VideoSource = 0
        WebCam.PreviewVideo(New PictureBox)
        MyRoof.MaximDLInit()
        MyRoof.SetMaximPicture()
        MyRoof.Save_All()
        Using Desktop As Bitmap = Picture(Settings.TempDesktopScreenFilename)
            ' The desktop shot is scaled to FtpDeskTopWidth by FtpDeskTopHeight, here 200x100.
            Assert.Equal(New Size(200, 100), Desktop.Size)
            Assert.True(HasCaption(Desktop))
        End Using
        ' With FtpWebCamWidth and Height at 0, the frame is expected at 160x120. The CCD picture
        ' takes its 64x48 from the settings.
        Assert.Equal(New Size(160, 120), Picture(Settings.TempWebCamFilename).Size)
        Assert.Equal(New Size(64, 48), Picture(Settings.TempCCDFilename).Size)
        ' The telescope power was never switched on, so the status text opens with "Telescope:
        ' Power Off".
        Assert.StartsWith("Telescope: Power Off", IO.File.ReadAllText(IO.Path.Combine(Temp, Settings.TempStatusFileName)))
    End Sub

    <Fact>
    Public Sub WithoutCaptionOnlyTheTimeStampIsWritten()
        MyRoof.Save_All()
        ' Neither a caption nor a time stamp is set, so the corner has no yellow. With no preview
        ' or MaxIm link, only the desktop picture is saved.
        Assert.False(HasCaption(Picture(Settings.TempDesktopScreenFilename)))
        Assert.False(IO.File.Exists(IO.Path.Combine(Temp, Settings.TempWebCamFilename)))
        Assert.False(IO.File.Exists(IO.Path.Combine(Temp, Settings.TempCCDFilename)))
        ' The time stamp alone is drawn in the same corner and colour that a caption uses.
        Settings.FtpImageTimeStamp = True
        MyRoof.Save_All()
        Assert.True(HasCaption(Picture(Settings.TempDesktopScreenFilename)))
    End Sub

    <Fact>
    Public Sub SaveAndFtpUploadsJustTheSelectedFiles()
        ' Binding to port 0 lets the system pick a free port. The listener is stopped so that the
        ' FTP server can take that port.
        Dim Listener As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Listener.Start()
        Dim Port As Integer = CType(Listener.LocalEndpoint, Net.IPEndPoint).Port
        Listener.Stop()
        ' pyftpdlib serves Uploads as its writable root on loopback, with the same user and
        ' password that the settings below give the uploader.
        Server = Process.Start(New ProcessStartInfo("/usr/bin/python3", "-m pyftpdlib -i 127.0.0.1 -p " & Port & " -u solvira -P secret -w -d " & Uploads) With {.UseShellExecute = False, .RedirectStandardError = True})
        ' Waits for up to 100 tries of 100 ms, about 10 seconds, until a connection succeeds,
        ' meaning the server is listening.
        For i As Integer = 1 To 100
            Try
                Using Client As New Net.Sockets.TcpClient("127.0.0.1", Port)
                End Using
                Exit For
            Catch ex As Net.Sockets.SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
        Settings.FtpAdress = "ftp://127.0.0.1:" & Port & "/"
        Settings.FtpUsername = "solvira"
        Settings.FtpPassword = "secret"
        Settings.s_Ftp_Desktop = True
        Settings.s_Ftp_Status = True
        Settings.s_Ftp_WebCam = False
        Settings.s_Ftp_CCD = False
        MyRoof.Save_And_Ftp()
        ' File names are sorted on both sides so that the upload order does not matter. Only the
        ' desktop picture and the status file, named FtpTeleskopePositionFilename, are expected.
        Dim Sent = IO.Directory.GetFiles(Uploads).Select(Function(f) IO.Path.GetFileName(f)).OrderBy(Function(f) f)
        Assert.Equal({Settings.FtpDeskTopScreenFileName, Settings.FtpTeleskopePositionFilename}.OrderBy(Function(f) f), Sent)
    End Sub

    <Fact>
    Public Sub WebCamOffLeavesNoFrameOverTheOffPicture()
        Dim Window As New Monitor
        Try
            Window.Show()
            ' Turning the webcam on fills Image with frames. Turning it off clears Image so that
            ' the off picture in BackgroundImage shows.
            Window.WebCamOnOff.Checked = True
            Assert.NotNull(Window.WebCamPreview.Image)
            Window.WebCamOnOff.Checked = False
            Assert.Null(Window.WebCamPreview.Image)
            Assert.NotNull(Window.WebCamPreview.BackgroundImage)
        Finally
            Window.Close()
            ' Showing the Monitor sets MyRoof.objMonitor, so it is cleared here for the next test.
            MyRoof.objMonitor = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub CameraStatusFollowsTheMaxImLink()
        ' The status reads "Not linked" until MaximDLInit, and reads it again after
        ' DisposeMaximDLVariables.
        Assert.Equal("Not linked", MyRoof.GetCCDCameraStatus())
        MyRoof.MaximDLInit()
        Assert.Equal("Idle", MyRoof.GetCCDCameraStatus())
        MyRoof.DisposeMaximDLVariables()
        Assert.Equal("Not linked", MyRoof.GetCCDCameraStatus())
    End Sub

End Class
