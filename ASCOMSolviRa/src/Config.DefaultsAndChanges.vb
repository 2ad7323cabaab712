' Resets the configuration form's controls to built-in defaults and reacts to edits of individual
' settings. Most change handlers only raise zn_DefUpdated to mark the settings as modified, while
' the park sensor type, scope type and video source handlers also write the new choice straight
' into My.Settings. RestoreDefaultsSettings first restores the I/O card's role and name defaults
' through MyRoof.card, then fills the telescope, shutter, FTP, image, temporary-file and monitor
' fields, and finally raises the flag. Other handlers reach hardware through MyRoof: the debounce
' handler pushes its value to the card, and the current-position button copies the connected
' telescope's Az/Alt into the park fields and saves at once.
Partial Public Class Config
    Inherits System.Windows.Forms.Form


#Region "Reset to default Value"
    '
    ' *******************************************************
    ' *** 
    ' *** Default settings value
    ' *** 
    ' *******************************************************
    Private Sub RestoreDefaultsSettings()

        '' InOut card
        '
        ' restore card NOT In/Out Role to default value
        '
        MyRoof.card.RestoreInpOutRolesAndNamesDefaultValue()

        ''' telescope
        Def_ScopePositionScanInterval.Text = 10 : Def_USBCardAdress.Text = 0 : Def_CounterDebounceTime.Text = 1
        Def_Precision.Text = "1 seconds"

        '=Hardware AtPark Sensor|Looks at this location and determines if the telescope is parked
        '=Home Position Sensor |Looks for a sensor at a home position. the ATPARK position is manually entered
        Def_ParkSensorType.Text = "Hardware AtPark Sensor"
        '
        Def_TelescopeAtPark_Az.Text = 180 : Def_TelescopeAtPark_Alt.Text = 0
        ' The shutter time field is enabled only while Def_UseShutter is checked; if the box was
        ' checked, unchecking it below raises Def_UseShutter_CheckedChanged, which disables that
        ' field, and if it was already unchecked no event fires.
        Def_MaxShutterOpeningTime.Text = 60 : Def_MaxRoofOpeningTime.Text = 180
        '
        ' Shutter
        Def_UseShutter.CheckState = CheckState.Unchecked
        '' scope 
        Def_Scope_Type.Text = "ASCOM"
        ' Assigning Checked raises the matching CheckedChanged handler only when the value
        ' actually changes, so the explicit flag at the end of this method still covers controls
        ' that already held their default.
        Def_Sync_Slave.Checked = True
        Def_Use_MaxImDl.Checked = False

        '''' ftp
        ftpAdress.Text = "ftp://ftp.observatory.example/Live/"
        ftpUsername.Text = "ftpuser"
        ftpPassword.Text = "*****"
        FtpInterval.Text = 300
        ftpDesktopFileName.Text = "_CurrentDescTop.jpg"
        ftpWebCamFileName.Text = "_CurrentWebCam.jpg"
        ftpCCDFileName.Text = "_CurrentMaximDLPhoto.jpg"
        FtpStatusTxtFileName.Text = "_Teleskop_Status.Txt"

        ' Desktop, webcam and CCD images each get their own width, height and quality triple, with
        ' only the desktop quality differing (100 against 70).
        WidthDeskTop.Text = 0
        HighDeskTop.Text = 0
        QualDeskTop.Text = 100
        WidthWebCam.Text = 0
        HighWebCam.Text = 0
        QualWebCam.Text = 70
        WidthCCD.Text = 0
        HighCCD.Text = 0
        QualCCD.Text = 70

        '' temp
        TempPath.Text = "c:\zip\"
        ' Each uploaded item has a temporary counterpart here (desktop, webcam, CCD, status), plus
        ' a bitmap name used for the MaxIm capture.
        tempCcdBmpFileName.Text = "_MaxIm.bmp"
        tempDeckTopFilename.Text = "_temp_DescTop.jpg"
        tempWebCamFileName.Text = "_temp_WebCam.jpg"
        tempCCDFilename.Text = "_temp_CCD.jpg"
        tempStatusFileName.Text = "_temp_Telescope_Status.txt"

        ''
        MonitorInterval.Text = 10
        '
        FtpImageCaption.Text = "www.domemaker.example"
        ' Caption text is paired with its X and Y offsets, both 10 by default.
        FtpImageCaptionX.Text = 10
        FtpImageCaptionY.Text = 10

        ftpImageTimeStamp.Checked = True
        '
        s_Ftp_CCD.Checked = True
        ' All four upload sources are selected by default, but uploads stay off because FtpOnOff
        ' is cleared below.
        s_Ftp_Desktop.Checked = True
        s_Ftp_Status.Checked = True
        s_Ftp_WebCam.Checked = True

        MonitorOnOf.Checked = True     '' Objekt Monitor   (False=OFF)
        FtpOnOff.Checked = False
        '
        '' Wait after telescope wake up (warm up Time)
        Def_telescopeWakeUpPause.Text = 5
        Def_CCDWakeUpPause.Text = 5
        ''
        '' In/Out Card choice
        Def_IoCardName.Text = "MiveViaUSB"

        '
        zn_DefUpdated = True

    End Sub
