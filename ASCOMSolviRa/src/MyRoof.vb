Imports System.Drawing.Imaging

''' <summary>
''' The observatory state shared by the Monitor window, the Dome driver, Config and
''' Class_Telescope: the I/O card, the telescope, the requested Action and the observatory script.
''' Buttons and the driver set Action; CommandProcesor carries it out on every Timer1 tick.
''' </summary>
Public Module MyRoof

    ''' <summary>
    ''' The one card object shared by everything in this module: every relay setter and every sensor
    ''' read used to move or watch the roof and shutter goes through it.
    ''' </summary>
    Public card As New CardIo
    ''' <summary>
    ''' Nothing means there is no telescope object. CommandProcesor creates it on the first scope
    ''' command, and step 14 of the closing script disposes it and sets it back to Nothing. While it
    ''' is Nothing, the status getters below return "Power Off" or "not set".
    ''' </summary>
    Public m_scope As Class_Telescope = Nothing
    ''' <summary>
    ''' While this is Nothing, ApdateLabelLog, Save_And_Ftp and SetMaximPicture skip their window
    ''' updates, so this module can run with no window shown.
    ''' </summary>
    Public objMonitor As Monitor = Nothing
    Public RoofIsConnected As Boolean = False
    ''' <summary>
    ''' The one pending command. Each handler ends by setting it to doNothing, or to an Is* watching
    ''' state that later CommandProcesor calls keep polling until the move ends.
    ''' </summary>
    Public Action As MiveViaCard.TAction = MiveViaCard.TAction.doNothing
    ''' <summary>
    ''' Step of the observatory script: 0 = none, 1 to 5 open the observatory, 11 to 14 close it.
    ''' </summary>
    Public ScriptAction As Integer = 0

    ' When the running roof or shutter move started, for the Def_Max*OpeningTime limits.
    Private MoveStartTime As DateTime
    ' MaxIm DL's camera, linked by MaximDLInit, and its file format code for BMP.
    Private MaxImCamera As Object = Nothing
    Private Const mxBMP As Integer = 8

#Region "Commands"

    ''' <summary>
    ''' Handles one state per call. A start command switches relays and moves Action to a watching
    ''' state, a watching state ends in doNothing, and a stop command ends at once. A roof open, for
    ''' example, therefore spans many calls: RoofOpen, then RoofIsOpening on each later call until
    ''' its end sensor or time limit.
    ''' </summary>
    Public Sub CommandProcesor()
        Select Case Action
            Case MiveViaCard.TAction.RoofOpen
                Action_RoofOpen()
            Case MiveViaCard.TAction.RoofClose
                Action_RoofClose()
            Case MiveViaCard.TAction.RoofStop
                ' Only the roof stop is set here; unlike ShutterStop, the card's ShutterCommand is
                ' left as it was.
                card.RoofStop = CheckState.Checked
                Action = MiveViaCard.TAction.doNothing
            Case MiveViaCard.TAction.ShutterOpen, MiveViaCard.TAction.ShutterClose
                Action_Shutter(Action = MiveViaCard.TAction.ShutterOpen)
            Case MiveViaCard.TAction.ShutterStop
                card.ShutterStop = CheckState.Checked
                ' ShutterCommand is reset as well, so the card's recorded shutter command agrees
                ' with the stop.
                card.ShutterCommand = MiveViaCard.TShutterState.ShutterStop
                Action = MiveViaCard.TAction.doNothing
            Case MiveViaCard.TAction.RoofIsOpening
                ' Both roof directions share Def_MaxRoofOpeningTime, and both shutter directions
                ' share Def_MaxShutterOpeningTime. With a limit of 60 and a start at 12:00:00, a
                ' call at 12:01:01 finds 61 s elapsed and stops the motor.
                WatchMove(True, MiveViaCard.TInpRole.RoofOpen, My.Settings.Def_MaxRoofOpeningTime)
            Case MiveViaCard.TAction.RoofIsClosing
                WatchMove(True, MiveViaCard.TInpRole.RoofClose, My.Settings.Def_MaxRoofOpeningTime)
            Case MiveViaCard.TAction.ShutterIsOpening
                WatchMove(False, MiveViaCard.TInpRole.ShutterOpen, My.Settings.Def_MaxShutterOpeningTime)
            Case MiveViaCard.TAction.ShutterIsClosing
                WatchMove(False, MiveViaCard.TInpRole.ShutterClose, My.Settings.Def_MaxShutterOpeningTime)
            Case MiveViaCard.TAction.ScopeConnect, MiveViaCard.TAction.ScopeDisconnect, MiveViaCard.TAction.ScopeHome, MiveViaCard.TAction.ScopePark
                ' Action is cleared before the telescope is called, so a call that throws is
                ' logged once and not retried on the next call. The copy keeps the command for the
                ' Select below and for the log text.
                Dim ScopeAction As MiveViaCard.TAction = Action
                Action = MiveViaCard.TAction.doNothing
                Try
                    ' The telescope is created on first use with Def_Scope_Type. If the
                    ' constructor throws, m_scope stays Nothing and the message goes to the log
                    ' under the command's name.
                    If m_scope Is Nothing Then m_scope = New Class_Telescope(My.Settings.Def_Scope_Type)
                    Select Case ScopeAction
                        ' Connect is a property that takes the scope type: assigning True connects
                        ' and assigning False disconnects.
                        Case MiveViaCard.TAction.ScopeConnect : m_scope.Connect(My.Settings.Def_Scope_Type) = True
                        Case MiveViaCard.TAction.ScopeDisconnect : m_scope.Connect(My.Settings.Def_Scope_Type) = False
                        Case MiveViaCard.TAction.ScopeHome : m_scope.FindHome()
                        Case MiveViaCard.TAction.ScopePark : m_scope.ParkScope(My.Settings.Def_Sync_Slave)
                    End Select
                Catch ex As Exception
                    ApdateLabelLog(ScopeAction.ToString & ": " & ex.Message)
                End Try
        End Select
        ' The script goes on once the command of its last step is done.
        If ScriptAction <> 0 And (Action = MiveViaCard.TAction.doNothing Or Action = MiveViaCard.TAction.ObservatoryStart) Then ObservatoryScript()
    End Sub

    ''' <summary>
    ''' Switches the power and direction relays of the roof or the shutter. The Vellman card's
    ''' setters switch both relays; the other cards' setters switch one each: RoofOpen and
    ''' ShutterOpen the power relay, RoofClose and ShutterClose the direction relay (Checked for
    ''' the close direction).
    ''' </summary>
    Private Sub SwitchRelays(ByVal Roof As Boolean, ByVal Open As Boolean)
        ' Used only by the non-Vellman branch: Unchecked selects the open direction, Checked the
        ' close direction.
        Dim Direction As CheckState = IIf(Open, CheckState.Unchecked, CheckState.Checked)
        ' Exactly one of the four setters below runs for each pair of Roof and Open values.
        If card.CardType = CardIo.TCardTypes.stVellmanK8055 Then
            If Roof And Open Then card.RoofOpen = CheckState.Checked
            If Roof And Not Open Then card.RoofClose = CheckState.Checked
            If Not Roof And Open Then card.ShutterOpen = CheckState.Checked
            If Not Roof And Not Open Then card.ShutterClose = CheckState.Checked
        ElseIf Roof Then
            card.RoofClose = Direction
            card.RoofOpen = CheckState.Checked
        Else
            card.ShutterClose = Direction
            card.ShutterOpen = CheckState.Checked
        End If
        ' Set after the relays switch, so WatchMove measures from here. The roof and the shutter
        ' share this one start time.
        MoveStartTime = Now
    End Sub

    ''' <summary>
    ''' The roof moves only when GetTelescopeAtPark says the telescope is parked. A refusal clears
    ''' Action, so within the same CommandProcesor call a running opening script reaches step 4,
    ''' finds the roof not open and stops.
    ''' </summary>
    Private Sub Action_Roof(ByVal Open As Boolean)
        If Not GetTelescopeAtPark() Then
            ApdateLabelLog("Roof not moved: telescope not at park - " & Now)
            Action = MiveViaCard.TAction.doNothing
            Exit Sub
        End If
        SwitchRelays(True, Open)
        Action = IIf(Open, MiveViaCard.TAction.RoofIsOpening, MiveViaCard.TAction.RoofIsClosing)
    End Sub

    Public Sub Action_RoofOpen()
        Action_Roof(True)
    End Sub

    Public Sub Action_RoofClose()
        Action_Roof(False)
    End Sub

    ''' <summary>
    ''' Action is cleared first, so with Def_UseShutter off the command simply vanishes. In the
    ''' script, steps 3 and 14 then run in the same CommandProcesor call without waiting for a move.
    ''' </summary>
    Private Sub Action_Shutter(ByVal Open As Boolean)
        Action = MiveViaCard.TAction.doNothing
        If Not My.Settings.Def_UseShutter Then Exit Sub
        SwitchRelays(False, Open)
        ' Records the intended shutter direction on the card, separately from the relays. The stop
        ' paths set it back to ShutterStop.
        card.ShutterCommand = IIf(Open, MiveViaCard.TShutterState.ShutterIsOpening, MiveViaCard.TShutterState.ShutterIsClosing)
        Action = IIf(Open, MiveViaCard.TAction.ShutterIsOpening, MiveViaCard.TAction.ShutterIsClosing)
    End Sub

    ''' <summary>
    ''' Stops the moving roof or shutter at its end sensor, or once MaxSeconds have passed.
    ''' </summary>
    Private Sub WatchMove(ByVal Roof As Boolean, ByVal EndSensor As MiveViaCard.TInpRole, ByVal MaxSeconds As Integer)
        Dim State As Long = card.CardState_Current
        ' Elapsed time is counted from SwitchRelays. A limit of 0 therefore stops the move on the
        ' first watching call that sees any time pass.
        Dim TimedOut As Boolean = Now.Subtract(MoveStartTime).TotalSeconds > MaxSeconds
        ' The move keeps running while the end sensor is not Checked and the limit has not passed.
        ' Reaching either one stops it; only a timeout is logged, so a stop at the sensor leaves
        ' no log line.
        If card(EndSensor) <> CheckState.Checked And Not TimedOut Then Exit Sub
        If Roof Then card.RoofStop = CheckState.Checked Else card.ShutterStop = CheckState.Checked
        If Not Roof Then card.ShutterCommand = MiveViaCard.TShutterState.ShutterStop
        ' Action still holds the watching state here, so the log names the move, for example
        ' "RoofIsOpening stopped after 60 s".
        If TimedOut Then ApdateLabelLog(Action.ToString & " stopped after " & MaxSeconds & " s - " & Now)
        Action = MiveViaCard.TAction.doNothing
    End Sub

    ''' <summary>
    ''' The script and Action are cleared before the stops, so the script check at the end of
    ''' CommandProcesor then does nothing. Both the roof and the shutter are stopped, whichever one
    ''' is moving.
    ''' </summary>
    Public Sub AbortSlew()
        ScriptAction = 0
        Action = MiveViaCard.TAction.doNothing
        card.RoofStop = CheckState.Checked
        card.ShutterStop = CheckState.Checked
        card.ShutterCommand = MiveViaCard.TShutterState.ShutterStop
    End Sub

