''' <summary>
''' The webcam through the Windows video capture API: a capture window connected to the driver
''' VideoSource, previewing inside a PictureBox, and frames grabbed to a picture file.
''' </summary>
Public Module WebCam

    Private Declare Function capCreateCaptureWindowA Lib "avicap32.dll" (ByVal lpszWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hWndParent As IntPtr, ByVal nID As Integer) As IntPtr
    Private Declare Function capGetDriverDescriptionA Lib "avicap32.dll" (ByVal wDriverIndex As Short, ByVal lpszName As System.Text.StringBuilder, ByVal cbName As Integer, ByVal lpszVer As System.Text.StringBuilder, ByVal cbVer As Integer) As Boolean
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
    Private Declare Function SendMessageString Lib "user32" Alias "SendMessageA" (ByVal hWnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As String) As Integer
    Private Declare Function DestroyWindow Lib "user32" (ByVal hWnd As IntPtr) As Boolean

    Private Const WS_CHILD As Integer = &H40000000
    Private Const WS_VISIBLE As Integer = &H10000000
    Private Const WM_CAP_START As Integer = &H400
    Private Const WM_CAP_DRIVER_CONNECT As Integer = WM_CAP_START + 10
    Private Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_CAP_START + 11
    Private Const WM_CAP_FILE_SAVEDIB As Integer = WM_CAP_START + 25
    Private Const WM_CAP_SET_PREVIEW As Integer = WM_CAP_START + 50
    Private Const WM_CAP_SET_PREVIEWRATE As Integer = WM_CAP_START + 52
    Private Const WM_CAP_SET_SCALE As Integer = WM_CAP_START + 53
    Private Const WM_CAP_GRAB_FRAME As Integer = WM_CAP_START + 60

    ''' <summary>
    ''' The driver index passed both when connecting and when disconnecting.
    ''' </summary>
    Public VideoSource As Integer = 0
    Private hCapture As IntPtr = IntPtr.Zero
    Private PreviewBox As PictureBox

    Public Sub ListVideoSources(ByVal Sources As ComboBox)
        Sources.Items.Clear()
        ' Indices 0 to 9 are queried and only those that answer are added. The list position
        ' equals the driver index only when no index below it is missing.
        For i As Short = 0 To 9
            Dim Name As New System.Text.StringBuilder(80), Version As New System.Text.StringBuilder(80)
            If capGetDriverDescriptionA(i, Name, 80, Version, 80) Then Sources.Items.Add(Name.ToString)
        Next
    End Sub

    Public Sub PreviewVideo(ByVal Box As PictureBox)
        ' The capture window is a visible child covering the box. Only one handle is kept, so
        ' StopPreviewWindow must run before another PreviewVideo call.
        hCapture = capCreateCaptureWindowA("WebCam", WS_CHILD Or WS_VISIBLE, 0, 0, Box.Width, Box.Height, Box.Handle, 0)
        ' A zero reply means the driver did not connect. The window is destroyed and the handle
        ' reset, so GrabFrame then returns Nothing.
        If SendMessage(hCapture, WM_CAP_DRIVER_CONNECT, VideoSource, 0) = 0 Then
            DestroyWindow(hCapture)
            hCapture = IntPtr.Zero
            Exit Sub
        End If
        SendMessage(hCapture, WM_CAP_SET_SCALE, 1, 0)
        SendMessage(hCapture, WM_CAP_SET_PREVIEWRATE, 66, 0)
        SendMessage(hCapture, WM_CAP_SET_PREVIEW, 1, 0)
        PreviewBox = Box
        ' The preview box also gets a first frame as its Image right away.
        Box.Image = GrabFrame()
    End Sub

    Public Sub StopPreviewWindow()
        If hCapture = IntPtr.Zero Then Exit Sub
        SendMessage(hCapture, WM_CAP_DRIVER_DISCONNECT, VideoSource, 0)
        DestroyWindow(hCapture)
        hCapture = IntPtr.Zero
        ' Clears the picture of the box that PreviewVideo remembered.
        PreviewBox.Image = Nothing
    End Sub

    ''' <summary>
    ''' The current frame of the running preview, or Nothing when none runs.
    ''' </summary>
    Public Function GrabFrame() As Image
        If hCapture = IntPtr.Zero Then Return Nothing
        ' One fixed file in the user's temp folder, overwritten on each grab. LoadImage does not
        ' keep it open.
        Dim FileName As String = IO.Path.Combine(IO.Path.GetTempPath(), "SolviRa_WebCam.bmp")
        SendMessage(hCapture, WM_CAP_GRAB_FRAME, 0, 0)
        ' A zero reply means the frame was not written, and Nothing is returned.
        If SendMessageString(hCapture, WM_CAP_FILE_SAVEDIB, 0, FileName) = 0 Then Return Nothing
        Return LoadImage(FileName)
    End Function

End Module
