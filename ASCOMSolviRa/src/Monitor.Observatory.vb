' Runs the observatory monitor window. On load it closes several external processes, runs a
' one-time DLL registration and opens the I/O card chosen in settings. It then restores the window
' size and top-most state and starts the monitor, FTP and main timers. Each main timer tick
' refreshes the display from the card, passes the pending command to CommandProcesor, and polls
' the telescope on its own slower interval. The roof, shutter and telescope buttons only set the
' shared Action value, which the tick hands on. The relay check boxes write their state straight
' to the card outputs.
#Region "Imports"
Imports System.Environment
Imports System.Security.AccessControl
Imports System.Threading
Imports System.Math
Imports ASCOM
Imports ASCOM.Helper
#End Region

Partial Public Class Monitor
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the registration batch file and MyRegUnregASCOM(True) once per installation.
    ''' Def_RegisterDLL is set and saved afterwards, so later starts skip both steps. The routine
    ''' also returns at once when the program runs from the fixed folder tested on the next line.
    ''' </summary>
    Private Sub InstallDllAndRegister()
        If My.Application.Info.DirectoryPath = "C:\Program Files\Common Files\ASCOM\Dome\MiveViaRollOffRoof\Dll" Then Exit Sub
        If My.Settings.Def_RegisterDLL = False Then
            Dim CmdToShell As String = """" & "C:\Program Files\Common Files\ASCOM\Dome\SolviRa\Dll\MiveViaDLL_Register.bat" & """"
            ' Shell waits up to 5000 ms for the batch file, minimized and without focus, before
            ' the ASCOM registration continues. The quotes added on the previous line keep the
            ' path with spaces as one command.
            Shell(CmdToShell, AppWinStyle.MinimizedNoFocus, True, 5000)
            MyRegUnregASCOM(True)
            ' The flag is saved only after both steps, so if either throws, it stays False and
            ' registration runs again at the next start.
            My.Settings.Def_RegisterDLL = True
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the card object from settings each time it is called, on load and after the config
    ''' dialog. Any open card is closed first so its driver is released. The CardOpen result chooses
    ''' the outcome: no card selected exits with RoofIsConnected unchanged, 0 shows a message and
    ''' marks the roof disconnected, and a positive value runs RoofInit and marks it connected. A
    ''' negative result leaves RoofIsConnected as it was.
    ''' </summary>
    Public Sub IoCardConnect()
        Dim CardOpenResult As Integer

        ' Reads card before replacing it, so card must already hold an object when this runs.
        If card.CardType <> CardIo.TCardTypes.stNoCard Then card.CardClose()
        card = Nothing ' Autoriser le garbage collector à traiter ce dll/drivers
        card = New CardIo
        card.Card_Select(card.GetCardTypeFromSettings)
        CardOpenResult = card.CardOpen

        If card.CardType = CardIo.TCardTypes.stNoCard Then
            Exit Sub ' aucune carte n'a été sélectionné donc on sort
        ElseIf CardOpenResult = 0 Then
            ' The message box is modal, so on load the rest of the startup waits until it is
            ' dismissed.
            MsgBox(card.CardName & " is not Connected", MsgBoxStyle.OkOnly)
            RoofIsConnected = False
        ElseIf CardOpenResult > 0 Then
            RoofInit()
            RoofIsConnected = True
        End If

    End Sub

    ''' <summary>
    ''' The card is connected before SetLabelsName and before the timers start, because both read
    ''' relay and sensor states from the card.
    ''' </summary>
    Private Sub MiveVia_Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only the first Monitor instance is kept in objMonitor; later loads leave it unchanged.
        If (objMonitor Is Nothing) Then objMonitor = Me
        ' Four external processes are closed by name before any device is opened below.
        KillProcess("Hub")
        KillProcess("TheSky6")
        KillProcess("MaxIm_DL")
        KillProcess("ScopeSim")

        InstallDllAndRegister() ' Install Dlls and Register on the PC

        IoCardConnect()
        MinMaxInterface()
        SetTopMost()
        SetLabelsName()

        Delete_All_Temp_Files()

        MaxImFileName.Text = ""

        MonitorOnOff()
        ' Start the timer if needed
        MonitorTimer.Interval = (1000 * My.Settings.MonitorInterval) ' interval en milliseconde
        ' Setting intervals are in seconds, so a MonitorInterval of 5 gives 5000 ms. The timer
        ' runs only when MonitorOnOff is True.
        MonitorTimer.Enabled = My.Settings.MonitorOnOff ' Permet le control de l'IHM

        FtpOnOff()
        ' Start the timer if needed
        FtpTimer.Interval = (1000 * My.Settings.FtpInterval) ' interval en milliseconde
        ' Same seconds-to-milliseconds scaling for the FTP timer, started only when FtpOnOff is
        ' True.
        FtpTimer.Enabled = My.Settings.FtpOnOff ' Permet le control de l'IHM

        ApdateLabelLog("Start-" & Now)
        GroupBox_Log.Text = "Log: " & Now
        Timer1.Enabled = True 'active le timer
        ' timeCounter starts at load time, so the first telescope poll in Timer1_Tick comes only
        ' after one full Def_ScopePositionScanInterval.
        timeCounter = Now 'Recuperation de l'heure courante
    End Sub

    Private Sub ButtonExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Releases the telescope object and the stored monitor reference, clearing each one only when
    ''' it is set. It then closes the card and marks the roof disconnected.
    ''' </summary>
    Private Sub Monitor_Closed()

        If Not (m_scope Is Nothing) Then
            m_scope.Dispose()
            m_scope = Nothing
        End If
        If Not (objMonitor Is Nothing) Then
            objMonitor.Dispose()
            objMonitor = Nothing
        End If
        card.CardClose()
        RoofIsConnected = False
    End Sub

    ''' <summary>
    ''' Copies relay and sensor names from settings and sets the eight relay boxes from the card's
    ''' current outputs, so it is run again after the config dialog. Setting CheckState to a
    ''' different value raises that relay's CheckedChanged handler. That handler writes the state
    ''' back to the card, and for relays 5 and 6 it may also start a wake-up pause.
    ''' </summary>
    Private Sub SetLabelsName()
        Label_Relay1.Text = My.Settings.Def_Relays_Name_1
        Label_Relay2.Text = My.Settings.Def_Relays_Name_2
        Label_Relay3.Text = My.Settings.Def_Relays_Name_3
        Label_Relay4.Text = My.Settings.Def_Relays_Name_4
        Label_Relay5.Text = My.Settings.Def_Relays_Name_5
        Label_Relay6.Text = My.Settings.Def_Relays_Name_6
        Label_Relay7.Text = My.Settings.Def_Relays_Name_7
        Label_Relay8.Text = My.Settings.Def_Relays_Name_8
        Sensor1_Label.Text = My.Settings.Def_Sensor_Name_1
        Sensor2_Label.Text = My.Settings.Def_Sensor_Name_2
        Sensor3_Label.Text = My.Settings.Def_Sensor_Name_3
        Sensor4_Label.Text = My.Settings.Def_Sensor_Name_4
        Sensor5_Label.Text = My.Settings.Def_Sensor_Name_5

        Relay1.CheckState = card.Out(MiveViaCard.TOutRole.ShutterOnOff)
        Relay2.CheckState = card.Out(MiveViaCard.TOutRole.ShutterOpenClose)
        Relay3.CheckState = card.Out(MiveViaCard.TOutRole.RoofOnOff)
        Relay4.CheckState = card.Out(MiveViaCard.TOutRole.RoofOpenClose)
        Relay5.CheckState = card.Out(MiveViaCard.TOutRole.TelescopeOnOff)
        Relay6.CheckState = card.Out(MiveViaCard.TOutRole.CCDOnOff)
        Relay7.CheckState = card.Out(MiveViaCard.TOutRole.LightOnOff)
        Relay8.CheckState = card.Out(MiveViaCard.TOutRole.FanOnOff)

        ' Relays 1 and 2, shutter power and direction, can be clicked by hand only when
        ' Def_UseShutter is False. With a shutter in use they are disabled.
        If My.Settings.Def_UseShutter = False Then
            Relay1.Enabled = True
            Relay2.Enabled = True
        Else
            Relay1.Enabled = False
            Relay2.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Called on every Timer1 tick. The clock, roof text, action text, shutter text and
    ''' connect-button caption update on every call. Icons, relay and sensor boxes and the roof
    ''' picture are redrawn only when the card's input word or the telescope status text differs
    ''' from the values stored at the last redraw.
    ''' </summary>
    Public Sub DisplayRoofGlobalInfo()
        Dim MyReadDigitalChannel As Long
        Dim MyShutterState As MiveViaCard.TShutterState
        Dim MyRoofState As MiveViaCard.TRoofState
        Dim TelescopeStatus As CheckState
        Dim CCDCameraStatus As CheckState
        Dim LightStatus As CheckState
        Dim FanStatus As CheckState
        Dim TelescopeConnected As Boolean
        Const Connecte As Boolean = True ' Third state value possible

        Timer_Label.Text = Now

        ' CardState_Current is the input word compared with CardState_Old to decide whether a
        ' redraw is needed.
        MyReadDigitalChannel = card.CardState_Current
        MyShutterState = card.ShutterState
        MyRoofState = card.RoofState
        TelescopeStatus = card.Out(MiveViaCard.TOutRole.TelescopeOnOff)
        CCDCameraStatus = card.Out(MiveViaCard.TOutRole.CCDOnOff)
        LightStatus = card.Out(MiveViaCard.TOutRole.LightOnOff)
        FanStatus = card.Out(MiveViaCard.TOutRole.FanOnOff)

        RoofStateBigLabel.Text = card.RoofStateTxt
        CurrentRoofStatus.Text = ActionToTxt()
        ShutterStateLabel.Text = GetShutterState()

        '**** display *Telescope Status  & FOV ***********************************************************
        'Change label
        TelescopeConnected = False
        ' Without a telescope object, TelescopeConnected stays False and the button offers
        ' Connect.
        If m_scope IsNot Nothing Then TelescopeConnected = m_scope.ScopeConnected
        If (TelescopeConnected = False) Then ButtonTelescopeConnect.Text = "Connect"
        If (TelescopeConnected = Connecte) Then ButtonTelescopeConnect.Text = "Disconnect"

        ' Refresh screen only if state changes
        If ((MyReadDigitalChannel = card.CardState_Old) And (TelescopeStatusTxt = TelescopeStatusOldTxt)) Then Exit Sub
        ' Refresh screen
        'Main screen
        DisplayOutDigitalChannelState()
        ' Refreshing the relay boxes here can fire their CheckedChanged handlers whenever a card
        ' output differs from its box.
        DisplayInpDigitalChannelState()
        'Rifresh Ico
        If (TelescopeStatus = CheckState.Checked) Then
            TelescopeIco.BackgroundImage = My.Resources.Resources.Telescope_On
        Else
            TelescopeIco.BackgroundImage = My.Resources.Resources.Telescope_Off
        End If

        If (CCDCameraStatus = CheckState.Checked) Then
            CCDCameraIco.BackgroundImage = My.Resources.Resources.Camera_On
        Else
            CCDCameraIco.BackgroundImage = My.Resources.Resources.Camera_Off
        End If

        If (LightStatus = CheckState.Checked) Then
            LightIco.BackgroundImage = My.Resources.Resources.Light_On
        Else
            LightIco.BackgroundImage = My.Resources.Resources.Light_Off
        End If

        If (FanStatus = CheckState.Checked) Then
            FanIco.BackgroundImage = My.Resources.Resources.Fan_On
        Else
            FanIco.BackgroundImage = My.Resources.Resources.Fan_Off
        End If

        'Ici affiche le status du roof image
        If (ShutterIsOpen()) Then ' si le volet (abris) est ouvert
            ' The picture comes from shutter, roof and park state. For example, shutter open, roof
            ' open and telescope parked gives the open AtPark picture, while shutter closed with
            ' roof closed gives the all-closed picture.
            If (RoofIsOpen()) Then ' si le toit est ouvert
                If GetTelescopeAtPark() = True Then RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_On_Shutter_On_AtPark _
                Else RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_On_Shutter_On ' affiche le toit ouvert la ablri oeuvert
            Else ' toit fermé
                RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_Off_Shutter_On ' affich le toit fermé avec le volet (abris)ouvert
            End If
        Else ' si abris fermé
            If (RoofIsOpen()) Then  ' si le toit est ouvert'affeche toit ouvert sans abris
                If GetTelescopeAtPark() = True Then RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_On_Shutter_Off_AtPark _
                Else RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_On_Shutter_Off ' affich toit ouvert
            Else
                RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_Off_Shutter_Off ' toit et abris fermé'
            End If
        End If

        ' The moving and unknown roof states are tested after the static choice, so they override
        ' it. RoofState is read again from the card here rather than taken from MyRoofState.
        If card.RoofState = MiveViaCard.TRoofState.RoofIsOpening Then
            RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_Opening
        End If

        If card.RoofState = MiveViaCard.TRoofState.RoofIsClosing Then
            RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_Closing
        End If

        If card.RoofState = MiveViaCard.TRoofState.RoofUnknown Then
            RoofImage.BackgroundImage = My.Resources.Resources.RollOffRoof_Unknown
        End If

        ' These values are stored only after a full redraw. A later tick with the same input word
        ' and status text therefore exits early.
        card.CardState_Old = MyReadDigitalChannel
        ' TelescopeAtPark.Text holds the TelescopeStatusTxt written by GetTelescopeStatus, so the
        ' next comparison is like for like.
        TelescopeStatusOldTxt = TelescopeAtPark.Text

    End Sub

    ''' <summary>
    ''' The timer is switched off while the tick's work runs and on again at the end, so a slow card
    ''' read or command cannot overlap the next tick. If any step throws, the timer stays off.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Dim timeInterval As TimeSpan
        Timer1.Enabled = False  'desactive le timer

        ' Shifts the Test control one pixel per tick over 150 positions starting at x = 507. When
        ' LoopCounter is 149 it becomes 150 Mod 150 = 0, and the control jumps back to 507.
        Test.Location = New Point(507 + LoopCounter, Test.Location.Y)
        LoopCounter = (LoopCounter + 1) : LoopCounter = LoopCounter Mod 150

        DisplayRoofGlobalInfo() ' Display roof and roof devices information

        CommandProcesor() ' excute le control à distance et les action qui sont indiqué dans le dessin de flag

        timeInterval = Now.Subtract(timeCounter)

        ' With Def_ScopePositionScanInterval = 10, the telescope is polled on the first tick that
        ' comes more than 10000 ms after the last poll, whatever Timer1's own interval is.
        If (timeInterval.TotalMilliseconds > (1000 * My.Settings.Def_ScopePositionScanInterval)) Then
            timeCounter = Now
            GetTelescopeStatus() ' check the telescope positions every xx second
        End If
        Timer1.Enabled = True 'reactive le timer

    End Sub

    ''' <summary>
    ''' Copies the five input sensors (park, shutter open and closed, roof open and closed) into the
    ''' sensor boxes.
    ''' </summary>
    Private Sub DisplayInpDigitalChannelState()
        Sensor1.CheckState = card.Inp(MiveViaCard.TInpRole.TelescopeAtPark)
        Sensor2.CheckState = card.Inp(MiveViaCard.TInpRole.ShutterOpen)
        Sensor3.CheckState = card.Inp(MiveViaCard.TInpRole.ShutterClose)
        Sensor4.CheckState = card.Inp(MiveViaCard.TInpRole.RoofOpen)
        Sensor5.CheckState = card.Inp(MiveViaCard.TInpRole.RoofClose)
    End Sub

    ''' <summary>
    ''' Same relay refresh as in SetLabelsName. Each box that changes value also fires its
    ''' CheckedChanged handler.
    ''' </summary>
    Private Sub DisplayOutDigitalChannelState()
        Relay1.CheckState = card.Out(MiveViaCard.TOutRole.ShutterOnOff)
        Relay2.CheckState = card.Out(MiveViaCard.TOutRole.ShutterOpenClose)
        Relay3.CheckState = card.Out(MiveViaCard.TOutRole.RoofOnOff)
        Relay4.CheckState = card.Out(MiveViaCard.TOutRole.RoofOpenClose)
        Relay5.CheckState = card.Out(MiveViaCard.TOutRole.TelescopeOnOff)
        Relay6.CheckState = card.Out(MiveViaCard.TOutRole.CCDOnOff)
        Relay7.CheckState = card.Out(MiveViaCard.TOutRole.LightOnOff)
        Relay8.CheckState = card.Out(MiveViaCard.TOutRole.FanOnOff)
    End Sub

    ''' <summary>
    ''' Each relay handler writes its box state to the matching card output, so both a user click
    ''' and a CheckState set in code reach the hardware.
    ''' </summary>
    Private Sub Relay1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay1.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.ShutterOnOff, Relay1.CheckState)
    End Sub

    Private Sub Relay2_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Relay2.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.ShutterOpenClose, Relay2.CheckState)
    End Sub

    Private Sub Relay3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay3.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.RoofOnOff, Relay3.CheckState)
    End Sub

    Private Sub Relay4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Relay4.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.RoofOpenClose, Relay4.CheckState)
    End Sub

    ''' <summary>
    ''' Toggles the telescope connection through Action rather than directly. A missing telescope
    ''' object counts as disconnected, so the request becomes ScopeConnect.
    ''' </summary>
    Private Sub ButtonTelescopeConnect_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ButtonTelescopeConnect.Click
        Const Connecte As Boolean = True ' retention d'un seul état et mieux lisible
        Dim TelescopeConnected As Boolean = False
        If m_scope IsNot Nothing Then TelescopeConnected = m_scope.ScopeConnected
        If (TelescopeConnected = False) Then Action = MiveViaCard.TAction.ScopeConnect
        If (TelescopeConnected = Connecte) Then Action = MiveViaCard.TAction.ScopeDisconnect

    End Sub

    ''' <summary>
    ''' Switching relay 5 on calls Pause for Def_telescopeWakeUpPause seconds before requesting a
    ''' connection through Action. Switching it off disposes the telescope object at once, without a
    ''' disconnect request.
    ''' </summary>
    Private Sub Relay5_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Relay5.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.TelescopeOnOff, Relay5.CheckState)
        If Relay5.Checked = True Then
            ' Attend un peut que le telescope soit prés
            Pause(1000 * My.Settings.Def_telescopeWakeUpPause)
            Action = MiveViaCard.TAction.ScopeConnect ' Connect to telescope 
        Else
            If (Not (m_scope Is Nothing)) Then
                m_scope.Dispose()
                m_scope = Nothing
            End If
        End If
    End Sub

    ''' <summary>
    ''' The camera steps run only when Def_Use_MaxImDl is True. Turning relay 6 on waits
    ''' Def_CCDWakeUpPause seconds and then calls MaximDLInit. Turning it off ends the named process
    ''' and disposes its variables. With the setting False, only the card output changes.
    ''' </summary>
    Private Sub Relay6_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Relay6.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.CCDOnOff, Relay6.CheckState)
        If My.Settings.Def_Use_MaxImDl = True Then
            If Relay6.Checked = True Then
                Pause(1000 * My.Settings.Def_CCDWakeUpPause)
                MaximDLInit()
            Else
                ASCOM.SolviRa.KillProcess("MaxIm_Dl")
                DisposeMaximDLVariables()

            End If
        End If
    End Sub

    Private Sub Relay7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Relay7.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.LightOnOff, Relay7.CheckState)
    End Sub

    Private Sub Relay8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Relay8.CheckedChanged
        card.setStateOutDigitalChannel(MiveViaCard.TOutRole.FanOnOff, Relay8.CheckState)
    End Sub

    ''' <summary>
    ''' Stop resets ScriptAction to 0 as well as requesting RoofStop. The open and close buttons
    ''' leave ScriptAction as it is.
    ''' </summary>
    Private Sub ButtonRoofStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRoofStop.Click
        ScriptAction = 0
        Action = MiveViaCard.TAction.RoofStop ' Action to stop the roof
    End Sub

    Private Sub ButtonRoofOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRoofOpen.Click
        Action = MiveViaCard.TAction.RoofOpen ' Action to Open the roof
    End Sub

    Private Sub ButtonRoofClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonRoofClose.Click
        Action = MiveViaCard.TAction.RoofClose ' Action to close the roof
    End Sub

    Private Sub ButtonShuterOn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShuterOn.Click
        Action = MiveViaCard.TAction.ShutterOpen   'Ajoute(ShutterOpen) ON 
    End Sub

    Private Sub ButtonShuterStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShuterStop.Click
        ' Like the roof stop, the shutter stop resets ScriptAction to 0 before setting Action.
        ScriptAction = 0
        Action = MiveViaCard.TAction.ShutterStop
    End Sub

    Private Sub ButtonShuterOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonShuterOff.Click
        Action = MiveViaCard.TAction.ShutterClose
    End Sub

    ''' <summary>
    ''' After the modal config dialog closes, the labels are reloaded and the card is reopened, so a
    ''' changed card type or relay name takes effect at once.
    ''' </summary>
    Private Sub button_Config_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles button_Config.Click
        Dim objFmConfig As New Config
        objFmConfig.ShowDialog()
        SetLabelsName()
        IoCardConnect()
    End Sub

    ''' <summary>
    ''' The placeholders stay on screen unless a telescope object exists and reports itself
    ''' connected. Alt, Az and Dec are formatted by FmtSexa and Ra by FmtSexaHour.
    ''' TelescopeStatusTxt is refreshed on every call, and DisplayRoofGlobalInfo compares it with
    ''' its stored value.
    ''' </summary>
    Private Sub GetTelescopeStatus()
        Dim TelescopeStatusAz As String
        Dim TelescopeStatusAlt As String
        Dim TelescopeStatusDec As String
        Dim TelescopeStatusRa As String

        TelescopeStatusAlt = "+???.??.??"
        TelescopeStatusAz = "+???.??.??"
        TelescopeStatusDec = "+???.??.??"
        TelescopeStatusRa = "+???.??.??"

        TelescopeStatusTxt = GetTelescopeStatusTxt()

        If (m_scope IsNot Nothing) AndAlso m_scope.ScopeConnected Then
            TelescopeStatusAlt = FmtSexa(m_scope.Alt, True)
            TelescopeStatusAz = FmtSexa(m_scope.Az, True)
            TelescopeStatusRa = FmtSexaHour(m_scope.Ra, True)
            TelescopeStatusDec = FmtSexa(m_scope.Dec, True)
        End If

        ' Affiche
        TelescopeAlt.Text = TelescopeStatusAlt  ' Alt (Altitude)
        TelescopeAz.Text = TelescopeStatusAz  ' Az (Azimuth)
        TelescopeRa.Text = TelescopeStatusRa ' Right acention
        TelescopeDec.Text = TelescopeStatusDec ' Declination
        TelescopeAtPark.Text = TelescopeStatusTxt

    End Sub

    ''' <summary>
    ''' Toggles one shared state for the telescope, camera, light and fan relays. From Checked,
    ''' every box goes Unchecked and the button offers Turn On All; otherwise all go Checked. Each
    ''' assignment fires that relay's handler, so relays 5 and 6 may add their wake-up pauses to the
    ''' 50 ms gaps.
    ''' </summary>
    Public Sub OnOffAllRelays()
        If OnOffAllState = CheckState.Checked Then
            OnOffAllState = CheckState.Unchecked
            ButtonOnOff_All.Text = "Turn On All"
        Else
            OnOffAllState = CheckState.Checked
            ButtonOnOff_All.Text = "Turn Off All"
        End If
        Relay5.CheckState = OnOffAllState
        Pause(50) ' anti falsh
        Relay6.CheckState = OnOffAllState
        Pause(50) ' anti falsh
        Relay7.CheckState = OnOffAllState
        Pause(50) ' anti falsh
        Relay8.CheckState = OnOffAllState
        Pause(50) ' anti falsh
    End Sub

    Private Sub ButtonOnOff_All_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOnOff_All.Click
        OnOffAllRelays()
    End Sub

    ''' <summary>
    ''' Any FormSizeState other than 1 to 3 also reaches the settings line, so the stored value
    ''' always matches the state variable.
    ''' </summary>
    Private Sub MinMaxInterface()
        Dim FullSizeNewSize As New Size ' initialise la varible pour le redimensionnement de l'IHM

        ' The sizes are 681x410 full, 217x410 narrow and 217x192 short. Any other value leaves
        ' FullSizeNewSize empty, and that empty size is applied.
        Select Case FormSizeState
            Case 1 ' formulaire complet

                FullSizeNewSize.Height = 410
                FullSizeNewSize.Width = 681
                ButtonMinMaxInterface.BackgroundImage = My.Resources.Resources.ArrowLeft
                Me.Size = FullSizeNewSize
            Case 2 ' reduit le formulaire en largeur

                FullSizeNewSize.Height = 410
                FullSizeNewSize.Width = 217
                ButtonMinMaxInterface.BackgroundImage = My.Resources.Resources.ArrowLeft
            Case 3 ' reduit le formulaire en hauteur
                FullSizeNewSize.Height = 192
                FullSizeNewSize.Width = 217
                ButtonMinMaxInterface.BackgroundImage = My.Resources.Resources.ArrowRight

        End Select
        Me.Size = FullSizeNewSize
        My.Settings.Def_FormSizeState = FormSizeState ' sauvgarde l'état dans le setting
    End Sub

    ''' <summary>
    ''' Cycles through 1, 2, 3 and back to 1. From state 3 the increment gives 4, which wraps to 1
    ''' and restores the full 681x410 window.
    ''' </summary>
    Private Sub ButtonMinMaxInterface_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonMinMaxInterface.Click
        FormSizeState = FormSizeState + 1 ' incremente le menemonic de Select Case
        If FormSizeState > 3 Then FormSizeState = 1 ' repositionne Select
        MinMaxInterface()
    End Sub

    ''' <summary>
    ''' Applies FormTopMostState to the window and the arrow image and copies it to the setting. It
    ''' runs on load and after each toggle.
    ''' </summary>
    Private Sub SetTopMost()

        Me.TopMost = FormTopMostState ' affecte le TopMost
        If FormTopMostState = True Then ButtonTopMost.BackgroundImage = My.Resources.ArrowDown _
        Else ButtonTopMost.BackgroundImage = My.Resources.ArrowUp

        My.Settings.Def_FormTopMostState = FormTopMostState ' sauvegarde l'état dans le settings
    End Sub

    Private Sub ButtonTopMost_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTopMost.Click
        FormTopMostState = Not FormTopMostState ' Toggles Value 1 to 0
        SetTopMost()
    End Sub

    Private Sub AscomButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AscomButton.Click
        ' Opens the ASCOM site in a maximized window through a fixed browser path; nothing else in
        ' the form depends on it.
        Shell("C:\Program Files\Internet Explorer\iexplore.exe http://ascom-standards.org/", vbMaximizedFocus)
    End Sub

    Private Sub Logo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Logo.Click
        Shell("C:\Program Files\Internet Explorer\iexplore.exe http://www.MiveVia.example/", vbMaximizedFocus)
    End Sub

    Private Sub ButtonTelescopeHome_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTelescopeHome.Click
        Action = MiveViaCard.TAction.ScopeHome ' Move scope axies to home
    End Sub

    Private Sub ButtonTelescopePark_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonTelescopePark.Click
        Action = MiveViaCard.TAction.ScopePark ' Move scope aix to Park
    End Sub

    Private Sub Observatory_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Observatory.Click
        Observatory_Start_Stop()
    End Sub

    ''' <summary>
    ''' The preview is always stopped first, so switching on restarts it with the current Def_Video
    ''' source. Switching off shows the off image instead.
    ''' </summary>
    Private Sub WebCamOnOff_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles WebCamOnOff.CheckedChanged

        If WebCamOnOff.Checked = True Then
            WebCam.StopPreviewWindow()
            WebCam.VideoSource = My.Settings.Def_Video
            WebCam.PreviewVideo(WebCamPreview)
        Else
            WebCam.StopPreviewWindow()
            WebCamPreview.BackgroundImage = My.Resources.WebCamOff
        End If

    End Sub

    ''' <summary>
    ''' Clicking the icon flips relay 5, which runs Relay5_CheckedChanged and so switches the
    ''' telescope output and its connection request.
    ''' </summary>
    Private Sub TelescopeIco_Click(ByVal sender As Object, ByVal e As EventArgs) Handles TelescopeIco.Click
        If Relay5.CheckState = CheckState.Unchecked Then
            Relay5.CheckState = CheckState.Checked
        Else
            Relay5.CheckState = CheckState.Unchecked
        End If
    End Sub

    ''' <summary>
    ''' Flips relay 6 the same way, so the camera output and, when enabled, its start or shutdown
    ''' steps follow.
    ''' </summary>
    Private Sub CCDCameraIco_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CCDCameraIco.Click
        If Relay6.CheckState = CheckState.Unchecked Then
            Relay6.CheckState = CheckState.Checked
        Else
            Relay6.CheckState = CheckState.Unchecked
        End If
    End Sub

End Class
