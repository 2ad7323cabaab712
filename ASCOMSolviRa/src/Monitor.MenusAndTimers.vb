Imports ASCOM.SolviRa.ShowImage

Partial Public Class Monitor
    Inherits System.Windows.Forms.Form

    Private Sub LightIco_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LightIco.Click
        ' A checked or indeterminate box becomes unchecked, and only an unchecked box becomes
        ' checked.
        If Relay7.CheckState = CheckState.Unchecked Then
            Relay7.CheckState = CheckState.Checked
        Else
            Relay7.CheckState = CheckState.Unchecked
        End If
    End Sub
    Private Sub FanIco_Click(ByVal sender As Object, ByVal e As EventArgs) Handles FanIco.Click
        ' Same toggle as the light icon, with Relay8 in place of Relay7.
        If Relay8.CheckState = CheckState.Unchecked Then
            Relay8.CheckState = CheckState.Checked
        Else
            Relay8.CheckState = CheckState.Unchecked
        End If
    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' The box is shown modeless, so each click opens another instance.
        Dim about As MiveViaAboutBox = New MiveViaAboutBox
        about.Show()
    End Sub
    Private Sub MiveViaToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MiveViaToolStripMenuItem.Click
        Shell("C:\Program Files\Internet Explorer\iexplore.exe http://www.mivevia.example", vbMaximizedFocus)
    End Sub
    Private Sub HelpToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click
        System.Windows.Forms.Help.ShowHelp(Me, "C:\Program Files\Common Files\ASCOM\Dome\SolviRa\Help\miveviaRollOffRoofUsb.chm")
    End Sub
    Private Sub ConfigToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Config_ToolStripMenuItem.Click
        ' Each click opens a new modeless Config window, and any already open stays open.
        Dim configForm As Config = New Config
        configForm.Show()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Exit_ToolStripMenuItem.Click
        ' Closing raises FormClosed, which runs Monitor_Closed.
        Me.Close()
    End Sub
    Private Sub ToolStripMenuOnOffAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnOffAll_ToolStripMenu.Click
        OnOffAllRelays()
    End Sub
    Private Sub RoofStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoofStop_ToolStripMenuItem.Click
        ' Only the stop commands reset ScriptAction to 0, and they do it before the action is
        ' sent. Open and close leave it unchanged.
        MyRoof.ScriptAction = 0
        MyRoof.Action = MiveViaCard.TAction.RoofStop
    End Sub
    Private Sub RoofOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoofOpen_ToolStripMenuItem.Click
        MyRoof.Action = MiveViaCard.TAction.RoofOpen
    End Sub
    Private Sub RoofCloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RoofClose_ToolStripMenuItem.Click
        MyRoof.Action = MiveViaCard.TAction.RoofClose
    End Sub
    Private Sub ShutterOpenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutterOpen_ToolStripMenuItem.Click
        MyRoof.Action = MiveViaCard.TAction.ShutterOpen
    End Sub
    Private Sub ShutterCloseToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutterClose_ToolStripMenuItem.Click
        MyRoof.Action = MiveViaCard.TAction.ShutterClose
    End Sub
    Private Sub ShutterStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShutterStop_ToolStripMenuItem.Click
        ' ScriptAction is cleared here too, before the stop is sent, as for the roof stop.
        MyRoof.ScriptAction = 0
        MyRoof.Action = MiveViaCard.TAction.ShutterStop
    End Sub
    Private Sub ObservatoryStartStopToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObservatoryStartStopToolStripMenuItem.Click
        MyRoof.Observatory_Start_Stop()
    End Sub

    'Ftp start and stop
    Private Sub MenuItem_Ftp_StartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FtpStartToolStripMenuItem.Click
        ' The setting is flipped first because FtpOnOff reads it to set the menu text, status
        ' label and timer.
        My.Settings.FtpOnOff = Not My.Settings.FtpOnOff
        FtpOnOff()
    End Sub
    Private Sub MenuItem_MonitorStartStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_MonitorStartStop.Click
        ' The setting must be flipped before MonitorOnOff reads it, or the menu, status label and
        ' timer would show the old state.
        My.Settings.MonitorOnOff = Not My.Settings.MonitorOnOff
        MonitorOnOff()
    End Sub
    Private Sub MenuItem_Ftp_Now_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MenuItem_Ftp_Now.Click
        ' This upload runs whatever FtpOnOff says, so it also works while the FTP timer is
        ' stopped.
        Save_And_Ftp()
    End Sub

    Private Sub MonitorOnOff()
        If My.Settings.MonitorOnOff = True Then
            ' The menu text names the next action, so it reads "Stop" while the monitor is on.
            MenuItem_MonitorStartStop.Text = "Monitor Stop"
            MonitorTimer.Enabled = True
            ToolStripMonitorStatus.Text = "Monitor: On"
            ' CStr(Now) formats the time in the current culture, so the log text varies by locale.
            ApdateLabelLog("Monitor On - " & CStr(Now))
        Else
            MenuItem_MonitorStartStop.Text = "Monitor Start"
            MonitorTimer.Enabled = False
            ToolStripMonitorStatus.Text = "Monitor: Off"
            ApdateLabelLog("Monitor Off - " & CStr(Now))
        End If
    End Sub
    Private Sub FtpOnOff()
        If My.Settings.FtpOnOff = True Then
            ' As with the monitor, the menu text names the action a click will take.
            FtpStartToolStripMenuItem.Text = "Ftp Stop"
            ToolStripFtpStatus.Text = "Ftp: On"
            FtpTimer.Enabled = True
            ApdateLabelLog("Ftp On - " & CStr(Now))
        Else
            FtpStartToolStripMenuItem.Text = "Ftp Start"
            ToolStripFtpStatus.Text = "Ftp: Off"
            FtpTimer.Enabled = False
            ApdateLabelLog("Ftp Off - " & CStr(Now))
        End If
    End Sub

    Private Sub view_select_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles view_select.SelectedIndexChanged
        Dim MyScreenCapture As Class_ScreenCapture = New Class_ScreenCapture
        ' A new capture object is made for each call. The combo text chooses what is captured and
        ' is also passed as the caption.
        ShowImg(Me.CapturePicture, "", MyScreenCapture.MyCapture(Me.view_select.Text), Me.view_select.Text, 0, 100)
    End Sub

    Private Sub MonitorTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorTimer.Tick
        ' The flag is checked again because a tick may already be queued when the setting is
        ' switched off.
        If My.Settings.MonitorOnOff = True Then UpdateMonitor()
    End Sub
    Private Sub FtpTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FtpTimer.Tick
        ' A queued tick is skipped if FTP was switched off after it was raised.
        If My.Settings.FtpOnOff = True Then Save_And_Ftp()
    End Sub

    ''' <summary>
    ''' Called on each monitor tick: status labels first, then the Maxim picture and the capture of
    ''' the chosen view, and finally Save_All.
    ''' </summary>
    Private Sub UpdateMonitor()
        Label_Status_Telescop.Text = MyRoof.GetTelescopeStatusTxt()
        Label_Status_Observatory.Text = MyRoof.GetObservatoryStatus()
        Label_Status_Camera.Text = GetCCDCameraStatus()
        Label_ObjectName.Text = MyRoof.getTheSkyObjectName()
        Label_ObjRa.Text = MyRoof.getTheSkyObjectRa()
        Label_ObjDec.Text = MyRoof.getTheSkyObjectDec()
        SetMaximPicture()
        Dim MyScreenCapture As Class_ScreenCapture = New Class_ScreenCapture
        ShowImg(Me.CapturePicture, "", MyScreenCapture.MyCapture(Me.view_select.Text), Me.view_select.Text, 0, 100)
        Save_All()
    End Sub


    Private Sub Monitor_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Monitor_Closed()
    End Sub
End Class
