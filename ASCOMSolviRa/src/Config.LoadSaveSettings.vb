Imports System.Windows.Forms
Imports System.Threading
Imports Microsoft.Win32

Partial Public Class Config
    Inherits System.Windows.Forms.Form


#Region "Sauvagarde et charge"
    ''' <summary>
    ''' Fills every control from My.Settings without writing anything back. Text boxes receive the
    ''' stored values as they are, with no checks on range or format.
    ''' </summary>
    Private Sub LoadSettings()


        Def_Relays_Name_1.Text = My.Settings.Def_Relays_Name_1
        Def_Relays_Name_2.Text = My.Settings.Def_Relays_Name_2
        Def_Relays_Name_3.Text = My.Settings.Def_Relays_Name_3
        Def_Relays_Name_4.Text = My.Settings.Def_Relays_Name_4
        Def_Relays_Name_5.Text = My.Settings.Def_Relays_Name_5
        Def_Relays_Name_6.Text = My.Settings.Def_Relays_Name_6
        Def_Relays_Name_7.Text = My.Settings.Def_Relays_Name_7
        Def_Relays_Name_8.Text = My.Settings.Def_Relays_Name_8

        ' Each relay role box holds the setting of its own name. Keep this list and the one in
        ' SaveSettings pairing the same names.
        Def_Relays_Role_Number_1_Shutter_On_Off.Text = My.Settings.Def_Relays_Role_Number_1_Shutter_On_Off
        Def_Relays_Role_Number_2_Shutter_Open_Close.Text = My.Settings.Def_Relays_Role_Number_2_Shutter_Open_Close
        Def_Relays_Role_Number_3_Roof_On_Off.Text = My.Settings.Def_Relays_Role_Number_3_Roof_On_Off
        Def_Relays_Role_Number_4_Roof_Open_Close.Text = My.Settings.Def_Relays_Role_Number_4_Roof_Open_Close
        Def_Relays_Role_Number_5_Scope_On_Off.Text = My.Settings.Def_Relays_Role_Number_5_Scope_On_Off
        Def_Relays_Role_Number_6_CCD_On_Off.Text = My.Settings.Def_Relays_Role_Number_6_CCD_On_Off
        Def_Relays_Role_Number_7_Light_On_Off.Text = My.Settings.Def_Relays_Role_Number_7_Light_On_Off
        Def_Relays_Role_Number_8_Fan_On_Off.Text = My.Settings.Def_Relays_Role_Number_8_Fan_On_Off

        ' Shown as text. SaveSettings writes the box's text back unchanged, so whatever is typed
        ' here is what gets stored.
        Def_ScopePositionScanInterval.Text = My.Settings.Def_ScopePositionScanInterval

        Def_Sensor_Name_1.Text = My.Settings.Def_Sensor_Name_1
        Def_Sensor_Name_2.Text = My.Settings.Def_Sensor_Name_2
        Def_Sensor_Name_3.Text = My.Settings.Def_Sensor_Name_3
        Def_Sensor_Name_4.Text = My.Settings.Def_Sensor_Name_4
        Def_Sensor_Name_5.Text = My.Settings.Def_Sensor_Name_5

        Def_USBCardAdress.Text = My.Settings.Def_USBCardAdress
        Def_CounterDebounceTime.Text = My.Settings.Def_CounterDebounceTime
        Def_Precision.Text = My.Settings.Def_Precision
        ' The sensor role boxes pair with their settings by name in the same way. SaveSettings must
        ' use the same pairs.
        Def_Sensor_Role_Number_1_Scope_At_Park.Text = My.Settings.Def_Sensor_Role_Number_1_Scope_At_Park
        Def_Sensor_Role_Number_2_Shutter_Open.Text = My.Settings.Def_Sensor_Role_Number_2_Shutter_Open
        Def_Sensor_Role_Number_3_Shutter_Close.Text = My.Settings.Def_Sensor_Role_Number_3_Shutter_Close
        Def_Sensor_Role_Number_4_Roof_Open.Text = My.Settings.Def_Sensor_Role_Number_4_Roof_Open
        Def_Sensor_Role_Number_5_Roof_Close.Text = My.Settings.Def_Sensor_Role_Number_5_Roof_Close

        Def_ParkSensorType.Text = My.Settings.Def_ParkSensorType
        Def_TelescopeAtPark_Alt.Text = My.Settings.Def_TelescopeAtPark_Alt
        Def_TelescopeAtPark_Az.Text = My.Settings.Def_TelescopeAtPark_Az
        Def_MaxRoofOpeningTime.Text = My.Settings.Def_MaxRoofOpeningTime
        Def_MaxShutterOpeningTime.Text = My.Settings.Def_MaxShutterOpeningTime

        ' Only a value equal to True checks the box. Any other stored value unchecks it, so the
        ' Indeterminate state never comes back from settings.
        If My.Settings.Def_UseShutter = True Then
            Def_UseShutter.CheckState = CheckState.Checked
        Else
            Def_UseShutter.CheckState = CheckState.Unchecked
        End If

        Def_Scope_Type.Text = My.Settings.Def_Scope_Type
        Def_Sync_Slave.Checked = My.Settings.Def_Sync_Slave
        Def_Use_MaxImDl.Checked = My.Settings.Def_Use_MaxImDl

        'ftp 
        ftpAdress.Text = My.Settings.FtpAdress
        ' The FTP fields are loaded as stored and written back unchanged by SaveSettings. This
        ' includes the image width, height and quality boxes below.
        ftpUsername.Text = My.Settings.FtpUsername
        ftpPassword.Text = My.Settings.FtpPassword
        FtpInterval.Text = My.Settings.FtpInterval
        ftpDesktopFileName.Text = My.Settings.FtpDeskTopScreenFileName
        ftpWebCamFileName.Text = My.Settings.FtpWebCamFileName
        ftpCCDFileName.Text = My.Settings.FtpMaximDLPhotoFilename
        FtpStatusTxtFileName.Text = My.Settings.FtpTeleskopePositionFilename
        WidthDeskTop.Text = My.Settings.FtpDeskTopWidth
        HighDeskTop.Text = My.Settings.FtpDeskTopHeight
        QualDeskTop.Text = My.Settings.FtpDeskTopQuality
        WidthWebCam.Text = My.Settings.FtpWebCamWidth
        HighWebCam.Text = My.Settings.FtpWebCamHeight
        QualWebCam.Text = My.Settings.FtpWebCamQuality
        WidthCCD.Text = My.Settings.FtpCCDWidth
        HighCCD.Text = My.Settings.FtpCCDHeight
        QualCCD.Text = My.Settings.FtpCCDQuality

        'monitor 
        TempPath.Text = My.Settings.TempLocalPath
        tempCcdBmpFileName.Text = My.Settings.MaximBMPFileName
        tempDeckTopFilename.Text = My.Settings.TempDesktopScreenFilename
        tempWebCamFileName.Text = My.Settings.TempWebCamFilename
        tempCCDFilename.Text = My.Settings.TempCCDFilename
        tempStatusFileName.Text = My.Settings.TempStatusFileName
        MonitorInterval.Text = My.Settings.MonitorInterval
        FtpImageCaption.Text = My.Settings.FtpImageCaption
        FtpImageCaptionX.Text = My.Settings.FtpImageCaptionX
        FtpImageCaptionY.Text = My.Settings.FtpImageCaptionY
        ' The upload switches: one per image or status source, plus the monitor and FTP master
        ' switches. Each is restored from its own setting and saved back from the same box.
        ftpImageTimeStamp.Checked = My.Settings.FtpImageTimeStamp
        s_Ftp_CCD.Checked = My.Settings.s_Ftp_CCD
        s_Ftp_Desktop.Checked = My.Settings.s_Ftp_Desktop
        s_Ftp_Status.Checked = My.Settings.s_Ftp_Status
        s_Ftp_WebCam.Checked = My.Settings.s_Ftp_WebCam
        MonitorOnOf.Checked = My.Settings.MonitorOnOff
        FtpOnOff.Checked = My.Settings.FtpOnOff

        Def_telescopeWakeUpPause.Text = My.Settings.Def_telescopeWakeUpPause
        Def_CCDWakeUpPause.Text = My.Settings.Def_CCDWakeUpPause
        Def_IoCardName.Text = My.Settings.Def_IoCardName

        ' Cleared only after every control has been filled. The form therefore opens with the flag
        ' clear whatever the assignments above did.
        zn_DefUpdated = False

    End Sub

    ''' <summary>
    ''' Copies every control back into My.Settings, then persists the values. Each field must appear
    ''' here and in LoadSettings, with the same control and setting pair. A field missing from one
    ''' side is either never shown or never kept.
    ''' </summary>
    Private Sub SaveSettings()

        My.Settings.Def_Relays_Name_1 = Def_Relays_Name_1.Text
        My.Settings.Def_Relays_Name_2 = Def_Relays_Name_2.Text
        My.Settings.Def_Relays_Name_3 = Def_Relays_Name_3.Text
        My.Settings.Def_Relays_Name_4 = Def_Relays_Name_4.Text
        My.Settings.Def_Relays_Name_5 = Def_Relays_Name_5.Text
        My.Settings.Def_Relays_Name_6 = Def_Relays_Name_6.Text
        My.Settings.Def_Relays_Name_7 = Def_Relays_Name_7.Text
        My.Settings.Def_Relays_Name_8 = Def_Relays_Name_8.Text

        ' Mirrors the relay role pairing in LoadSettings number by number. A control written to a
        ' different setting than it was loaded from would move a role to another relay on the next
        ' load.
        My.Settings.Def_Relays_Role_Number_1_Shutter_On_Off = Def_Relays_Role_Number_1_Shutter_On_Off.Text
        My.Settings.Def_Relays_Role_Number_2_Shutter_Open_Close = Def_Relays_Role_Number_2_Shutter_Open_Close.Text
        My.Settings.Def_Relays_Role_Number_3_Roof_On_Off = Def_Relays_Role_Number_3_Roof_On_Off.Text
        My.Settings.Def_Relays_Role_Number_4_Roof_Open_Close = Def_Relays_Role_Number_4_Roof_Open_Close.Text
        My.Settings.Def_Relays_Role_Number_5_Scope_On_Off = Def_Relays_Role_Number_5_Scope_On_Off.Text
        My.Settings.Def_Relays_Role_Number_6_CCD_On_Off = Def_Relays_Role_Number_6_CCD_On_Off.Text
        My.Settings.Def_Relays_Role_Number_7_Light_On_Off = Def_Relays_Role_Number_7_Light_On_Off.Text
        My.Settings.Def_Relays_Role_Number_8_Fan_On_Off = Def_Relays_Role_Number_8_Fan_On_Off.Text

        My.Settings.Def_ScopePositionScanInterval = Def_ScopePositionScanInterval.Text

        My.Settings.Def_Sensor_Name_1 = Def_Sensor_Name_1.Text
        My.Settings.Def_Sensor_Name_2 = Def_Sensor_Name_2.Text
        My.Settings.Def_Sensor_Name_3 = Def_Sensor_Name_3.Text
        My.Settings.Def_Sensor_Name_4 = Def_Sensor_Name_4.Text
        My.Settings.Def_Sensor_Name_5 = Def_Sensor_Name_5.Text

        My.Settings.Def_USBCardAdress = Def_USBCardAdress.Text
        My.Settings.Def_CounterDebounceTime = Def_CounterDebounceTime.Text
        My.Settings.Def_Precision = Def_Precision.Text
        ' Same number-to-number pairing as the sensor roles in LoadSettings.
        My.Settings.Def_Sensor_Role_Number_1_Scope_At_Park = Def_Sensor_Role_Number_1_Scope_At_Park.Text
        My.Settings.Def_Sensor_Role_Number_2_Shutter_Open = Def_Sensor_Role_Number_2_Shutter_Open.Text
        My.Settings.Def_Sensor_Role_Number_3_Shutter_Close = Def_Sensor_Role_Number_3_Shutter_Close.Text
        My.Settings.Def_Sensor_Role_Number_4_Roof_Open = Def_Sensor_Role_Number_4_Roof_Open.Text
        My.Settings.Def_Sensor_Role_Number_5_Roof_Close = Def_Sensor_Role_Number_5_Roof_Close.Text

        My.Settings.Def_ParkSensorType = Def_ParkSensorType.Text
        My.Settings.Def_TelescopeAtPark_Alt = Def_TelescopeAtPark_Alt.Text
        My.Settings.Def_TelescopeAtPark_Az = Def_TelescopeAtPark_Az.Text
        My.Settings.Def_MaxRoofOpeningTime = Def_MaxRoofOpeningTime.Text
        My.Settings.Def_MaxShutterOpeningTime = Def_MaxShutterOpeningTime.Text
        ' Writes the CheckState value itself. On the next load, only a stored value equal to True
        ' ticks the box.
        My.Settings.Def_UseShutter = Def_UseShutter.CheckState

        My.Settings.Def_Scope_Type = Def_Scope_Type.Text
        My.Settings.Def_Sync_Slave = Def_Sync_Slave.Checked
        My.Settings.Def_Use_MaxImDl = Def_Use_MaxImDl.Checked

        'ftp 
        My.Settings.FtpAdress = ftpAdress.Text
        My.Settings.FtpUsername = ftpUsername.Text
        My.Settings.FtpPassword = ftpPassword.Text
        My.Settings.FtpInterval = FtpInterval.Text
        My.Settings.FtpDeskTopScreenFileName = ftpDesktopFileName.Text
        My.Settings.FtpWebCamFileName = ftpWebCamFileName.Text
        My.Settings.FtpMaximDLPhotoFilename = ftpCCDFileName.Text
        My.Settings.FtpTeleskopePositionFilename = FtpStatusTxtFileName.Text
        My.Settings.FtpDeskTopWidth = WidthDeskTop.Text
        My.Settings.FtpDeskTopHeight = HighDeskTop.Text
        My.Settings.FtpDeskTopQuality = QualDeskTop.Text
        My.Settings.FtpWebCamWidth = WidthWebCam.Text
        My.Settings.FtpWebCamHeight = HighWebCam.Text
        My.Settings.FtpWebCamQuality = QualWebCam.Text
        My.Settings.FtpCCDWidth = WidthCCD.Text
        My.Settings.FtpCCDHeight = HighCCD.Text
        My.Settings.FtpCCDQuality = QualCCD.Text

        'monitor 
        My.Settings.TempLocalPath = TempPath.Text
        My.Settings.MaximBMPFileName = tempCcdBmpFileName.Text
        My.Settings.TempDesktopScreenFilename = tempDeckTopFilename.Text
        My.Settings.TempWebCamFilename = tempWebCamFileName.Text
        My.Settings.TempCCDFilename = tempCCDFilename.Text
        My.Settings.TempStatusFileName = tempStatusFileName.Text
        My.Settings.MonitorInterval = MonitorInterval.Text
        My.Settings.FtpImageCaption = FtpImageCaption.Text
        My.Settings.FtpImageCaptionX = FtpImageCaptionX.Text
        My.Settings.FtpImageCaptionY = FtpImageCaptionY.Text

        My.Settings.FtpImageTimeStamp = ftpImageTimeStamp.Checked
        My.Settings.s_Ftp_CCD = s_Ftp_CCD.Checked
        My.Settings.s_Ftp_Desktop = s_Ftp_Desktop.Checked
        My.Settings.s_Ftp_Status = s_Ftp_Status.Checked
        My.Settings.s_Ftp_WebCam = s_Ftp_WebCam.Checked
        My.Settings.MonitorOnOff = MonitorOnOf.Checked
        My.Settings.FtpOnOff = FtpOnOff.Checked


        ' The wake-up pauses and the I/O card name are stored as typed, like the other text
        ' fields.
        My.Settings.Def_telescopeWakeUpPause = Def_telescopeWakeUpPause.Text
        My.Settings.Def_CCDWakeUpPause = Def_CCDWakeUpPause.Text
        My.Settings.Def_IoCardName = Def_IoCardName.Text

        ' Cleared because the controls now match what is about to be stored.
        zn_DefUpdated = False

        My.Settings.Save()
        ' Reload only after Save. Reload re-reads the stored values, so calling it before Save
        ' would throw away every assignment above. Called after, it leaves My.Settings holding
        ' exactly what was written to disk.
        My.Settings.Reload()

    End Sub

#End Region

End Class