#End Region

    Private Sub Def_Precision_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Fires on every keystroke and also when RestoreDefaultsSettings assigns 1, which pushes that
    ''' value to the card; unlike most handlers it leaves zn_DefUpdated alone.
    ''' </summary>
    Private Sub Def_CounterDebounceTime_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_CounterDebounceTime.TextChanged
        '
        ' Parameters that need to be set before
        '
        If (MyRoof.card.CardType = CardIo.TCardTypes.stNoCard) Then Exit Sub
        ' Partial entries such as an empty box are rejected here, so only complete numbers reach
        ' the card.
        If Not IsNumeric(Def_CounterDebounceTime.Text) Then Exit Sub
        '
        MyRoof.card.CardSetCounterDebounceTime(1, Def_CounterDebounceTime.Text)
        ' Counters 1 and 2 always share the same debounce time.
        MyRoof.card.CardSetCounterDebounceTime(2, Def_CounterDebounceTime.Text)
    End Sub

    Private Sub ButtonSelectScope_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSelectScope.Click
        MyRoof.TelescopeSelect()
    End Sub


    Private Sub Def_ParkSensorType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_ParkSensorType.SelectedIndexChanged
        zn_DefUpdated = True
        ' Persisted immediately, so the choice survives even if the form's later save is skipped.
        My.Settings.Def_ParkSensorType = Def_ParkSensorType.Text
    End Sub


    ''' <summary>
    ''' Captures the telescope's present Az/Alt as the park position, which is how the manually
    ''' entered park position can be set without typing.
    ''' </summary>
    Private Sub ButtonGetCurrentPosition_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonGetCurrentPosition.Click
        ' --------------------------------------------------------------------------------------
        '
        '  Parameter changed during normal use
        '
        If (MyRoof.m_scope IsNot Nothing) Then
            ' A missing m_scope is reported as power being off, while an existing but disconnected
            ' scope gets a separate message.
            If (MyRoof.m_scope.ScopeConnected) Then
                Def_TelescopeAtPark_Az.Text = MyRoof.m_scope.Az
                Def_TelescopeAtPark_Alt.Text = MyRoof.m_scope.Alt
                ' Saves straight away, so the new park position is stored without waiting for the
                ' form to close.
                SaveSettings()

            Else
                MsgBox("Telescope is not connected", MsgBoxStyle.Critical, "Telescope")
            End If
        Else
            MsgBox("Telescope is not on" & vbCrLf & "Turn on telescope power relay", MsgBoxStyle.Critical, "Telescope")
        End If
    End Sub

    Private Sub Def_UseShutter_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_UseShutter.CheckedChanged

        zn_DefUpdated = True
        ' Tri-state Indeterminate counts as checked here, since only Unchecked disables the
        ' shutter time.
        If Def_UseShutter.CheckState = CheckState.Unchecked Then
            Def_MaxShutterOpeningTime.Enabled = False
        Else
            Def_MaxShutterOpeningTime.Enabled = True
        End If
    End Sub


    ' *************************************************************************
    ' **
    ' **  Webcam
    ' **
    Private Sub lstVideoSources_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstVideoSources.SelectedIndexChanged
        ' The preview is stopped before the source index changes, so it is never left running on
        ' the old device.
        WebCam.StopPreviewWindow()
        WebCam.VideoSource = lstVideoSources.SelectedIndex
        ' Both the new preview and the saved My.Settings.Def_Video depend on objMonitor existing;
        ' without it the source changes for this session only.
        If (MyRoof.objMonitor IsNot Nothing) Then
            WebCam.PreviewVideo(MyRoof.objMonitor.WebCamPreview)
            My.Settings.Def_Video = WebCam.VideoSource
        End If
        zn_DefUpdated = True
    End Sub


    Private Sub MonitorOnOf_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MonitorOnOf.CheckedChanged
        zn_DefUpdated = True
    End Sub

    Private Sub FtpOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FtpOnOff.CheckedChanged
        zn_DefUpdated = True
    End Sub

    Private Sub ObservatoryOnOff_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub CheckBox2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub CheckBox3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub CheckBox4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub ftpImageTimeStamp_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ftpImageTimeStamp.CheckedChanged
        zn_DefUpdated = True
    End Sub

    Private Sub Def_Sync_Slave_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_Sync_Slave.CheckedChanged
        zn_DefUpdated = True
    End Sub

    Private Sub Def_Scope_Type_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_Scope_Type.SelectedIndexChanged
        zn_DefUpdated = True
        ' Like the park sensor type, the scope type is written to My.Settings as soon as it
        ' changes.
        My.Settings.Def_Scope_Type = Def_Scope_Type.Text
    End Sub

    Private Sub Def_Use_MaxImDl_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_Use_MaxImDl.CheckedChanged
        zn_DefUpdated = True
    End Sub

    ''' <summary>
    ''' Unlike the scope type, the card choice is only flagged here and is not written to
    ''' My.Settings by this handler.
    ''' </summary>
    Private Sub Def_IoCardName_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Def_IoCardName.SelectedIndexChanged
        zn_DefUpdated = True
    End Sub


End Class