#End Region

#Region "Observatory script"

    Public Sub Observatory_Start_Stop()
        Dim State As Long = card.CardState_Current
        ' A closed roof starts the opening steps at 1. Any other roof state, including opening,
        ' closing or unknown, starts the closing steps at 11.
        If card.RoofState = MiveViaCard.TRoofState.RoofIsClose Then ScriptAction = 1 Else ScriptAction = 11
        ' The Select in CommandProcesor has no case for ObservatoryStart. The value only lets the
        ' script check at the end of the next CommandProcesor call run step 1 or step 11.
        Action = MiveViaCard.TAction.ObservatoryStart
    End Sub

    ''' <summary>
    ''' One step a call. Opening: telescope power on, shutter open (when used), roof open, telescope
    ''' connect. Closing: telescope park, roof close once at park, shutter close (when used),
    ''' telescope power off. A step whose move did not end where it should stops the script.
    ''' </summary>
    Private Sub ObservatoryScript()
        Dim State As Long = card.CardState_Current
        ' Clearing Action first means each step either leaves doNothing, so the next
        ' CommandProcesor call runs the following step at once, or sets exactly one command whose
        ' end the script then waits for.
        Action = MiveViaCard.TAction.doNothing
        Select Case ScriptAction
            Case 1
                card.TelescopeOnOff = CheckState.Checked
                ScriptAction = 2
            Case 2
                Action = MiveViaCard.TAction.ShutterOpen
                ScriptAction = 3
            Case 3
                ' The shutter is checked only when Def_UseShutter is on; otherwise the step goes
                ' straight to opening the roof.
                If My.Settings.Def_UseShutter And card.ShutterState <> MiveViaCard.TShutterState.ShutterIsOpen Then ScriptStopped() : Exit Sub
                Action = MiveViaCard.TAction.RoofOpen
                ScriptAction = 4
            Case 4
                If Not RoofIsOpen() Then ScriptStopped() : Exit Sub
                Action = MiveViaCard.TAction.ScopeConnect
                ScriptAction = 5
            Case 5
                ScriptAction = 0
                ApdateLabelLog("Observatory open - " & Now)
            Case 11
                ' With no telescope object no park command is sent, and step 12 then depends on
                ' Def_ParkSensorType through GetTelescopeAtPark.
                If m_scope IsNot Nothing Then Action = MiveViaCard.TAction.ScopePark
                ScriptAction = 12
            Case 12
                ' Waits here until the telescope reports it is at park.
                If GetTelescopeAtPark() Then
                    ' The wait at step 12 has no time limit. The script stays here on every call
                    ' until the telescope reports park, or until AbortSlew clears ScriptAction.
                    Action = MiveViaCard.TAction.RoofClose
                    ScriptAction = 13
                End If
            Case 13
                ' The roof must report closed before the shutter is closed; Action_Roof has
                ' already checked park once more before moving.
                If card.RoofState <> MiveViaCard.TRoofState.RoofIsClose Then ScriptStopped() : Exit Sub
                Action = MiveViaCard.TAction.ShutterClose
                ScriptAction = 14
            Case 14
                ' This step runs right after the shutter close command ends, without checking the
                ' shutter state. It powers the telescope off and drops the object, so the next
                ' opening creates a new one at ScopeConnect.
                card.TelescopeOnOff = CheckState.Unchecked
                If m_scope IsNot Nothing Then
                    m_scope.Dispose()
                    m_scope = Nothing
                End If
                ScriptAction = 0
                ApdateLabelLog("Observatory closed - " & Now)
        End Select
    End Sub

    Private Sub ScriptStopped()
        ' The logged number is the step that found the wrong state. Action was already cleared at
        ' the start of that step, so no command remains pending.
        ApdateLabelLog("Observatory script stopped at step " & ScriptAction & " - " & Now)
        ScriptAction = 0
    End Sub

#End Region

#Region "States and texts"

    ''' <summary>
    ''' Reports the roof's state as the ASCOM shutter state. Any roof state other than the four
    ''' shown gives shutterError.
    ''' </summary>
    Public Function GetShutterStatus() As ASCOM.Interface.ShutterState
        Dim State As Long = card.CardState_Current
        Select Case card.RoofState
            Case MiveViaCard.TRoofState.RoofIsOpen : Return ASCOM.Interface.ShutterState.shutterOpen
            Case MiveViaCard.TRoofState.RoofIsClose : Return ASCOM.Interface.ShutterState.shutterClosed
            Case MiveViaCard.TRoofState.RoofIsOpening : Return ASCOM.Interface.ShutterState.shutterOpening
            Case MiveViaCard.TRoofState.RoofIsClosing : Return ASCOM.Interface.ShutterState.shutterClosing
        End Select
        Return ASCOM.Interface.ShutterState.shutterError
    End Function

    ''' <summary>
    ''' A roll-off roof does not follow the telescope.
    ''' </summary>
    Public Function Slaved() As Boolean
        Return False
    End Function

    Public Function Slewing() As Boolean
        Dim State As MiveViaCard.TRoofState = card.RoofState
        ' True only while the roof moves; shutter moves do not count.
        Return State = MiveViaCard.TRoofState.RoofIsOpening Or State = MiveViaCard.TRoofState.RoofIsClosing
    End Function

    Public Function ActionToTxt() As String
        ' While a script runs, its step number is shown instead of the current command.
        If ScriptAction <> 0 Then Return "Script step " & ScriptAction
        If Action = MiveViaCard.TAction.doNothing Then Return "Ready"
        Return Action.ToString
    End Function

    Public Function GetShutterState() As String
        If Not My.Settings.Def_UseShutter Then Return "No Shutter"
        Return card.ShutterStateTxt
    End Function

    Public Function GetObservatoryStatus() As String
        ' Script steps 11 to 14 count as closing and 1 to 5 as opening. With no script running,
        ' the card's roof text is shown.
        If ScriptAction >= 11 Then Return "Closing"
        If ScriptAction > 0 Then Return "Opening"
        Return card.RoofStateTxt
    End Function

    Public Function GetTelescopeStatusTxt() As String
        If m_scope Is Nothing Then Return "Power Off"
        Return m_scope.TelescopeStatusTxt
    End Function

    Public Function ShutterIsOpen() As Boolean
        Return card.ShutterState = MiveViaCard.TShutterState.ShutterIsOpen
    End Function

    Public Function RoofIsOpen() As Boolean
        Return card.RoofState = MiveViaCard.TRoofState.RoofIsOpen
    End Function

    ''' <summary>
    ''' The telescope's own answer when it exists; without one, only the park types that need no
    ''' telescope can tell.
    ''' </summary>
    Public Function GetTelescopeAtPark() As Boolean
        ' When a telescope object exists, its answer wins even if a hardware sensor is configured.
        If m_scope IsNot Nothing Then Return m_scope.GetTelescopeAtPark()
        ' Any Def_ParkSensorType text other than these two gives False, which makes Action_Roof
        ' refuse every roof move while there is no telescope object.
        Select Case My.Settings.Def_ParkSensorType
            Case "Do not Use AtPark" : Return True
            Case "Hardware AtPark Sensor" : Return card(MiveViaCard.TInpRole.TelescopeAtPark) = CheckState.Checked
        End Select
        Return False
    End Function

    Public Function getTheSkyObjectName() As String
        If m_scope Is Nothing Then Return "not set"
        Return m_scope.getTheSkyObjectname
    End Function

    Public Function getTheSkyObjectRa() As String
        If m_scope Is Nothing Then Return "not set"
        Return m_scope.getTheSkyObjectRa
    End Function

    Public Function getTheSkyObjectDec() As String
        If m_scope Is Nothing Then Return "not set"
        Return m_scope.getTheSkyObjectDec
    End Function

    ''' <summary>
    ''' The position in degrees rounded to Def_Precision ("10 degrees" to "1 seconds") as text,
    ''' so that two positions within the same step give the same text.
    ''' </summary>
    Public Function RoundPosition(ByVal Position As Double) As String
        ' Def_Precision must be a number, a space and a unit word; without the space, Parts(1)
        ' throws. For "10 minutes" the scale is 1 / 10 * 60 = 6, so 12.34 becomes 74.04, rounds to
        ' 74, and gives "12.333333".
        Dim Parts() As String = My.Settings.Def_Precision.Split(" "c)
        ' Steps per degree: "10 degrees" gives 0.1, "10 seconds" gives 360.
        Dim Scale As Double = 1 / Val(Parts(0))
        If Parts(1).StartsWith("minute") Then Scale *= 60
        If Parts(1).StartsWith("second") Then Scale *= 3600
        ' Math.Round rounds halves to even. The invariant culture keeps "." as the decimal sign,
        ' so equal positions give equal text on any locale.
        Return (Math.Round(Position * Scale) / Scale).ToString("0.000000", Globalization.CultureInfo.InvariantCulture)
    End Function

