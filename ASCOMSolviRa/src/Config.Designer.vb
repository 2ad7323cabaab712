Partial Class Config
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Config))
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.Def_Sensor_Name_2 = New System.Windows.Forms.TextBox
        Me.Def_Sensor_Name_1 = New System.Windows.Forms.TextBox
        Me.Label20 = New System.Windows.Forms.Label
        Me.Label21 = New System.Windows.Forms.Label
        Me.Def_Sensor_Name_5 = New System.Windows.Forms.TextBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Def_Sensor_Name_4 = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.Def_Sensor_Name_3 = New System.Windows.Forms.TextBox
        Me.Label22 = New System.Windows.Forms.Label
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Def_Relays_Name_8 = New System.Windows.Forms.TextBox
        Me.Label29 = New System.Windows.Forms.Label
        Me.Def_Relays_Name_7 = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Def_Relays_Name_6 = New System.Windows.Forms.TextBox
        Me.Label27 = New System.Windows.Forms.Label
        Me.Def_Relays_Name_2 = New System.Windows.Forms.TextBox
        Me.Def_Relays_Name_1 = New System.Windows.Forms.TextBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.Label23 = New System.Windows.Forms.Label
        Me.Def_Relays_Name_5 = New System.Windows.Forms.TextBox
        Me.Label24 = New System.Windows.Forms.Label
        Me.Def_Relays_Name_4 = New System.Windows.Forms.TextBox
        Me.Label25 = New System.Windows.Forms.Label
        Me.Def_Relays_Name_3 = New System.Windows.Forms.TextBox
        Me.Label26 = New System.Windows.Forms.Label
        Me.GroupBox_RelaysRole = New System.Windows.Forms.GroupBox
        Me.Def_Relays_Role_Number_8_Fan_On_Off = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Def_Relays_Role_Number_7_Light_On_Off = New System.Windows.Forms.TextBox
        Me.Label31 = New System.Windows.Forms.Label
        Me.Def_Relays_Role_Number_6_CCD_On_Off = New System.Windows.Forms.TextBox
        Me.Label32 = New System.Windows.Forms.Label
        Me.Def_Relays_Role_Number_2_Shutter_Open_Close = New System.Windows.Forms.TextBox
        Me.Def_Relays_Role_Number_1_Shutter_On_Off = New System.Windows.Forms.TextBox
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label34 = New System.Windows.Forms.Label
        Me.Def_Relays_Role_Number_5_Scope_On_Off = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Def_Relays_Role_Number_4_Roof_Open_Close = New System.Windows.Forms.TextBox
        Me.Label36 = New System.Windows.Forms.Label
        Me.Def_Relays_Role_Number_3_Roof_On_Off = New System.Windows.Forms.TextBox
        Me.Label37 = New System.Windows.Forms.Label
        Me.ButtonSaveSettings = New System.Windows.Forms.Button
        Me.Button_RestoreDefault = New System.Windows.Forms.Button
        Me.Button_Exit = New System.Windows.Forms.Button
        Me.GroupBox7 = New System.Windows.Forms.GroupBox
        Me.Def_IoCardName = New System.Windows.Forms.ComboBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.Def_USBCardAdress = New System.Windows.Forms.TextBox
        Me.Label46 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Def_CounterDebounceTime = New System.Windows.Forms.TextBox
        Me.Label45 = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.Program = New System.Windows.Forms.TabPage
        Me.GroupBox14 = New System.Windows.Forms.GroupBox
        Me.FtpOnOff = New System.Windows.Forms.CheckBox
        Me.MonitorOnOf = New System.Windows.Forms.CheckBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lstVideoSources = New System.Windows.Forms.ComboBox
        Me.Telescope = New System.Windows.Forms.TabPage
        Me.GroupBox16 = New System.Windows.Forms.GroupBox
        Me.Label68 = New System.Windows.Forms.Label
        Me.Def_CCDWakeUpPause = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.Def_Use_MaxImDl = New System.Windows.Forms.CheckBox
        Me.GroupBox10 = New System.Windows.Forms.GroupBox
        Me.Def_Precision = New System.Windows.Forms.ComboBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Def_ParkSensorType = New System.Windows.Forms.ComboBox
        Me.Def_TelescopeAtPark_Az = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.Label57 = New System.Windows.Forms.Label
        Me.Def_TelescopeAtPark_Alt = New System.Windows.Forms.TextBox
        Me.ButtonGetCurrentPosition = New System.Windows.Forms.Button
        Me.GroupBox15 = New System.Windows.Forms.GroupBox
        Me.Label66 = New System.Windows.Forms.Label
        Me.Def_telescopeWakeUpPause = New System.Windows.Forms.TextBox
        Me.Label67 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.Def_Scope_Type = New System.Windows.Forms.ComboBox
        Me.Def_Sync_Slave = New System.Windows.Forms.CheckBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Def_ScopePositionScanInterval = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.ButtonSelectScope = New System.Windows.Forms.Button
        Me.Roof = New System.Windows.Forms.TabPage
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Def_UseShutter = New System.Windows.Forms.CheckBox
        Me.Label74 = New System.Windows.Forms.Label
        Me.Def_MaxShutterOpeningTime = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Def_MaxRoofOpeningTime = New System.Windows.Forms.TextBox
        Me.Label58 = New System.Windows.Forms.Label
        Me.Label73 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.GroupBox_SensorsRole = New System.Windows.Forms.GroupBox
        Me.Def_Sensor_Role_Number_2_Shutter_Open = New System.Windows.Forms.TextBox
        Me.Def_Sensor_Role_Number_1_Scope_At_Park = New System.Windows.Forms.TextBox
        Me.Label59 = New System.Windows.Forms.Label
        Me.Label60 = New System.Windows.Forms.Label
        Me.Def_Sensor_Role_Number_5_Roof_Close = New System.Windows.Forms.TextBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.Def_Sensor_Role_Number_4_Roof_Open = New System.Windows.Forms.TextBox
        Me.Label62 = New System.Windows.Forms.Label
        Me.Def_Sensor_Role_Number_3_Shutter_Close = New System.Windows.Forms.TextBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.GroupBox11 = New System.Windows.Forms.GroupBox
        Me.ftpImageTimeStamp = New System.Windows.Forms.CheckBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.FtpImageCaptionY = New System.Windows.Forms.TextBox
        Me.FtpImageCaptionX = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.FtpImageCaption = New System.Windows.Forms.TextBox
        Me.QualCCD = New System.Windows.Forms.TextBox
        Me.QualWebCam = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.QualDeskTop = New System.Windows.Forms.TextBox
        Me.HighCCD = New System.Windows.Forms.TextBox
        Me.WidthCCD = New System.Windows.Forms.TextBox
        Me.HighWebCam = New System.Windows.Forms.TextBox
        Me.WidthWebCam = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.HighDeskTop = New System.Windows.Forms.TextBox
        Me.WidthDeskTop = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.FtpStatusTxtFileName = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.ftpCCDFileName = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.ftpWebCamFileName = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.ftpDesktopFileName = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.FtpInterval = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.ftpPassword = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.ftpUsername = New System.Windows.Forms.TextBox
        Me.Label38 = New System.Windows.Forms.Label
        Me.ftpAdress = New System.Windows.Forms.TextBox
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.GroupBox13 = New System.Windows.Forms.GroupBox
        Me.s_Ftp_CCD = New System.Windows.Forms.CheckBox
        Me.s_Ftp_Desktop = New System.Windows.Forms.CheckBox
        Me.s_Ftp_WebCam = New System.Windows.Forms.CheckBox
        Me.s_Ftp_Status = New System.Windows.Forms.CheckBox
        Me.GroupBox17 = New System.Windows.Forms.GroupBox
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label42 = New System.Windows.Forms.Label
        Me.tempStatusFileName = New System.Windows.Forms.TextBox
        Me.tempDeckTopFilename = New System.Windows.Forms.TextBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.tempWebCamFileName = New System.Windows.Forms.TextBox
        Me.tempCCDFilename = New System.Windows.Forms.TextBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.GroupBox12 = New System.Windows.Forms.GroupBox
        Me.Label43 = New System.Windows.Forms.Label
        Me.MonitorInterval = New System.Windows.Forms.TextBox
        Me.Label64 = New System.Windows.Forms.Label
        Me.tempCcdBmpFileName = New System.Windows.Forms.TextBox
        Me.Label65 = New System.Windows.Forms.Label
        Me.TempPath = New System.Windows.Forms.TextBox
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.Label51 = New System.Windows.Forms.Label
        Me.Label52 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label55 = New System.Windows.Forms.Label
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox_RelaysRole.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.Program.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Telescope.SuspendLayout()
        Me.GroupBox16.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.GroupBox15.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.Roof.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox_SensorsRole.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.GroupBox11.SuspendLayout()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox13.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        Me.GroupBox12.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Def_Sensor_Name_2)
        Me.GroupBox3.Controls.Add(Me.Def_Sensor_Name_1)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.Label21)
        Me.GroupBox3.Controls.Add(Me.Def_Sensor_Name_5)
        Me.GroupBox3.Controls.Add(Me.Label18)
        Me.GroupBox3.Controls.Add(Me.Def_Sensor_Name_4)
        Me.GroupBox3.Controls.Add(Me.Label17)
        Me.GroupBox3.Controls.Add(Me.Def_Sensor_Name_3)
        Me.GroupBox3.Controls.Add(Me.Label22)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox3, "470")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox3, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox3.Location = New System.Drawing.Point(169, 9)
        Me.GroupBox3.Name = "GroupBox3"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox3, True)
        Me.GroupBox3.Size = New System.Drawing.Size(138, 149)
        Me.GroupBox3.TabIndex = 61
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Sensors Name"
        '
        'Def_Sensor_Name_2
        '
        Me.Def_Sensor_Name_2.Location = New System.Drawing.Point(26, 45)
        Me.Def_Sensor_Name_2.Name = "Def_Sensor_Name_2"
        Me.Def_Sensor_Name_2.Size = New System.Drawing.Size(106, 20)
        Me.Def_Sensor_Name_2.TabIndex = 1
        Me.Def_Sensor_Name_2.Text = "Roof Open"
        '
        'Def_Sensor_Name_1
        '
        Me.Def_Sensor_Name_1.Location = New System.Drawing.Point(26, 19)
        Me.Def_Sensor_Name_1.Name = "Def_Sensor_Name_1"
        Me.Def_Sensor_Name_1.Size = New System.Drawing.Size(106, 20)
        Me.Def_Sensor_Name_1.TabIndex = 0
        Me.Def_Sensor_Name_1.Text = "At Park"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(7, 22)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(13, 13)
        Me.Label20.TabIndex = 2
        Me.Label20.Text = "1"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(7, 48)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(13, 13)
        Me.Label21.TabIndex = 3
        Me.Label21.Text = "2"
        '
        'Def_Sensor_Name_5
        '
        Me.Def_Sensor_Name_5.Location = New System.Drawing.Point(26, 123)
        Me.Def_Sensor_Name_5.Name = "Def_Sensor_Name_5"
        Me.Def_Sensor_Name_5.Size = New System.Drawing.Size(106, 20)
        Me.Def_Sensor_Name_5.TabIndex = 4
        Me.Def_Sensor_Name_5.Text = "Shutter Close"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(7, 126)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(13, 13)
        Me.Label18.TabIndex = 5
        Me.Label18.Text = "5"
        '
        'Def_Sensor_Name_4
        '
        Me.Def_Sensor_Name_4.Location = New System.Drawing.Point(26, 97)
        Me.Def_Sensor_Name_4.Name = "Def_Sensor_Name_4"
        Me.Def_Sensor_Name_4.Size = New System.Drawing.Size(106, 20)
        Me.Def_Sensor_Name_4.TabIndex = 4
        Me.Def_Sensor_Name_4.Text = "Shutter Open"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(7, 100)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(13, 13)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "4"
        '
        'Def_Sensor_Name_3
        '
        Me.Def_Sensor_Name_3.Location = New System.Drawing.Point(26, 71)
        Me.Def_Sensor_Name_3.Name = "Def_Sensor_Name_3"
        Me.Def_Sensor_Name_3.Size = New System.Drawing.Size(106, 20)
        Me.Def_Sensor_Name_3.TabIndex = 4
        Me.Def_Sensor_Name_3.Text = "Roof Close"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(7, 74)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(13, 13)
        Me.Label22.TabIndex = 5
        Me.Label22.Text = "3"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_8)
        Me.GroupBox4.Controls.Add(Me.Label29)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_7)
        Me.GroupBox4.Controls.Add(Me.Label28)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_6)
        Me.GroupBox4.Controls.Add(Me.Label27)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_2)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_1)
        Me.GroupBox4.Controls.Add(Me.Label19)
        Me.GroupBox4.Controls.Add(Me.Label23)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_5)
        Me.GroupBox4.Controls.Add(Me.Label24)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_4)
        Me.GroupBox4.Controls.Add(Me.Label25)
        Me.GroupBox4.Controls.Add(Me.Def_Relays_Name_3)
        Me.GroupBox4.Controls.Add(Me.Label26)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox4, "460")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox4, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox4.Location = New System.Drawing.Point(167, 10)
        Me.GroupBox4.Name = "GroupBox4"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox4, True)
        Me.GroupBox4.Size = New System.Drawing.Size(189, 231)
        Me.GroupBox4.TabIndex = 62
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Relays Name"
        '
        'Def_Relays_Name_8
        '
        Me.Def_Relays_Name_8.Location = New System.Drawing.Point(26, 201)
        Me.Def_Relays_Name_8.Name = "Def_Relays_Name_8"
        Me.Def_Relays_Name_8.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_8.TabIndex = 6
        Me.Def_Relays_Name_8.Text = "Fan On/Off"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(7, 204)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(13, 13)
        Me.Label29.TabIndex = 7
        Me.Label29.Text = "8"
        '
        'Def_Relays_Name_7
        '
        Me.Def_Relays_Name_7.Location = New System.Drawing.Point(26, 175)
        Me.Def_Relays_Name_7.Name = "Def_Relays_Name_7"
        Me.Def_Relays_Name_7.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_7.TabIndex = 6
        Me.Def_Relays_Name_7.Text = "Light On/Off"
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(7, 178)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(13, 13)
        Me.Label28.TabIndex = 7
        Me.Label28.Text = "7"
        '
        'Def_Relays_Name_6
        '
        Me.Def_Relays_Name_6.Location = New System.Drawing.Point(26, 149)
        Me.Def_Relays_Name_6.Name = "Def_Relays_Name_6"
        Me.Def_Relays_Name_6.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_6.TabIndex = 6
        Me.Def_Relays_Name_6.Text = "Camera On/Off"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(7, 152)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(13, 13)
        Me.Label27.TabIndex = 7
        Me.Label27.Text = "6"
        '
        'Def_Relays_Name_2
        '
        Me.Def_Relays_Name_2.Location = New System.Drawing.Point(26, 45)
        Me.Def_Relays_Name_2.Name = "Def_Relays_Name_2"
        Me.Def_Relays_Name_2.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_2.TabIndex = 1
        Me.Def_Relays_Name_2.Text = "Shutter Open/Close"
        '
        'Def_Relays_Name_1
        '
        Me.Def_Relays_Name_1.Location = New System.Drawing.Point(26, 19)
        Me.Def_Relays_Name_1.Name = "Def_Relays_Name_1"
        Me.Def_Relays_Name_1.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_1.TabIndex = 0
        Me.Def_Relays_Name_1.Text = "Shutter On/Off"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(7, 22)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(13, 13)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "1"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(7, 48)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(13, 13)
        Me.Label23.TabIndex = 3
        Me.Label23.Text = "2"
        '
        'Def_Relays_Name_5
        '
        Me.Def_Relays_Name_5.Location = New System.Drawing.Point(26, 123)
        Me.Def_Relays_Name_5.Name = "Def_Relays_Name_5"
        Me.Def_Relays_Name_5.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_5.TabIndex = 4
        Me.Def_Relays_Name_5.Text = "Telescop On/Off"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(7, 126)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(13, 13)
        Me.Label24.TabIndex = 5
        Me.Label24.Text = "5"
        '
        'Def_Relays_Name_4
        '
        Me.Def_Relays_Name_4.Location = New System.Drawing.Point(26, 97)
        Me.Def_Relays_Name_4.Name = "Def_Relays_Name_4"
        Me.Def_Relays_Name_4.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_4.TabIndex = 4
        Me.Def_Relays_Name_4.Text = "Roof Open/Close"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(7, 100)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(13, 13)
        Me.Label25.TabIndex = 5
        Me.Label25.Text = "4"
        '
        'Def_Relays_Name_3
        '
        Me.Def_Relays_Name_3.Location = New System.Drawing.Point(26, 71)
        Me.Def_Relays_Name_3.Name = "Def_Relays_Name_3"
        Me.Def_Relays_Name_3.Size = New System.Drawing.Size(146, 20)
        Me.Def_Relays_Name_3.TabIndex = 4
        Me.Def_Relays_Name_3.Text = "Roof On/Off"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(7, 74)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(13, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "3"
        '
        'GroupBox_RelaysRole
        '
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_8_Fan_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label30)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_7_Light_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label31)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_6_CCD_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label32)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_2_Shutter_Open_Close)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_1_Shutter_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label33)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label34)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_5_Scope_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label35)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_4_Roof_Open_Close)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label36)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Def_Relays_Role_Number_3_Roof_On_Off)
        Me.GroupBox_RelaysRole.Controls.Add(Me.Label37)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_RelaysRole, "460")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_RelaysRole, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_RelaysRole.Location = New System.Drawing.Point(6, 10)
        Me.GroupBox_RelaysRole.Name = "GroupBox_RelaysRole"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_RelaysRole, True)
        Me.GroupBox_RelaysRole.Size = New System.Drawing.Size(155, 231)
        Me.GroupBox_RelaysRole.TabIndex = 63
        Me.GroupBox_RelaysRole.TabStop = False
        Me.GroupBox_RelaysRole.Text = "Role for Relays Number"
        '
        'Def_Relays_Role_Number_8_Fan_On_Off
        '
        Me.Def_Relays_Role_Number_8_Fan_On_Off.Location = New System.Drawing.Point(113, 201)
        Me.Def_Relays_Role_Number_8_Fan_On_Off.Name = "Def_Relays_Role_Number_8_Fan_On_Off"
        Me.Def_Relays_Role_Number_8_Fan_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_8_Fan_On_Off.TabIndex = 6
        Me.Def_Relays_Role_Number_8_Fan_On_Off.Text = "8"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Location = New System.Drawing.Point(7, 204)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(61, 13)
        Me.Label30.TabIndex = 7
        Me.Label30.Text = "Fan On/Off"
        '
        'Def_Relays_Role_Number_7_Light_On_Off
        '
        Me.Def_Relays_Role_Number_7_Light_On_Off.Location = New System.Drawing.Point(113, 175)
        Me.Def_Relays_Role_Number_7_Light_On_Off.Name = "Def_Relays_Role_Number_7_Light_On_Off"
        Me.Def_Relays_Role_Number_7_Light_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_7_Light_On_Off.TabIndex = 6
        Me.Def_Relays_Role_Number_7_Light_On_Off.Text = "7"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Location = New System.Drawing.Point(7, 178)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(66, 13)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Light On/Off"
        '
        'Def_Relays_Role_Number_6_CCD_On_Off
        '
        Me.Def_Relays_Role_Number_6_CCD_On_Off.Location = New System.Drawing.Point(113, 149)
        Me.Def_Relays_Role_Number_6_CCD_On_Off.Name = "Def_Relays_Role_Number_6_CCD_On_Off"
        Me.Def_Relays_Role_Number_6_CCD_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_6_CCD_On_Off.TabIndex = 6
        Me.Def_Relays_Role_Number_6_CCD_On_Off.Text = "6"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(7, 152)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(65, 13)
        Me.Label32.TabIndex = 7
        Me.Label32.Text = "CCD On/Off"
        '
        'Def_Relays_Role_Number_2_Shutter_Open_Close
        '
        Me.Def_Relays_Role_Number_2_Shutter_Open_Close.Location = New System.Drawing.Point(113, 45)
        Me.Def_Relays_Role_Number_2_Shutter_Open_Close.Name = "Def_Relays_Role_Number_2_Shutter_Open_Close"
        Me.Def_Relays_Role_Number_2_Shutter_Open_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_2_Shutter_Open_Close.TabIndex = 1
        Me.Def_Relays_Role_Number_2_Shutter_Open_Close.Text = "2"
        '
        'Def_Relays_Role_Number_1_Shutter_On_Off
        '
        Me.Def_Relays_Role_Number_1_Shutter_On_Off.Location = New System.Drawing.Point(113, 19)
        Me.Def_Relays_Role_Number_1_Shutter_On_Off.Name = "Def_Relays_Role_Number_1_Shutter_On_Off"
        Me.Def_Relays_Role_Number_1_Shutter_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_1_Shutter_On_Off.TabIndex = 0
        Me.Def_Relays_Role_Number_1_Shutter_On_Off.Text = "1"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Location = New System.Drawing.Point(7, 22)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(77, 13)
        Me.Label33.TabIndex = 2
        Me.Label33.Text = "Shutter On/Off"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Location = New System.Drawing.Point(7, 48)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(101, 13)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "Shutter Open/Close"
        '
        'Def_Relays_Role_Number_5_Scope_On_Off
        '
        Me.Def_Relays_Role_Number_5_Scope_On_Off.Location = New System.Drawing.Point(113, 123)
        Me.Def_Relays_Role_Number_5_Scope_On_Off.Name = "Def_Relays_Role_Number_5_Scope_On_Off"
        Me.Def_Relays_Role_Number_5_Scope_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_5_Scope_On_Off.TabIndex = 4
        Me.Def_Relays_Role_Number_5_Scope_On_Off.Text = "5"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Location = New System.Drawing.Point(7, 126)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(87, 13)
        Me.Label35.TabIndex = 5
        Me.Label35.Text = "Teleskop On/Off"
        '
        'Def_Relays_Role_Number_4_Roof_Open_Close
        '
        Me.Def_Relays_Role_Number_4_Roof_Open_Close.Location = New System.Drawing.Point(113, 97)
        Me.Def_Relays_Role_Number_4_Roof_Open_Close.Name = "Def_Relays_Role_Number_4_Roof_Open_Close"
        Me.Def_Relays_Role_Number_4_Roof_Open_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_4_Roof_Open_Close.TabIndex = 4
        Me.Def_Relays_Role_Number_4_Roof_Open_Close.Text = "4"
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Location = New System.Drawing.Point(7, 100)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(90, 13)
        Me.Label36.TabIndex = 5
        Me.Label36.Text = "Roof Open/Close"
        '
        'Def_Relays_Role_Number_3_Roof_On_Off
        '
        Me.Def_Relays_Role_Number_3_Roof_On_Off.Location = New System.Drawing.Point(113, 71)
        Me.Def_Relays_Role_Number_3_Roof_On_Off.Name = "Def_Relays_Role_Number_3_Roof_On_Off"
        Me.Def_Relays_Role_Number_3_Roof_On_Off.Size = New System.Drawing.Size(28, 20)
        Me.Def_Relays_Role_Number_3_Roof_On_Off.TabIndex = 4
        Me.Def_Relays_Role_Number_3_Roof_On_Off.Text = "3"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Location = New System.Drawing.Point(7, 74)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(66, 13)
        Me.Label37.TabIndex = 5
        Me.Label37.Text = "Roof On/Off"
        '
        'ButtonSaveSettings
        '
        Me.ButtonSaveSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonSaveSettings.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonSaveSettings.Location = New System.Drawing.Point(333, 301)
        Me.ButtonSaveSettings.Name = "ButtonSaveSettings"
        Me.ButtonSaveSettings.Size = New System.Drawing.Size(66, 42)
        Me.ButtonSaveSettings.TabIndex = 64
        Me.ButtonSaveSettings.Text = "Save" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Settings"
        Me.ToolTip1.SetToolTip(Me.ButtonSaveSettings, "Save current settings")
        Me.ButtonSaveSettings.UseVisualStyleBackColor = True
        '
        'Button_RestoreDefault
        '
        Me.Button_RestoreDefault.Location = New System.Drawing.Point(261, 301)
        Me.Button_RestoreDefault.Name = "Button_RestoreDefault"
        Me.Button_RestoreDefault.Size = New System.Drawing.Size(66, 42)
        Me.Button_RestoreDefault.TabIndex = 65
        Me.Button_RestoreDefault.Text = "Restore" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Default"
        Me.ToolTip1.SetToolTip(Me.Button_RestoreDefault, "Restore Default settings")
        Me.Button_RestoreDefault.UseVisualStyleBackColor = True
        '
        'Button_Exit
        '
        Me.Button_Exit.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button_Exit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Button_Exit.ForeColor = System.Drawing.Color.Maroon
        Me.Button_Exit.Location = New System.Drawing.Point(405, 301)
        Me.Button_Exit.Name = "Button_Exit"
        Me.Button_Exit.Size = New System.Drawing.Size(44, 42)
        Me.Button_Exit.TabIndex = 66
        Me.Button_Exit.Text = "Exit"
        Me.ToolTip1.SetToolTip(Me.Button_Exit, "Close config window")
        Me.Button_Exit.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Def_IoCardName)
        Me.GroupBox7.Controls.Add(Me.Label71)
        Me.GroupBox7.Controls.Add(Me.Def_USBCardAdress)
        Me.GroupBox7.Controls.Add(Me.Label46)
        Me.GroupBox7.Controls.Add(Me.Label44)
        Me.GroupBox7.Controls.Add(Me.Def_CounterDebounceTime)
        Me.GroupBox7.Controls.Add(Me.Label45)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox7, "480")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox7, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox7, "480")
        Me.GroupBox7.Location = New System.Drawing.Point(176, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox7, True)
        Me.GroupBox7.Size = New System.Drawing.Size(258, 125)
        Me.GroupBox7.TabIndex = 61
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Program Flow"
        '
        'Def_IoCardName
        '
        Me.Def_IoCardName.FormattingEnabled = True
        Me.Def_IoCardName.Items.AddRange(New Object() {"no Card", "MiveViaUSB", "Vellman K8055"})
        Me.Def_IoCardName.Location = New System.Drawing.Point(97, 70)
        Me.Def_IoCardName.Name = "Def_IoCardName"
        Me.Def_IoCardName.Size = New System.Drawing.Size(111, 21)
        Me.Def_IoCardName.TabIndex = 28
        Me.ToolTip1.SetToolTip(Me.Def_IoCardName, "Select Io Card")
        '
        'Label71
        '
        Me.Label71.AutoSize = True
        Me.Label71.Location = New System.Drawing.Point(6, 70)
        Me.Label71.Name = "Label71"
        Me.Label71.Size = New System.Drawing.Size(74, 13)
        Me.Label71.TabIndex = 27
        Me.Label71.Text = "Select Io Card"
        '
        'Def_USBCardAdress
        '
        Me.Def_USBCardAdress.Location = New System.Drawing.Point(158, 44)
        Me.Def_USBCardAdress.Name = "Def_USBCardAdress"
        Me.Def_USBCardAdress.Size = New System.Drawing.Size(50, 20)
        Me.Def_USBCardAdress.TabIndex = 20
        Me.Def_USBCardAdress.Text = "0"
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(6, 44)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(89, 13)
        Me.Label46.TabIndex = 21
        Me.Label46.Text = "USB Card Adress"
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label44.Location = New System.Drawing.Point(211, 22)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(22, 13)
        Me.Label44.TabIndex = 19
        Me.Label44.Text = "ms"
        '
        'Def_CounterDebounceTime
        '
        Me.Def_CounterDebounceTime.Location = New System.Drawing.Point(158, 19)
        Me.Def_CounterDebounceTime.Name = "Def_CounterDebounceTime"
        Me.Def_CounterDebounceTime.Size = New System.Drawing.Size(50, 20)
        Me.Def_CounterDebounceTime.TabIndex = 17
        Me.Def_CounterDebounceTime.Text = "0"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(6, 22)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(117, 13)
        Me.Label45.TabIndex = 18
        Me.Label45.Text = "CounterDebounceTime"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.Program)
        Me.TabControl1.Controls.Add(Me.Telescope)
        Me.TabControl1.Controls.Add(Me.Roof)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.HelpProvider1.SetHelpNavigator(Me.TabControl1, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.TabControl1, "380")
        Me.TabControl1.Location = New System.Drawing.Point(5, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.HelpProvider1.SetShowHelp(Me.TabControl1, True)
        Me.TabControl1.Size = New System.Drawing.Size(448, 295)
        Me.TabControl1.TabIndex = 68
        '
        'Program
        '
        Me.Program.Controls.Add(Me.GroupBox14)
        Me.Program.Controls.Add(Me.GroupBox1)
        Me.Program.Controls.Add(Me.GroupBox7)
        Me.HelpProvider1.SetHelpKeyword(Me.Program, "480")
        Me.HelpProvider1.SetHelpNavigator(Me.Program, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.Program, "")
        Me.Program.Location = New System.Drawing.Point(4, 22)
        Me.Program.Name = "Program"
        Me.Program.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.Program, True)
        Me.Program.Size = New System.Drawing.Size(440, 269)
        Me.Program.TabIndex = 3
        Me.Program.Text = "Program"
        Me.Program.UseVisualStyleBackColor = True
        '
        'GroupBox14
        '
        Me.GroupBox14.Controls.Add(Me.FtpOnOff)
        Me.GroupBox14.Controls.Add(Me.MonitorOnOf)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox14, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox14, "480")
        Me.GroupBox14.Location = New System.Drawing.Point(6, 65)
        Me.GroupBox14.Name = "GroupBox14"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox14, True)
        Me.GroupBox14.Size = New System.Drawing.Size(160, 66)
        Me.GroupBox14.TabIndex = 100
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "At Start Run"
        '
        'FtpOnOff
        '
        Me.FtpOnOff.AutoSize = True
        Me.FtpOnOff.Location = New System.Drawing.Point(6, 41)
        Me.FtpOnOff.Name = "FtpOnOff"
        Me.FtpOnOff.Size = New System.Drawing.Size(46, 17)
        Me.FtpOnOff.TabIndex = 1
        Me.FtpOnOff.Text = "FTP"
        Me.FtpOnOff.UseVisualStyleBackColor = True
        '
        'MonitorOnOf
        '
        Me.MonitorOnOf.AutoSize = True
        Me.MonitorOnOf.Location = New System.Drawing.Point(6, 19)
        Me.MonitorOnOf.Name = "MonitorOnOf"
        Me.MonitorOnOf.Size = New System.Drawing.Size(61, 17)
        Me.MonitorOnOf.TabIndex = 0
        Me.MonitorOnOf.Text = "Monitor"
        Me.MonitorOnOf.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.lstVideoSources)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(160, 53)
        Me.GroupBox1.TabIndex = 99
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Select WebCam"
        '
        'lstVideoSources
        '
        Me.lstVideoSources.FormattingEnabled = True
        Me.lstVideoSources.Items.AddRange(New Object() {"WebCam"})
        Me.HelpProvider1.SetHelpNavigator(Me.lstVideoSources, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.lstVideoSources, "480")
        Me.lstVideoSources.Location = New System.Drawing.Point(9, 19)
        Me.lstVideoSources.Name = "lstVideoSources"
        Me.HelpProvider1.SetShowHelp(Me.lstVideoSources, True)
        Me.lstVideoSources.Size = New System.Drawing.Size(145, 21)
        Me.lstVideoSources.TabIndex = 98
        '
        'Telescope
        '
        Me.Telescope.Controls.Add(Me.GroupBox16)
        Me.Telescope.Controls.Add(Me.GroupBox10)
        Me.Telescope.Controls.Add(Me.GroupBox15)
        Me.Telescope.Controls.Add(Me.GroupBox9)
        Me.HelpProvider1.SetHelpKeyword(Me.Telescope, "750")
        Me.HelpProvider1.SetHelpNavigator(Me.Telescope, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.Telescope, "")
        Me.Telescope.Location = New System.Drawing.Point(4, 22)
        Me.Telescope.Name = "Telescope"
        Me.Telescope.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.Telescope, True)
        Me.Telescope.Size = New System.Drawing.Size(440, 269)
        Me.Telescope.TabIndex = 6
        Me.Telescope.Text = "Telescope & CCD"
        Me.Telescope.UseVisualStyleBackColor = True
        '
        'GroupBox16
        '
        Me.GroupBox16.Controls.Add(Me.Label68)
        Me.GroupBox16.Controls.Add(Me.Def_CCDWakeUpPause)
        Me.GroupBox16.Controls.Add(Me.Label70)
        Me.GroupBox16.Controls.Add(Me.Def_Use_MaxImDl)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox16, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox16, "")
        Me.GroupBox16.Location = New System.Drawing.Point(229, 170)
        Me.GroupBox16.Name = "GroupBox16"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox16, True)
        Me.GroupBox16.Size = New System.Drawing.Size(198, 77)
        Me.GroupBox16.TabIndex = 90
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "CCD Camera"
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label68.Location = New System.Drawing.Point(182, 45)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(13, 13)
        Me.Label68.TabIndex = 29
        Me.Label68.Text = "s"
        '
        'Def_CCDWakeUpPause
        '
        Me.Def_CCDWakeUpPause.Location = New System.Drawing.Point(135, 42)
        Me.Def_CCDWakeUpPause.Name = "Def_CCDWakeUpPause"
        Me.Def_CCDWakeUpPause.Size = New System.Drawing.Size(44, 20)
        Me.Def_CCDWakeUpPause.TabIndex = 27
        Me.Def_CCDWakeUpPause.Text = "0"
        '
        'Label70
        '
        Me.Label70.AutoSize = True
        Me.Label70.Location = New System.Drawing.Point(5, 45)
        Me.Label70.Name = "Label70"
        Me.Label70.Size = New System.Drawing.Size(111, 13)
        Me.Label70.TabIndex = 28
        Me.Label70.Text = "CCD Wake Up Pause"
        '
        'Def_Use_MaxImDl
        '
        Me.Def_Use_MaxImDl.AutoSize = True
        Me.Def_Use_MaxImDl.Location = New System.Drawing.Point(7, 24)
        Me.Def_Use_MaxImDl.Name = "Def_Use_MaxImDl"
        Me.Def_Use_MaxImDl.Size = New System.Drawing.Size(89, 17)
        Me.Def_Use_MaxImDl.TabIndex = 26
        Me.Def_Use_MaxImDl.Text = "Use MaxImDl"
        Me.Def_Use_MaxImDl.UseVisualStyleBackColor = True
        '
        'GroupBox10
        '
        Me.GroupBox10.Controls.Add(Me.Def_Precision)
        Me.GroupBox10.Controls.Add(Me.Label47)
        Me.GroupBox10.Controls.Add(Me.Def_ParkSensorType)
        Me.GroupBox10.Controls.Add(Me.Def_TelescopeAtPark_Az)
        Me.GroupBox10.Controls.Add(Me.Label1)
        Me.GroupBox10.Controls.Add(Me.Label56)
        Me.GroupBox10.Controls.Add(Me.Label57)
        Me.GroupBox10.Controls.Add(Me.Def_TelescopeAtPark_Alt)
        Me.GroupBox10.Controls.Add(Me.ButtonGetCurrentPosition)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox10, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox10, "")
        Me.GroupBox10.Location = New System.Drawing.Point(6, 7)
        Me.GroupBox10.Name = "GroupBox10"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox10, True)
        Me.GroupBox10.Size = New System.Drawing.Size(213, 157)
        Me.GroupBox10.TabIndex = 89
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Park Sensor"
        '
        'Def_Precision
        '
        Me.Def_Precision.FormattingEnabled = True
        Me.Def_Precision.Items.AddRange(New Object() {"10 degrees", "5 degrees", "2 degrees", "1 degrees", "10 minutes", "1 minutes", "10 seconds", "1 seconds"})
        Me.Def_Precision.Location = New System.Drawing.Point(125, 128)
        Me.Def_Precision.Name = "Def_Precision"
        Me.Def_Precision.Size = New System.Drawing.Size(75, 21)
        Me.Def_Precision.TabIndex = 80
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(7, 128)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(88, 26)
        Me.Label47.TabIndex = 79
        Me.Label47.Text = "Position compare" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "precision"
        '
        'Def_ParkSensorType
        '
        Me.Def_ParkSensorType.FormattingEnabled = True
        Me.Def_ParkSensorType.Items.AddRange(New Object() {"Do not Use AtPark", "ASCOM AtPark", "Telescop Alt Az", "Hardware AtPark Sensor", "TheSky6", "Program AtPark Solution"})
        Me.Def_ParkSensorType.Location = New System.Drawing.Point(9, 19)
        Me.Def_ParkSensorType.Name = "Def_ParkSensorType"
        Me.Def_ParkSensorType.Size = New System.Drawing.Size(191, 21)
        Me.Def_ParkSensorType.TabIndex = 72
        Me.ToolTip1.SetToolTip(Me.Def_ParkSensorType, "Select Park Sensor Type")
        '
        'Def_TelescopeAtPark_Az
        '
        Me.Def_TelescopeAtPark_Az.Location = New System.Drawing.Point(57, 103)
        Me.Def_TelescopeAtPark_Az.Name = "Def_TelescopeAtPark_Az"
        Me.Def_TelescopeAtPark_Az.Size = New System.Drawing.Size(53, 20)
        Me.Def_TelescopeAtPark_Az.TabIndex = 73
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(5, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(153, 13)
        Me.Label1.TabIndex = 78
        Me.Label1.Text = "Teleskope Park Alt/Az position"
        '
        'Label56
        '
        Me.Label56.AutoSize = True
        Me.Label56.Location = New System.Drawing.Point(6, 80)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(42, 13)
        Me.Label56.TabIndex = 75
        Me.Label56.Text = "Altitude"
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(6, 106)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(44, 13)
        Me.Label57.TabIndex = 76
        Me.Label57.Text = "Azimuth"
        '
        'Def_TelescopeAtPark_Alt
        '
        Me.Def_TelescopeAtPark_Alt.Location = New System.Drawing.Point(57, 77)
        Me.Def_TelescopeAtPark_Alt.Name = "Def_TelescopeAtPark_Alt"
        Me.Def_TelescopeAtPark_Alt.Size = New System.Drawing.Size(53, 20)
        Me.Def_TelescopeAtPark_Alt.TabIndex = 74
        '
        'ButtonGetCurrentPosition
        '
        Me.ButtonGetCurrentPosition.Location = New System.Drawing.Point(125, 77)
        Me.ButtonGetCurrentPosition.Name = "ButtonGetCurrentPosition"
        Me.ButtonGetCurrentPosition.Size = New System.Drawing.Size(75, 46)
        Me.ButtonGetCurrentPosition.TabIndex = 77
        Me.ButtonGetCurrentPosition.Text = "Get Current Position"
        Me.ButtonGetCurrentPosition.UseVisualStyleBackColor = True
        '
        'GroupBox15
        '
        Me.GroupBox15.Controls.Add(Me.Label66)
        Me.GroupBox15.Controls.Add(Me.Def_telescopeWakeUpPause)
        Me.GroupBox15.Controls.Add(Me.Label67)
        Me.GroupBox15.Controls.Add(Me.Label69)
        Me.GroupBox15.Controls.Add(Me.Def_Scope_Type)
        Me.GroupBox15.Controls.Add(Me.Def_Sync_Slave)
        Me.GroupBox15.Controls.Add(Me.Label16)
        Me.GroupBox15.Controls.Add(Me.Def_ScopePositionScanInterval)
        Me.GroupBox15.Controls.Add(Me.Label3)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox15, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox15, "")
        Me.GroupBox15.Location = New System.Drawing.Point(229, 7)
        Me.GroupBox15.Name = "GroupBox15"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox15, True)
        Me.GroupBox15.Size = New System.Drawing.Size(199, 157)
        Me.GroupBox15.TabIndex = 88
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Telescope Setup"
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label66.Location = New System.Drawing.Point(183, 48)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(13, 13)
        Me.Label66.TabIndex = 25
        Me.Label66.Text = "s"
        '
        'Def_telescopeWakeUpPause
        '
        Me.Def_telescopeWakeUpPause.Location = New System.Drawing.Point(136, 45)
        Me.Def_telescopeWakeUpPause.Name = "Def_telescopeWakeUpPause"
        Me.Def_telescopeWakeUpPause.Size = New System.Drawing.Size(44, 20)
        Me.Def_telescopeWakeUpPause.TabIndex = 23
        Me.Def_telescopeWakeUpPause.Text = "0"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.Location = New System.Drawing.Point(6, 48)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(120, 13)
        Me.Label67.TabIndex = 24
        Me.Label67.Text = "Scope Wake Up Pause"
        '
        'Label69
        '
        Me.Label69.AutoSize = True
        Me.Label69.Location = New System.Drawing.Point(6, 109)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(65, 13)
        Me.Label69.TabIndex = 22
        Me.Label69.Text = "Scope Type"
        '
        'Def_Scope_Type
        '
        Me.Def_Scope_Type.FormattingEnabled = True
        Me.Def_Scope_Type.Items.AddRange(New Object() {"no Scope", "ASCOM", "TheSky6"})
        Me.Def_Scope_Type.Location = New System.Drawing.Point(77, 105)
        Me.Def_Scope_Type.Name = "Def_Scope_Type"
        Me.Def_Scope_Type.Size = New System.Drawing.Size(103, 21)
        Me.Def_Scope_Type.TabIndex = 21
        '
        'Def_Sync_Slave
        '
        Me.Def_Sync_Slave.AutoSize = True
        Me.Def_Sync_Slave.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Def_Sync_Slave.Location = New System.Drawing.Point(5, 87)
        Me.Def_Sync_Slave.Name = "Def_Sync_Slave"
        Me.Def_Sync_Slave.Size = New System.Drawing.Size(145, 17)
        Me.Def_Sync_Slave.TabIndex = 20
        Me.Def_Sync_Slave.Text = "Slew mode (Sync/Async)"
        Me.Def_Sync_Slave.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label16.Location = New System.Drawing.Point(183, 22)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 19
        Me.Label16.Text = "s"
        '
        'Def_ScopePositionScanInterval
        '
        Me.Def_ScopePositionScanInterval.Location = New System.Drawing.Point(136, 19)
        Me.Def_ScopePositionScanInterval.Name = "Def_ScopePositionScanInterval"
        Me.Def_ScopePositionScanInterval.Size = New System.Drawing.Size(44, 20)
        Me.Def_ScopePositionScanInterval.TabIndex = 17
        Me.Def_ScopePositionScanInterval.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(104, 13)
        Me.Label3.TabIndex = 18
        Me.Label3.Text = "Scope Scan Interval"
        '
        'GroupBox9
        '
        Me.GroupBox9.Controls.Add(Me.ButtonSelectScope)
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox9, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.GroupBox9, "")
        Me.GroupBox9.Location = New System.Drawing.Point(6, 170)
        Me.GroupBox9.Name = "GroupBox9"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox9, True)
        Me.GroupBox9.Size = New System.Drawing.Size(214, 78)
        Me.GroupBox9.TabIndex = 87
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "ASCOM Telescope Chooser"
        '
        'ButtonSelectScope
        '
        Me.ButtonSelectScope.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.ButtonSelectScope.ForeColor = System.Drawing.Color.Maroon
        Me.ButtonSelectScope.Location = New System.Drawing.Point(10, 23)
        Me.ButtonSelectScope.Name = "ButtonSelectScope"
        Me.ButtonSelectScope.Size = New System.Drawing.Size(80, 42)
        Me.ButtonSelectScope.TabIndex = 64
        Me.ButtonSelectScope.Text = "Select Scope"
        Me.ToolTip1.SetToolTip(Me.ButtonSelectScope, "Select Scope in ASCOM Chooser")
        Me.ButtonSelectScope.UseVisualStyleBackColor = True
        '
        'Roof
        '
        Me.Roof.BackColor = System.Drawing.Color.Transparent
        Me.Roof.Controls.Add(Me.GroupBox6)
        Me.Roof.Controls.Add(Me.GroupBox2)
        Me.HelpProvider1.SetHelpKeyword(Me.Roof, "760")
        Me.HelpProvider1.SetHelpNavigator(Me.Roof, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.Roof, "")
        Me.Roof.Location = New System.Drawing.Point(4, 22)
        Me.Roof.Name = "Roof"
        Me.Roof.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.Roof, True)
        Me.Roof.Size = New System.Drawing.Size(440, 269)
        Me.Roof.TabIndex = 0
        Me.Roof.Text = "Roof & Shutter"
        Me.Roof.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Def_UseShutter)
        Me.GroupBox6.Controls.Add(Me.Label74)
        Me.GroupBox6.Controls.Add(Me.Def_MaxShutterOpeningTime)
        Me.GroupBox6.Controls.Add(Me.Label72)
        Me.GroupBox6.Location = New System.Drawing.Point(8, 65)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(220, 81)
        Me.GroupBox6.TabIndex = 85
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Shutter Window Opening Time"
        '
        'Def_UseShutter
        '
        Me.Def_UseShutter.AutoSize = True
        Me.Def_UseShutter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Def_UseShutter.ForeColor = System.Drawing.Color.Maroon
        Me.Def_UseShutter.Location = New System.Drawing.Point(11, 22)
        Me.Def_UseShutter.Name = "Def_UseShutter"
        Me.Def_UseShutter.Size = New System.Drawing.Size(93, 17)
        Me.Def_UseShutter.TabIndex = 83
        Me.Def_UseShutter.Text = "Use Shutter"
        Me.Def_UseShutter.UseVisualStyleBackColor = True
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label74.Location = New System.Drawing.Point(195, 49)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(13, 13)
        Me.Label74.TabIndex = 77
        Me.Label74.Text = "s"
        '
        'Def_MaxShutterOpeningTime
        '
        Me.Def_MaxShutterOpeningTime.Location = New System.Drawing.Point(138, 46)
        Me.Def_MaxShutterOpeningTime.Name = "Def_MaxShutterOpeningTime"
        Me.Def_MaxShutterOpeningTime.Size = New System.Drawing.Size(54, 20)
        Me.Def_MaxShutterOpeningTime.TabIndex = 80
        '
        'Label72
        '
        Me.Label72.AutoSize = True
        Me.Label72.Location = New System.Drawing.Point(8, 49)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(119, 13)
        Me.Label72.TabIndex = 82
        Me.Label72.Text = "Max Shutter Open Time"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Def_MaxRoofOpeningTime)
        Me.GroupBox2.Controls.Add(Me.Label58)
        Me.GroupBox2.Controls.Add(Me.Label73)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(220, 53)
        Me.GroupBox2.TabIndex = 84
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Roof Opening Time"
        '
        'Def_MaxRoofOpeningTime
        '
        Me.Def_MaxRoofOpeningTime.Location = New System.Drawing.Point(138, 19)
        Me.Def_MaxRoofOpeningTime.Name = "Def_MaxRoofOpeningTime"
        Me.Def_MaxRoofOpeningTime.Size = New System.Drawing.Size(54, 20)
        Me.Def_MaxRoofOpeningTime.TabIndex = 79
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.Location = New System.Drawing.Point(7, 22)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(108, 13)
        Me.Label58.TabIndex = 81
        Me.Label58.Text = "Max Roof Open Time"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(238, Byte))
        Me.Label73.Location = New System.Drawing.Point(195, 22)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(13, 13)
        Me.Label73.TabIndex = 78
        Me.Label73.Text = "s"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox_RelaysRole)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage2, "460")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage2, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.TabPage2, "")
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage2, True)
        Me.TabPage2.Size = New System.Drawing.Size(440, 269)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Relays"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox_SensorsRole)
        Me.TabPage3.Controls.Add(Me.GroupBox3)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage3, "470")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage3, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.TabPage3, "")
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage3, True)
        Me.TabPage3.Size = New System.Drawing.Size(440, 269)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Sensors"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox_SensorsRole
        '
        Me.GroupBox_SensorsRole.Controls.Add(Me.Def_Sensor_Role_Number_2_Shutter_Open)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Def_Sensor_Role_Number_1_Scope_At_Park)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Label59)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Label60)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Def_Sensor_Role_Number_5_Roof_Close)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Label61)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Def_Sensor_Role_Number_4_Roof_Open)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Label62)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Def_Sensor_Role_Number_3_Shutter_Close)
        Me.GroupBox_SensorsRole.Controls.Add(Me.Label63)
        Me.HelpProvider1.SetHelpKeyword(Me.GroupBox_SensorsRole, "470")
        Me.HelpProvider1.SetHelpNavigator(Me.GroupBox_SensorsRole, System.Windows.Forms.HelpNavigator.TopicId)
        Me.GroupBox_SensorsRole.Location = New System.Drawing.Point(8, 9)
        Me.GroupBox_SensorsRole.Name = "GroupBox_SensorsRole"
        Me.HelpProvider1.SetShowHelp(Me.GroupBox_SensorsRole, True)
        Me.GroupBox_SensorsRole.Size = New System.Drawing.Size(155, 149)
        Me.GroupBox_SensorsRole.TabIndex = 64
        Me.GroupBox_SensorsRole.TabStop = False
        Me.GroupBox_SensorsRole.Text = "Role for Sensors Number"
        '
        'Def_Sensor_Role_Number_2_Shutter_Open
        '
        Me.Def_Sensor_Role_Number_2_Shutter_Open.Location = New System.Drawing.Point(113, 45)
        Me.Def_Sensor_Role_Number_2_Shutter_Open.Name = "Def_Sensor_Role_Number_2_Shutter_Open"
        Me.Def_Sensor_Role_Number_2_Shutter_Open.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_2_Shutter_Open.TabIndex = 1
        Me.Def_Sensor_Role_Number_2_Shutter_Open.Text = "2"
        '
        'Def_Sensor_Role_Number_1_Scope_At_Park
        '
        Me.Def_Sensor_Role_Number_1_Scope_At_Park.Location = New System.Drawing.Point(113, 19)
        Me.Def_Sensor_Role_Number_1_Scope_At_Park.Name = "Def_Sensor_Role_Number_1_Scope_At_Park"
        Me.Def_Sensor_Role_Number_1_Scope_At_Park.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_1_Scope_At_Park.TabIndex = 0
        Me.Def_Sensor_Role_Number_1_Scope_At_Park.Text = "1"
        '
        'Label59
        '
        Me.Label59.AutoSize = True
        Me.Label59.Location = New System.Drawing.Point(7, 22)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(42, 13)
        Me.Label59.TabIndex = 2
        Me.Label59.Text = "At Park"
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.Location = New System.Drawing.Point(7, 48)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(59, 13)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Roof Open"
        '
        'Def_Sensor_Role_Number_5_Roof_Close
        '
        Me.Def_Sensor_Role_Number_5_Roof_Close.Location = New System.Drawing.Point(113, 123)
        Me.Def_Sensor_Role_Number_5_Roof_Close.Name = "Def_Sensor_Role_Number_5_Roof_Close"
        Me.Def_Sensor_Role_Number_5_Roof_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_5_Roof_Close.TabIndex = 4
        Me.Def_Sensor_Role_Number_5_Roof_Close.Text = "5"
        '
        'Label61
        '
        Me.Label61.AutoSize = True
        Me.Label61.Location = New System.Drawing.Point(7, 126)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(70, 13)
        Me.Label61.TabIndex = 5
        Me.Label61.Text = "Shutter Close"
        '
        'Def_Sensor_Role_Number_4_Roof_Open
        '
        Me.Def_Sensor_Role_Number_4_Roof_Open.Location = New System.Drawing.Point(113, 97)
        Me.Def_Sensor_Role_Number_4_Roof_Open.Name = "Def_Sensor_Role_Number_4_Roof_Open"
        Me.Def_Sensor_Role_Number_4_Roof_Open.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_4_Roof_Open.TabIndex = 4
        Me.Def_Sensor_Role_Number_4_Roof_Open.Text = "4"
        '
        'Label62
        '
        Me.Label62.AutoSize = True
        Me.Label62.Location = New System.Drawing.Point(7, 100)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(70, 13)
        Me.Label62.TabIndex = 5
        Me.Label62.Text = "Shutter Open"
        '
        'Def_Sensor_Role_Number_3_Shutter_Close
        '
        Me.Def_Sensor_Role_Number_3_Shutter_Close.Location = New System.Drawing.Point(113, 71)
        Me.Def_Sensor_Role_Number_3_Shutter_Close.Name = "Def_Sensor_Role_Number_3_Shutter_Close"
        Me.Def_Sensor_Role_Number_3_Shutter_Close.Size = New System.Drawing.Size(28, 20)
        Me.Def_Sensor_Role_Number_3_Shutter_Close.TabIndex = 4
        Me.Def_Sensor_Role_Number_3_Shutter_Close.Text = "3"
        '
        'Label63
        '
        Me.Label63.AutoSize = True
        Me.Label63.Location = New System.Drawing.Point(7, 74)
        Me.Label63.Name = "Label63"
        Me.Label63.Size = New System.Drawing.Size(59, 13)
        Me.Label63.TabIndex = 5
        Me.Label63.Text = "Roof Close"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.GroupBox11)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage5, "770")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage5, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.TabPage5, "")
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage5, True)
        Me.TabPage5.Size = New System.Drawing.Size(440, 269)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "Ftp"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'GroupBox11
        '
        Me.GroupBox11.Controls.Add(Me.ftpImageTimeStamp)
        Me.GroupBox11.Controls.Add(Me.Label2)
        Me.GroupBox11.Controls.Add(Me.Label4)
        Me.GroupBox11.Controls.Add(Me.FtpImageCaptionY)
        Me.GroupBox11.Controls.Add(Me.FtpImageCaptionX)
        Me.GroupBox11.Controls.Add(Me.Label5)
        Me.GroupBox11.Controls.Add(Me.FtpImageCaption)
        Me.GroupBox11.Controls.Add(Me.QualCCD)
        Me.GroupBox11.Controls.Add(Me.QualWebCam)
        Me.GroupBox11.Controls.Add(Me.Label6)
        Me.GroupBox11.Controls.Add(Me.QualDeskTop)
        Me.GroupBox11.Controls.Add(Me.HighCCD)
        Me.GroupBox11.Controls.Add(Me.WidthCCD)
        Me.GroupBox11.Controls.Add(Me.HighWebCam)
        Me.GroupBox11.Controls.Add(Me.WidthWebCam)
        Me.GroupBox11.Controls.Add(Me.Label7)
        Me.GroupBox11.Controls.Add(Me.Label8)
        Me.GroupBox11.Controls.Add(Me.HighDeskTop)
        Me.GroupBox11.Controls.Add(Me.WidthDeskTop)
        Me.GroupBox11.Controls.Add(Me.Label9)
        Me.GroupBox11.Controls.Add(Me.FtpStatusTxtFileName)
        Me.GroupBox11.Controls.Add(Me.Label10)
        Me.GroupBox11.Controls.Add(Me.ftpCCDFileName)
        Me.GroupBox11.Controls.Add(Me.Label11)
        Me.GroupBox11.Controls.Add(Me.ftpWebCamFileName)
        Me.GroupBox11.Controls.Add(Me.Label12)
        Me.GroupBox11.Controls.Add(Me.ftpDesktopFileName)
        Me.GroupBox11.Controls.Add(Me.Label13)
        Me.GroupBox11.Controls.Add(Me.FtpInterval)
        Me.GroupBox11.Controls.Add(Me.Label14)
        Me.GroupBox11.Controls.Add(Me.ftpPassword)
        Me.GroupBox11.Controls.Add(Me.Label15)
        Me.GroupBox11.Controls.Add(Me.ftpUsername)
        Me.GroupBox11.Controls.Add(Me.Label38)
        Me.GroupBox11.Controls.Add(Me.ftpAdress)
        Me.GroupBox11.Location = New System.Drawing.Point(8, 6)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Size = New System.Drawing.Size(378, 258)
        Me.GroupBox11.TabIndex = 7
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Ftp Config"
        '
        'ftpImageTimeStamp
        '
        Me.ftpImageTimeStamp.AutoSize = True
        Me.ftpImageTimeStamp.Location = New System.Drawing.Point(260, 204)
        Me.ftpImageTimeStamp.Name = "ftpImageTimeStamp"
        Me.ftpImageTimeStamp.Size = New System.Drawing.Size(101, 17)
        Me.ftpImageTimeStamp.TabIndex = 34
        Me.ftpImageTimeStamp.Text = "add Time stamp"
        Me.ftpImageTimeStamp.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(316, 230)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(14, 13)
        Me.Label2.TabIndex = 33
        Me.Label2.Text = "Y"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(257, 230)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(14, 13)
        Me.Label4.TabIndex = 32
        Me.Label4.Text = "X"
        '
        'FtpImageCaptionY
        '
        Me.FtpImageCaptionY.Location = New System.Drawing.Point(337, 227)
        Me.FtpImageCaptionY.Name = "FtpImageCaptionY"
        Me.FtpImageCaptionY.Size = New System.Drawing.Size(33, 20)
        Me.FtpImageCaptionY.TabIndex = 31
        '
        'FtpImageCaptionX
        '
        Me.FtpImageCaptionX.Location = New System.Drawing.Point(277, 227)
        Me.FtpImageCaptionX.Name = "FtpImageCaptionX"
        Me.FtpImageCaptionX.Size = New System.Drawing.Size(33, 20)
        Me.FtpImageCaptionX.TabIndex = 30
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 230)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(74, 13)
        Me.Label5.TabIndex = 29
        Me.Label5.Text = "Image caption"
        '
        'FtpImageCaption
        '
        Me.FtpImageCaption.Location = New System.Drawing.Point(107, 227)
        Me.FtpImageCaption.Name = "FtpImageCaption"
        Me.FtpImageCaption.Size = New System.Drawing.Size(146, 20)
        Me.FtpImageCaption.TabIndex = 28
        '
        'QualCCD
        '
        Me.QualCCD.Location = New System.Drawing.Point(337, 175)
        Me.QualCCD.Name = "QualCCD"
        Me.QualCCD.Size = New System.Drawing.Size(33, 20)
        Me.QualCCD.TabIndex = 27
        '
        'QualWebCam
        '
        Me.QualWebCam.Location = New System.Drawing.Point(337, 149)
        Me.QualWebCam.Name = "QualWebCam"
        Me.QualWebCam.Size = New System.Drawing.Size(33, 20)
        Me.QualWebCam.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(334, 104)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Qual."
        '
        'QualDeskTop
        '
        Me.QualDeskTop.Location = New System.Drawing.Point(337, 123)
        Me.QualDeskTop.Name = "QualDeskTop"
        Me.QualDeskTop.Size = New System.Drawing.Size(33, 20)
        Me.QualDeskTop.TabIndex = 24
        '
        'HighCCD
        '
        Me.HighCCD.Location = New System.Drawing.Point(298, 175)
        Me.HighCCD.Name = "HighCCD"
        Me.HighCCD.Size = New System.Drawing.Size(33, 20)
        Me.HighCCD.TabIndex = 23
        '
        'WidthCCD
        '
        Me.WidthCCD.Location = New System.Drawing.Point(259, 175)
        Me.WidthCCD.Name = "WidthCCD"
        Me.WidthCCD.Size = New System.Drawing.Size(33, 20)
        Me.WidthCCD.TabIndex = 22
        '
        'HighWebCam
        '
        Me.HighWebCam.Location = New System.Drawing.Point(298, 149)
        Me.HighWebCam.Name = "HighWebCam"
        Me.HighWebCam.Size = New System.Drawing.Size(33, 20)
        Me.HighWebCam.TabIndex = 21
        '
        'WidthWebCam
        '
        Me.WidthWebCam.Location = New System.Drawing.Point(259, 149)
        Me.WidthWebCam.Name = "WidthWebCam"
        Me.WidthWebCam.Size = New System.Drawing.Size(33, 20)
        Me.WidthWebCam.TabIndex = 20
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(295, 104)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Height"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(254, 104)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(35, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Width"
        '
        'HighDeskTop
        '
        Me.HighDeskTop.Location = New System.Drawing.Point(298, 123)
        Me.HighDeskTop.Name = "HighDeskTop"
        Me.HighDeskTop.Size = New System.Drawing.Size(33, 20)
        Me.HighDeskTop.TabIndex = 17
        '
        'WidthDeskTop
        '
        Me.WidthDeskTop.Location = New System.Drawing.Point(259, 123)
        Me.WidthDeskTop.Name = "WidthDeskTop"
        Me.WidthDeskTop.Size = New System.Drawing.Size(33, 20)
        Me.WidthDeskTop.TabIndex = 16
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(6, 204)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(82, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Status file name"
        '
        'FtpStatusTxtFileName
        '
        Me.FtpStatusTxtFileName.Location = New System.Drawing.Point(107, 201)
        Me.FtpStatusTxtFileName.Name = "FtpStatusTxtFileName"
        Me.FtpStatusTxtFileName.Size = New System.Drawing.Size(146, 20)
        Me.FtpStatusTxtFileName.TabIndex = 14
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(6, 178)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 13)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "CCD file name"
        '
        'ftpCCDFileName
        '
        Me.ftpCCDFileName.Location = New System.Drawing.Point(107, 175)
        Me.ftpCCDFileName.Name = "ftpCCDFileName"
        Me.ftpCCDFileName.Size = New System.Drawing.Size(146, 20)
        Me.ftpCCDFileName.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(6, 152)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(96, 13)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "WebCam file name"
        '
        'ftpWebCamFileName
        '
        Me.ftpWebCamFileName.Location = New System.Drawing.Point(107, 149)
        Me.ftpWebCamFileName.Name = "ftpWebCamFileName"
        Me.ftpWebCamFileName.Size = New System.Drawing.Size(146, 20)
        Me.ftpWebCamFileName.TabIndex = 10
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(6, 126)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 13)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "DeskTop file name"
        '
        'ftpDesktopFileName
        '
        Me.ftpDesktopFileName.Location = New System.Drawing.Point(107, 123)
        Me.ftpDesktopFileName.Name = "ftpDesktopFileName"
        Me.ftpDesktopFileName.Size = New System.Drawing.Size(146, 20)
        Me.ftpDesktopFileName.TabIndex = 8
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(6, 100)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(56, 13)
        Me.Label13.TabIndex = 7
        Me.Label13.Text = "Interval (s)"
        '
        'FtpInterval
        '
        Me.FtpInterval.Location = New System.Drawing.Point(107, 97)
        Me.FtpInterval.Name = "FtpInterval"
        Me.FtpInterval.Size = New System.Drawing.Size(33, 20)
        Me.FtpInterval.TabIndex = 6
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(6, 74)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(53, 13)
        Me.Label14.TabIndex = 5
        Me.Label14.Text = "Password"
        '
        'ftpPassword
        '
        Me.ftpPassword.Location = New System.Drawing.Point(107, 71)
        Me.ftpPassword.Name = "ftpPassword"
        Me.ftpPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.ftpPassword.Size = New System.Drawing.Size(224, 20)
        Me.ftpPassword.TabIndex = 4
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(6, 48)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(57, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "UserName"
        '
        'ftpUsername
        '
        Me.ftpUsername.Location = New System.Drawing.Point(107, 45)
        Me.ftpUsername.Name = "ftpUsername"
        Me.ftpUsername.Size = New System.Drawing.Size(224, 20)
        Me.ftpUsername.TabIndex = 2
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(6, 22)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(42, 13)
        Me.Label38.TabIndex = 1
        Me.Label38.Text = "Adress:"
        '
        'ftpAdress
        '
        Me.ftpAdress.Location = New System.Drawing.Point(107, 19)
        Me.ftpAdress.Name = "ftpAdress"
        Me.ftpAdress.Size = New System.Drawing.Size(224, 20)
        Me.ftpAdress.TabIndex = 0
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.GroupBox13)
        Me.TabPage6.Controls.Add(Me.GroupBox17)
        Me.TabPage6.Controls.Add(Me.GroupBox12)
        Me.HelpProvider1.SetHelpKeyword(Me.TabPage6, "780")
        Me.HelpProvider1.SetHelpNavigator(Me.TabPage6, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me.TabPage6, "")
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.HelpProvider1.SetShowHelp(Me.TabPage6, True)
        Me.TabPage6.Size = New System.Drawing.Size(440, 269)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "Monitor"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'GroupBox13
        '
        Me.GroupBox13.Controls.Add(Me.s_Ftp_CCD)
        Me.GroupBox13.Controls.Add(Me.s_Ftp_Desktop)
        Me.GroupBox13.Controls.Add(Me.s_Ftp_WebCam)
        Me.GroupBox13.Controls.Add(Me.s_Ftp_Status)
        Me.GroupBox13.Location = New System.Drawing.Point(275, 110)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Size = New System.Drawing.Size(160, 129)
        Me.GroupBox13.TabIndex = 102
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Ftp Send"
        '
        's_Ftp_CCD
        '
        Me.s_Ftp_CCD.AutoSize = True
        Me.s_Ftp_CCD.Checked = True
        Me.s_Ftp_CCD.CheckState = System.Windows.Forms.CheckState.Checked
        Me.s_Ftp_CCD.Location = New System.Drawing.Point(6, 75)
        Me.s_Ftp_CCD.Name = "s_Ftp_CCD"
        Me.s_Ftp_CCD.Size = New System.Drawing.Size(48, 17)
        Me.s_Ftp_CCD.TabIndex = 3
        Me.s_Ftp_CCD.Text = "CCD"
        Me.s_Ftp_CCD.UseVisualStyleBackColor = True
        '
        's_Ftp_Desktop
        '
        Me.s_Ftp_Desktop.AutoSize = True
        Me.s_Ftp_Desktop.Checked = True
        Me.s_Ftp_Desktop.CheckState = System.Windows.Forms.CheckState.Checked
        Me.s_Ftp_Desktop.Location = New System.Drawing.Point(6, 23)
        Me.s_Ftp_Desktop.Name = "s_Ftp_Desktop"
        Me.s_Ftp_Desktop.Size = New System.Drawing.Size(66, 17)
        Me.s_Ftp_Desktop.TabIndex = 2
        Me.s_Ftp_Desktop.Text = "Desktop"
        Me.s_Ftp_Desktop.UseVisualStyleBackColor = True
        '
        's_Ftp_WebCam
        '
        Me.s_Ftp_WebCam.AutoSize = True
        Me.s_Ftp_WebCam.Checked = True
        Me.s_Ftp_WebCam.CheckState = System.Windows.Forms.CheckState.Checked
        Me.s_Ftp_WebCam.Location = New System.Drawing.Point(6, 49)
        Me.s_Ftp_WebCam.Name = "s_Ftp_WebCam"
        Me.s_Ftp_WebCam.Size = New System.Drawing.Size(70, 17)
        Me.s_Ftp_WebCam.TabIndex = 1
        Me.s_Ftp_WebCam.Text = "WebCam"
        Me.s_Ftp_WebCam.UseVisualStyleBackColor = True
        '
        's_Ftp_Status
        '
        Me.s_Ftp_Status.AutoSize = True
        Me.s_Ftp_Status.Checked = True
        Me.s_Ftp_Status.CheckState = System.Windows.Forms.CheckState.Checked
        Me.s_Ftp_Status.Location = New System.Drawing.Point(6, 101)
        Me.s_Ftp_Status.Name = "s_Ftp_Status"
        Me.s_Ftp_Status.Size = New System.Drawing.Size(56, 17)
        Me.s_Ftp_Status.TabIndex = 0
        Me.s_Ftp_Status.Text = "Status"
        Me.s_Ftp_Status.UseVisualStyleBackColor = True
        '
        'GroupBox17
        '
        Me.GroupBox17.Controls.Add(Me.Label39)
        Me.GroupBox17.Controls.Add(Me.Label42)
        Me.GroupBox17.Controls.Add(Me.tempStatusFileName)
        Me.GroupBox17.Controls.Add(Me.tempDeckTopFilename)
        Me.GroupBox17.Controls.Add(Me.Label40)
        Me.GroupBox17.Controls.Add(Me.tempWebCamFileName)
        Me.GroupBox17.Controls.Add(Me.tempCCDFilename)
        Me.GroupBox17.Controls.Add(Me.Label41)
        Me.GroupBox17.Location = New System.Drawing.Point(6, 110)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Size = New System.Drawing.Size(259, 129)
        Me.GroupBox17.TabIndex = 18
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Monitor Files Names"
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(6, 101)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(82, 13)
        Me.Label39.TabIndex = 15
        Me.Label39.Text = "Status file name"
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(6, 23)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(96, 13)
        Me.Label42.TabIndex = 9
        Me.Label42.Text = "DeskTop file name"
        '
        'tempStatusFileName
        '
        Me.tempStatusFileName.Location = New System.Drawing.Point(107, 98)
        Me.tempStatusFileName.Name = "tempStatusFileName"
        Me.tempStatusFileName.Size = New System.Drawing.Size(146, 20)
        Me.tempStatusFileName.TabIndex = 14
        '
        'tempDeckTopFilename
        '
        Me.tempDeckTopFilename.Location = New System.Drawing.Point(107, 20)
        Me.tempDeckTopFilename.Name = "tempDeckTopFilename"
        Me.tempDeckTopFilename.Size = New System.Drawing.Size(146, 20)
        Me.tempDeckTopFilename.TabIndex = 8
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(6, 75)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(74, 13)
        Me.Label40.TabIndex = 13
        Me.Label40.Text = "CCD file name"
        '
        'tempWebCamFileName
        '
        Me.tempWebCamFileName.Location = New System.Drawing.Point(107, 46)
        Me.tempWebCamFileName.Name = "tempWebCamFileName"
        Me.tempWebCamFileName.Size = New System.Drawing.Size(146, 20)
        Me.tempWebCamFileName.TabIndex = 10
        '
        'tempCCDFilename
        '
        Me.tempCCDFilename.Location = New System.Drawing.Point(107, 72)
        Me.tempCCDFilename.Name = "tempCCDFilename"
        Me.tempCCDFilename.Size = New System.Drawing.Size(146, 20)
        Me.tempCCDFilename.TabIndex = 12
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(6, 49)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(96, 13)
        Me.Label41.TabIndex = 11
        Me.Label41.Text = "WebCam file name"
        '
        'GroupBox12
        '
        Me.GroupBox12.Controls.Add(Me.Label43)
        Me.GroupBox12.Controls.Add(Me.MonitorInterval)
        Me.GroupBox12.Controls.Add(Me.Label64)
        Me.GroupBox12.Controls.Add(Me.tempCcdBmpFileName)
        Me.GroupBox12.Controls.Add(Me.Label65)
        Me.GroupBox12.Controls.Add(Me.TempPath)
        Me.GroupBox12.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Size = New System.Drawing.Size(259, 97)
        Me.GroupBox12.TabIndex = 17
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Monitor Config"
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(5, 70)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(56, 13)
        Me.Label43.TabIndex = 7
        Me.Label43.Text = "Interval (s)"
        '
        'MonitorInterval
        '
        Me.MonitorInterval.Location = New System.Drawing.Point(106, 67)
        Me.MonitorInterval.Name = "MonitorInterval"
        Me.MonitorInterval.Size = New System.Drawing.Size(51, 20)
        Me.MonitorInterval.TabIndex = 6
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.Location = New System.Drawing.Point(5, 44)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(93, 13)
        Me.Label64.TabIndex = 5
        Me.Label64.Text = "Maxim Temp BMP"
        '
        'tempCcdBmpFileName
        '
        Me.tempCcdBmpFileName.Location = New System.Drawing.Point(106, 41)
        Me.tempCcdBmpFileName.Name = "tempCcdBmpFileName"
        Me.tempCcdBmpFileName.Size = New System.Drawing.Size(146, 20)
        Me.tempCcdBmpFileName.TabIndex = 4
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.Location = New System.Drawing.Point(5, 18)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(59, 13)
        Me.Label65.TabIndex = 3
        Me.Label65.Text = "Temp Path"
        '
        'TempPath
        '
        Me.TempPath.Location = New System.Drawing.Point(106, 15)
        Me.TempPath.Name = "TempPath"
        Me.TempPath.Size = New System.Drawing.Size(146, 20)
        Me.TempPath.TabIndex = 2
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(7, 204)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(37, 13)
        Me.Label48.TabIndex = 7
        Me.Label48.Text = "Free-2"
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(7, 178)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(37, 13)
        Me.Label49.TabIndex = 7
        Me.Label49.Text = "Free-1"
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(7, 152)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(65, 13)
        Me.Label50.TabIndex = 7
        Me.Label50.Text = "CCD On/Off"
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(7, 22)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(83, 13)
        Me.Label51.TabIndex = 2
        Me.Label51.Text = "Rotation On/Off"
        '
        'Label52
        '
        Me.Label52.AutoSize = True
        Me.Label52.Location = New System.Drawing.Point(7, 48)
        Me.Label52.Name = "Label52"
        Me.Label52.Size = New System.Drawing.Size(98, 13)
        Me.Label52.TabIndex = 3
        Me.Label52.Text = "Rotation CW/CCW"
        '
        'Label53
        '
        Me.Label53.AutoSize = True
        Me.Label53.Location = New System.Drawing.Point(7, 126)
        Me.Label53.Name = "Label53"
        Me.Label53.Size = New System.Drawing.Size(87, 13)
        Me.Label53.TabIndex = 5
        Me.Label53.Text = "Teleskop On/Off"
        '
        'Label54
        '
        Me.Label54.AutoSize = True
        Me.Label54.Location = New System.Drawing.Point(7, 100)
        Me.Label54.Name = "Label54"
        Me.Label54.Size = New System.Drawing.Size(91, 13)
        Me.Label54.TabIndex = 5
        Me.Label54.Text = "Shutter Up/Down"
        '
        'Label55
        '
        Me.Label55.AutoSize = True
        Me.Label55.Location = New System.Drawing.Point(7, 74)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(77, 13)
        Me.Label55.TabIndex = 5
        Me.Label55.Text = "Shutter On/Off"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "C:\Program Files\Common Files\ASCOM\Dome\SolviRa\Help\MiveViaRo" & _
            "llOffRoofUsb.chm"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackgroundImage = My.Resources.Resources.MiveVia_Logo_Male
        Me.PictureBox1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox1.Location = New System.Drawing.Point(5, 296)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(170, 54)
        Me.PictureBox1.TabIndex = 67
        Me.PictureBox1.TabStop = False
        '
        'Config
        '
        Me.AcceptButton = Me.ButtonSaveSettings
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Button_Exit
        Me.ClientSize = New System.Drawing.Size(456, 352)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.Button_Exit)
        Me.Controls.Add(Me.Button_RestoreDefault)
        Me.Controls.Add(Me.ButtonSaveSettings)
        Me.HelpProvider1.SetHelpKeyword(Me, "300")
        Me.HelpProvider1.SetHelpNavigator(Me, System.Windows.Forms.HelpNavigator.TopicId)
        Me.HelpProvider1.SetHelpString(Me, "")
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Config"
        Me.HelpProvider1.SetShowHelp(Me, True)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Tag = "ScanFreq"
        Me.Text = "Config"
        Me.TopMost = True
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox_RelaysRole.ResumeLayout(False)
        Me.GroupBox_RelaysRole.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.Program.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.Telescope.ResumeLayout(False)
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.GroupBox9.ResumeLayout(False)
        Me.Roof.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox_SensorsRole.ResumeLayout(False)
        Me.GroupBox_SensorsRole.PerformLayout()
        Me.TabPage5.ResumeLayout(False)
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