#End Region

#Region "Program"

    Public Sub TelescopeSelect()
        ' A separate telescope object made only for the setup dialog; m_scope is left untouched.
        Dim Scope As New Class_Telescope(My.Settings.Def_Scope_Type)
        Scope.SetupDialog()
    End Sub

    Public Sub KillProcess(ByVal Name As String)
        ' Every process with that name is ended; a failure on one is ignored, so the rest are
        ' still tried.
        For Each Proc As Process In Process.GetProcessesByName(Name)
            Try
                Proc.Kill()
            Catch ex As Exception
            End Try
        Next
    End Sub

    Public Sub RoofInit()
        ' Reloads the card's input and output roles from the settings and drops any pending
        ' command or script.
        card.SetInpOutRolesAndNamesFromDefSettings()
        Action = MiveViaCard.TAction.doNothing
        ScriptAction = 0
        Dim State As Long = card.CardState_Current
    End Sub

    Public Sub MyRegUnregASCOM(ByVal bRegister As Boolean)
        If bRegister Then Dome.RegisterASCOM(GetType(Dome)) Else Dome.UnregisterASCOM(GetType(Dome))
    End Sub

    Public Function TempFile(ByVal Name As String) As String
        ' All temporary files are named under TempLocalPath, so saving, deleting and uploading
        ' agree on the same paths.
        Return IO.Path.Combine(My.Settings.TempLocalPath, Name)
    End Function

    Public Sub Delete_All_Temp_Files()
        For Each Name As String In New String() {My.Settings.TempDesktopScreenFilename, My.Settings.TempWebCamFilename, My.Settings.TempCCDFilename, My.Settings.TempStatusFileName, My.Settings.MaximBMPFileName}
            ' Files that are not there are skipped.
            If IO.File.Exists(TempFile(Name)) Then IO.File.Delete(TempFile(Name))
        Next
    End Sub

    Public Sub ApdateLabelLog(ByVal Text As String)
        ' The new line goes on top, with the earlier text kept below it.
        If objMonitor IsNot Nothing Then objMonitor.Label_Log.Text = Text & vbNewLine & objMonitor.Label_Log.Text
    End Sub

    ''' <summary>
    ''' Waits, keeping the windows alive.
    ''' </summary>
    Public Sub Pause(ByVal Milliseconds As Integer)
        Dim EndTime As DateTime = Now.AddMilliseconds(Milliseconds)
        ' Messages are handled while waiting, so timers and button clicks can run and re-enter
        ' this module during the pause. The 10 ms sleep can make the wait run over by about that
        ' much.
        Do While Now < EndTime
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    ''' <summary>
    ''' Loads a picture without keeping its file open.
    ''' </summary>
    Public Function LoadImage(ByVal FileName As String) As Image
        ' The whole file is read and closed before decoding. Copying into a new Bitmap lets the
        ' stream-based image be disposed here, since GDI+ needs the stream kept open for an image
        ' loaded from it.
        Using Picture As Image = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(FileName)))
            Return New Bitmap(Picture)
        End Using
    End Function

#End Region

#Region "MaxIm DL"

    Public Sub MaximDLInit()
        ' A late-bound COM object; the call throws when the MaxIm.CCDCamera class cannot be
        ' created.
        MaxImCamera = CreateObject("MaxIm.CCDCamera")
        MaxImCamera.LinkEnabled = True
    End Sub

    Public Sub DisposeMaximDLVariables()
        If MaxImCamera Is Nothing Then Exit Sub
        MaxImCamera.LinkEnabled = False
        MaxImCamera = Nothing
    End Sub

    Public Function GetCCDCameraStatus() As String
        If MaxImCamera Is Nothing Then Return "Not linked"
        If Not MaxImCamera.LinkEnabled Then Return "Link lost"
        ' Codes other than the four listed are shown as their number.
        Select Case MaxImCamera.CameraStatus
            Case 2 : Return "Idle"
            Case 3 : Return "Exposing"
            Case 4 : Return "Reading"
            Case 5 : Return "Downloading"
            Case Else : Return "Status " & MaxImCamera.CameraStatus
        End Select
    End Function

    ''' <summary>
    ''' Saves the camera's last picture as MaximBMPFileName under TempLocalPath and shows its name.
    ''' </summary>
    Public Sub SetMaximPicture()
        If MaxImCamera Is Nothing Then Exit Sub
        ' Saved under TempLocalPath, where Delete_All_Temp_Files also looks for it.
        MaxImCamera.Document.SaveFile(TempFile(My.Settings.MaximBMPFileName), mxBMP, True)
        If objMonitor IsNot Nothing Then objMonitor.MaxImFileName.Text = My.Settings.MaximBMPFileName
    End Sub

#End Region

#Region "Monitor files and FTP"

    ''' <summary>
    ''' Writes the desktop, webcam and CCD pictures and the status text under TempLocalPath.
    ''' </summary>
    Public Sub Save_All()
        Dim Capture As New Class_ScreenCapture
        SaveJpeg(Capture.MyCapture("Desktop"), My.Settings.TempDesktopScreenFilename, My.Settings.FtpDeskTopWidth, My.Settings.FtpDeskTopHeight, My.Settings.FtpDeskTopQuality)
        SaveJpeg(Capture.MyCapture("WebCam"), My.Settings.TempWebCamFilename, My.Settings.FtpWebCamWidth, My.Settings.FtpWebCamHeight, My.Settings.FtpWebCamQuality)
        SaveJpeg(Capture.MyCapture("CCD"), My.Settings.TempCCDFilename, My.Settings.FtpCCDWidth, My.Settings.FtpCCDHeight, My.Settings.FtpCCDQuality)
        Dim Status As String = "Telescope: " & GetTelescopeStatusTxt() & vbNewLine & "Roof: " & card.RoofStateTxt & vbNewLine & "Observatory: " & GetObservatoryStatus()
        ' Position lines are added only while the telescope object exists and is connected.
        If m_scope IsNot Nothing AndAlso m_scope.ScopeConnected Then
            Status &= vbNewLine & "Alt: " & FmtSexa(m_scope.Alt, True) & vbNewLine & "Az: " & FmtSexa(m_scope.Az, True)
            Status &= vbNewLine & "RA: " & FmtSexaHour(m_scope.Ra, True) & vbNewLine & "Dec: " & FmtSexa(m_scope.Dec, True)
        End If
        ' The status text ends with the current time.
        IO.File.WriteAllText(TempFile(My.Settings.TempStatusFileName), Status & vbNewLine & Now & vbNewLine)
    End Sub

    ''' <summary>
    ''' Width or height 0 keeps the picture's own; the caption and, when set, a time stamp are
    ''' written at FtpImageCaptionX, FtpImageCaptionY.
    ''' </summary>
    Private Sub SaveJpeg(ByVal Picture As Image, ByVal FileName As String, ByVal Width As Integer, ByVal Height As Integer, ByVal Quality As Integer)
        ' A capture that returned Nothing leaves any earlier file of that name in place.
        If Picture Is Nothing Then Exit Sub
        ' A 0 is replaced on its own: width 640 and height 0 on an 800 x 600 picture give 640 x
        ' 600, without keeping the aspect ratio.
        If Width = 0 Then Width = Picture.Width
        If Height = 0 Then Height = Picture.Height
        Using Canvas As New Bitmap(Width, Height)
            Using g As Graphics = Graphics.FromImage(Canvas)
                g.DrawImage(Picture, 0, 0, Width, Height)
                Dim Caption As String = My.Settings.FtpImageCaption
                If My.Settings.FtpImageTimeStamp Then Caption &= " " & Now.ToString("yyyy-MM-dd HH:mm:ss")
                Using CaptionFont As New Font(FontFamily.GenericSansSerif, 10)
                    g.DrawString(Caption, CaptionFont, Brushes.Yellow, My.Settings.FtpImageCaptionX, My.Settings.FtpImageCaptionY)
                End Using
            End Using
            ' Looks up the installed JPEG encoder; First throws if none is found.
            Dim Jpeg As ImageCodecInfo = ImageCodecInfo.GetImageEncoders().First(Function(c) c.FormatID = ImageFormat.Jpeg.Guid)
            Dim Parameters As New EncoderParameters(1)
            ' The quality is passed as a Long, the type the JPEG quality parameter takes.
            Parameters.Param(0) = New EncoderParameter(System.Drawing.Imaging.Encoder.Quality, CLng(Quality))
            Canvas.Save(TempFile(FileName), Jpeg, Parameters)
        End Using
    End Sub

    ''' <summary>
    ''' Saves the files, then uploads those that s_Ftp_* select to FtpAdress under the Ftp* names.
    ''' </summary>
    Public Sub Save_And_Ftp()
        ' One exception, from saving or from any upload, skips the remaining uploads. The label
        ' and the log then show only the error, and the count of files already sent is lost.
        Dim Result As String
        Try
            Save_All()
            Dim Count As Integer = 0
            ' FtpUpload returns 1 or 0. With desktop and status selected and the desktop file
            ' missing, Count is 0 + 1 = 1.
            If My.Settings.s_Ftp_Desktop Then Count += FtpUpload(My.Settings.TempDesktopScreenFilename, My.Settings.FtpDeskTopScreenFileName)
            If My.Settings.s_Ftp_WebCam Then Count += FtpUpload(My.Settings.TempWebCamFilename, My.Settings.FtpWebCamFileName)
            If My.Settings.s_Ftp_CCD Then Count += FtpUpload(My.Settings.TempCCDFilename, My.Settings.FtpMaximDLPhotoFilename)
            If My.Settings.s_Ftp_Status Then Count += FtpUpload(My.Settings.TempStatusFileName, My.Settings.FtpTeleskopePositionFilename)
            Result = "Ftp: " & Count & " file(s) sent - " & Now
        Catch ex As Exception
            Result = "Ftp error: " & ex.Message
        End Try
        If objMonitor IsNot Nothing Then objMonitor.CurrentUploadStatus.Text = Result
        ApdateLabelLog(Result)
    End Sub

    Private Function FtpUpload(ByVal TempName As String, ByVal FtpName As String) As Integer
        If Not IO.File.Exists(TempFile(TempName)) Then Return 0
        ' The URL is plain concatenation, so FtpAdress must already end where FtpName can be
        ' appended directly.
        Dim Request As Net.FtpWebRequest = CType(Net.WebRequest.Create(My.Settings.FtpAdress & FtpName), Net.FtpWebRequest)
        Request.Method = Net.WebRequestMethods.Ftp.UploadFile
        Request.Credentials = New Net.NetworkCredential(My.Settings.FtpUsername, My.Settings.FtpPassword)
        Dim Data() As Byte = IO.File.ReadAllBytes(TempFile(TempName))
        Using Upload As IO.Stream = Request.GetRequestStream()
            Upload.Write(Data, 0, Data.Length)
        End Using
        ' Getting the response completes the upload; closing it releases the connection.
        Request.GetResponse().Close()
        Return 1
    End Function

#End Region

End Module
