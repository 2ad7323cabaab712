Partial Class Monitor
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.RoofImage = New System.Windows.Forms.PictureBox
        Me.RoofStateBigLabel = New System.Windows.Forms.Label
        Me.CurrentRoofStatus = New System.Windows.Forms.Label
        Me.ShutterStateLabel = New System.Windows.Forms.Label
        Me.ButtonMinMaxInterface = New System.Windows.Forms.Button
        Me.ButtonTopMost = New System.Windows.Forms.Button
        Me.RoofProgressBar = New System.Windows.Forms.ProgressBar
        Me.TelescopeIco = New System.Windows.Forms.PictureBox
        Me.CCDCameraIco = New System.Windows.Forms.PictureBox
        Me.LightIco = New System.Windows.Forms.PictureBox
        Me.FanIco = New System.Windows.Forms.PictureBox
        Me.ButtonRoofOpen = New System.Windows.Forms.Button
        Me.ButtonRoofStop = New System.Windows.Forms.Button
        Me.ButtonRoofClose = New System.Windows.Forms.Button
        Me.ButtonShuterOn = New System.Windows.Forms.Button
        Me.ButtonShuterStop = New System.Windows.Forms.Button
        Me.ButtonShuterOff = New System.Windows.Forms.Button
        Me.Observatory = New System.Windows.Forms.Button
        Me.ButtonOnOff_All = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TelescopeAlt = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TelescopeAz = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.TelescopeRa = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.TelescopeDec = New System.Windows.Forms.Label
        Me.TelescopeAtPark = New System.Windows.Forms.Label
        Me.ButtonTelescopeConnect = New System.Windows.Forms.Button
        Me.ButtonTelescopeHome = New System.Windows.Forms.Button
        Me.ButtonTelescopePark = New System.Windows.Forms.Button
        Me.Timer_Label = New System.Windows.Forms.Label
        Me.Test = New System.Windows.Forms.Label
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Relay1 = New System.Windows.Forms.CheckBox
        Me.Label_Relay1 = New System.Windows.Forms.Label
        Me.Relay2 = New System.Windows.Forms.CheckBox
        Me.Label_Relay2 = New System.Windows.Forms.Label
        Me.Relay3 = New System.Windows.Forms.CheckBox
        Me.Label_Relay3 = New System.Windows.Forms.Label
        Me.Relay4 = New System.Windows.Forms.CheckBox
        Me.Label_Relay4 = New System.Windows.Forms.Label
        Me.Relay5 = New System.Windows.Forms.CheckBox
        Me.Label_Relay5 = New System.Windows.Forms.Label
        Me.Relay6 = New System.Windows.Forms.CheckBox
        Me.Label_Relay6 = New System.Windows.Forms.Label
        Me.Relay7 = New System.Windows.Forms.CheckBox
        Me.Label_Relay7 = New System.Windows.Forms.Label
        Me.Relay8 = New System.Windows.Forms.CheckBox
        Me.Label_Relay8 = New System.Windows.Forms.Label
        Me.GroupBox5 = New System.Windows.Forms.GroupBox
        Me.Sensor1 = New System.Windows.Forms.CheckBox
        Me.Sensor1_Label = New System.Windows.Forms.Label
        Me.Sensor2 = New System.Windows.Forms.CheckBox
        Me.Sensor2_Label = New System.Windows.Forms.Label
        Me.Sensor3 = New System.Windows.Forms.CheckBox
        Me.Sensor3_Label = New System.Windows.Forms.Label
        Me.Sensor4 = New System.Windows.Forms.CheckBox
        Me.Sensor4_Label = New System.Windows.Forms.Label
        Me.Sensor5 = New System.Windows.Forms.CheckBox
        Me.Sensor5_Label = New System.Windows.Forms.Label
        Me.Logo = New System.Windows.Forms.PictureBox
        Me.AscomButton = New System.Windows.Forms.Button
        Me.button_Config = New System.Windows.Forms.Button
        Me.ButtonExit = New System.Windows.Forms.Button
        Me.PreviewBox = New System.Windows.Forms.GroupBox
        Me.view_select = New System.Windows.Forms.ComboBox
        Me.CapturePicture = New System.Windows.Forms.PictureBox
        Me.MaxImFileName = New System.Windows.Forms.Label
        Me.WebCamOnOff = New System.Windows.Forms.CheckBox
        Me.WebCamPreview = New System.Windows.Forms.PictureBox
        Me.GroupBox6 = New System.Windows.Forms.GroupBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label_Status_Observatory = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label_Status_Telescop = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label_Status_Camera = New System.Windows.Forms.Label
        Me.GroupBox9 = New System.Windows.Forms.GroupBox
        Me.Label_ObjectName = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label_ObjRa = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label_ObjDec = New System.Windows.Forms.Label
        Me.GroupBox_Log = New System.Windows.Forms.GroupBox
        Me.Label_Log = New System.Windows.Forms.Label
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Config_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.OnOffAll_ToolStripMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ObservatoryStartStopToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.Exit_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RoofToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RoofOpen_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RoofClose_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.RoofStop_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterOpen_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterClose_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ShutterStop_ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MonitorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuItem_MonitorStartStop = New System.Windows.Forms.ToolStripMenuItem
        Me.FtpStartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.MenuItem_Ftp_Now = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MiveViaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.ToolStripMonitorStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripFtpStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.CurrentUploadStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.MonitorTimer = New System.Windows.Forms.Timer(Me.components)
        Me.FtpTimer = New System.Windows.Forms.Timer(Me.components)
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'GroupBox3
        '
        Me.GroupBox3.Location = New System.Drawing.Point(3, 26)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(208, 120)
        Me.GroupBox3.Text = "Roof"
        Me.Controls.Add(Me.GroupBox3)
        '
        'RoofImage
        '
        Me.RoofImage.Location = New System.Drawing.Point(6, 16)
        Me.RoofImage.Name = "RoofImage"
        Me.RoofImage.Size = New System.Drawing.Size(70, 55)
        Me.RoofImage.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.RoofImage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.GroupBox3.Controls.Add(Me.RoofImage)
        '
        'RoofStateBigLabel
        '
        Me.RoofStateBigLabel.Location = New System.Drawing.Point(80, 14)
        Me.RoofStateBigLabel.Name = "RoofStateBigLabel"
        Me.RoofStateBigLabel.Size = New System.Drawing.Size(96, 22)
        Me.RoofStateBigLabel.Text = "Roof"
        Me.RoofStateBigLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox3.Controls.Add(Me.RoofStateBigLabel)
        '
        'CurrentRoofStatus
        '
        Me.CurrentRoofStatus.Location = New System.Drawing.Point(80, 38)
        Me.CurrentRoofStatus.Name = "CurrentRoofStatus"
        Me.CurrentRoofStatus.Size = New System.Drawing.Size(96, 15)
        Me.CurrentRoofStatus.Text = ""
        Me.GroupBox3.Controls.Add(Me.CurrentRoofStatus)
        '
        'ShutterStateLabel
        '
        Me.ShutterStateLabel.Location = New System.Drawing.Point(80, 54)
        Me.ShutterStateLabel.Name = "ShutterStateLabel"
        Me.ShutterStateLabel.Size = New System.Drawing.Size(96, 15)
        Me.ShutterStateLabel.Text = ""
        Me.GroupBox3.Controls.Add(Me.ShutterStateLabel)
        '
        'ButtonMinMaxInterface
        '
        Me.ButtonMinMaxInterface.Location = New System.Drawing.Point(180, 14)
        Me.ButtonMinMaxInterface.Name = "ButtonMinMaxInterface"
        Me.ButtonMinMaxInterface.Size = New System.Drawing.Size(22, 22)
        Me.ButtonMinMaxInterface.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.ButtonMinMaxInterface)
        '
        'ButtonTopMost
        '
        Me.ButtonTopMost.Location = New System.Drawing.Point(180, 40)
        Me.ButtonTopMost.Name = "ButtonTopMost"
        Me.ButtonTopMost.Size = New System.Drawing.Size(22, 22)
        Me.ButtonTopMost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.ButtonTopMost)
        '
        'RoofProgressBar
        '
        Me.RoofProgressBar.Location = New System.Drawing.Point(6, 75)
        Me.RoofProgressBar.Name = "RoofProgressBar"
        Me.RoofProgressBar.Size = New System.Drawing.Size(196, 8)
        Me.GroupBox3.Controls.Add(Me.RoofProgressBar)
        '
        'TelescopeIco
        '
        Me.TelescopeIco.Location = New System.Drawing.Point(6, 87)
        Me.TelescopeIco.Name = "TelescopeIco"
        Me.TelescopeIco.Size = New System.Drawing.Size(28, 28)
        Me.TelescopeIco.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.TelescopeIco)
        '
        'CCDCameraIco
        '
        Me.CCDCameraIco.Location = New System.Drawing.Point(40, 87)
        Me.CCDCameraIco.Name = "CCDCameraIco"
        Me.CCDCameraIco.Size = New System.Drawing.Size(28, 28)
        Me.CCDCameraIco.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.CCDCameraIco)
        '
        'LightIco
        '
        Me.LightIco.Location = New System.Drawing.Point(74, 87)
        Me.LightIco.Name = "LightIco"
        Me.LightIco.Size = New System.Drawing.Size(28, 28)
        Me.LightIco.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.LightIco)
        '
        'FanIco
        '
        Me.FanIco.Location = New System.Drawing.Point(108, 87)
        Me.FanIco.Name = "FanIco"
        Me.FanIco.Size = New System.Drawing.Size(28, 28)
        Me.FanIco.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GroupBox3.Controls.Add(Me.FanIco)
        '
        'ButtonRoofOpen
        '
        Me.ButtonRoofOpen.Location = New System.Drawing.Point(3, 150)
        Me.ButtonRoofOpen.Name = "ButtonRoofOpen"
        Me.ButtonRoofOpen.Size = New System.Drawing.Size(68, 23)
        Me.ButtonRoofOpen.Text = "Roof Open"
        Me.Controls.Add(Me.ButtonRoofOpen)
        '
        'ButtonRoofStop
        '
        Me.ButtonRoofStop.Location = New System.Drawing.Point(73, 150)
        Me.ButtonRoofStop.Name = "ButtonRoofStop"
        Me.ButtonRoofStop.Size = New System.Drawing.Size(68, 23)
        Me.ButtonRoofStop.Text = "Roof Stop"
        Me.Controls.Add(Me.ButtonRoofStop)
        '
        'ButtonRoofClose
        '
        Me.ButtonRoofClose.Location = New System.Drawing.Point(143, 150)
        Me.ButtonRoofClose.Name = "ButtonRoofClose"
        Me.ButtonRoofClose.Size = New System.Drawing.Size(68, 23)
        Me.ButtonRoofClose.Text = "Roof Close"
        Me.Controls.Add(Me.ButtonRoofClose)
        '
        'ButtonShuterOn
        '
        Me.ButtonShuterOn.Location = New System.Drawing.Point(3, 175)
        Me.ButtonShuterOn.Name = "ButtonShuterOn"
        Me.ButtonShuterOn.Size = New System.Drawing.Size(68, 23)
        Me.ButtonShuterOn.Text = "Sh. Open"
        Me.Controls.Add(Me.ButtonShuterOn)
        '
        'ButtonShuterStop
        '
        Me.ButtonShuterStop.Location = New System.Drawing.Point(73, 175)
        Me.ButtonShuterStop.Name = "ButtonShuterStop"
        Me.ButtonShuterStop.Size = New System.Drawing.Size(68, 23)
        Me.ButtonShuterStop.Text = "Sh. Stop"
        Me.Controls.Add(Me.ButtonShuterStop)
        '
        'ButtonShuterOff
        '
        Me.ButtonShuterOff.Location = New System.Drawing.Point(143, 175)
        Me.ButtonShuterOff.Name = "ButtonShuterOff"
        Me.ButtonShuterOff.Size = New System.Drawing.Size(68, 23)
        Me.ButtonShuterOff.Text = "Sh. Close"
        Me.Controls.Add(Me.ButtonShuterOff)
        '
        'Observatory
        '
        Me.Observatory.Location = New System.Drawing.Point(3, 200)
        Me.Observatory.Name = "Observatory"
        Me.Observatory.Size = New System.Drawing.Size(208, 23)
        Me.Observatory.Text = "Observatory Start/Stop"
        Me.Controls.Add(Me.Observatory)
        '
        'ButtonOnOff_All
        '
        Me.ButtonOnOff_All.Location = New System.Drawing.Point(3, 225)
        Me.ButtonOnOff_All.Name = "ButtonOnOff_All"
        Me.ButtonOnOff_All.Size = New System.Drawing.Size(208, 23)
        Me.ButtonOnOff_All.Text = "Turn On All"
        Me.Controls.Add(Me.ButtonOnOff_All)
        '
        'GroupBox2
        '
        Me.GroupBox2.Location = New System.Drawing.Point(3, 250)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(208, 95)
        Me.GroupBox2.Text = "Telescope"
        Me.Controls.Add(Me.GroupBox2)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 15)
        Me.Label1.Text = "Alt:"
        Me.GroupBox2.Controls.Add(Me.Label1)
        '
        'TelescopeAlt
        '
        Me.TelescopeAlt.Location = New System.Drawing.Point(36, 16)
        Me.TelescopeAlt.Name = "TelescopeAlt"
        Me.TelescopeAlt.Size = New System.Drawing.Size(86, 15)
        Me.TelescopeAlt.Text = "+???.??.??"
        Me.GroupBox2.Controls.Add(Me.TelescopeAlt)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 34)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 15)
        Me.Label3.Text = "Az:"
        Me.GroupBox2.Controls.Add(Me.Label3)
        '
        'TelescopeAz
        '
        Me.TelescopeAz.Location = New System.Drawing.Point(36, 34)
        Me.TelescopeAz.Name = "TelescopeAz"
        Me.TelescopeAz.Size = New System.Drawing.Size(86, 15)
        Me.TelescopeAz.Text = "+???.??.??"
        Me.GroupBox2.Controls.Add(Me.TelescopeAz)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 52)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 15)
        Me.Label4.Text = "RA:"
        Me.GroupBox2.Controls.Add(Me.Label4)
        '
        'TelescopeRa
        '
        Me.TelescopeRa.Location = New System.Drawing.Point(36, 52)
        Me.TelescopeRa.Name = "TelescopeRa"
        Me.TelescopeRa.Size = New System.Drawing.Size(86, 15)
        Me.TelescopeRa.Text = "+???.??.??"
        Me.GroupBox2.Controls.Add(Me.TelescopeRa)
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 70)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 15)
        Me.Label5.Text = "Dec:"
        Me.GroupBox2.Controls.Add(Me.Label5)
        '
        'TelescopeDec
        '
        Me.TelescopeDec.Location = New System.Drawing.Point(36, 70)
        Me.TelescopeDec.Name = "TelescopeDec"
        Me.TelescopeDec.Size = New System.Drawing.Size(86, 15)
        Me.TelescopeDec.Text = "+???.??.??"
        Me.GroupBox2.Controls.Add(Me.TelescopeDec)
        '
        'TelescopeAtPark
        '
        Me.TelescopeAtPark.Location = New System.Drawing.Point(124, 16)
        Me.TelescopeAtPark.Name = "TelescopeAtPark"
        Me.TelescopeAtPark.Size = New System.Drawing.Size(80, 15)
        Me.TelescopeAtPark.Text = "UnKnown"
        Me.GroupBox2.Controls.Add(Me.TelescopeAtPark)
        '
        'ButtonTelescopeConnect
        '
        Me.ButtonTelescopeConnect.Location = New System.Drawing.Point(124, 33)
        Me.ButtonTelescopeConnect.Name = "ButtonTelescopeConnect"
        Me.ButtonTelescopeConnect.Size = New System.Drawing.Size(80, 22)
        Me.ButtonTelescopeConnect.Text = "Connect"
        Me.GroupBox2.Controls.Add(Me.ButtonTelescopeConnect)
        '
        'ButtonTelescopeHome
        '
        Me.ButtonTelescopeHome.Location = New System.Drawing.Point(124, 57)
        Me.ButtonTelescopeHome.Name = "ButtonTelescopeHome"
        Me.ButtonTelescopeHome.Size = New System.Drawing.Size(39, 22)
        Me.ButtonTelescopeHome.Text = "Home"
        Me.GroupBox2.Controls.Add(Me.ButtonTelescopeHome)
        '
        'ButtonTelescopePark
        '
        Me.ButtonTelescopePark.Location = New System.Drawing.Point(165, 57)
        Me.ButtonTelescopePark.Name = "ButtonTelescopePark"
        Me.ButtonTelescopePark.Size = New System.Drawing.Size(39, 22)
        Me.ButtonTelescopePark.Text = "Park"
        Me.GroupBox2.Controls.Add(Me.ButtonTelescopePark)
        '
        'Timer_Label
        '
        Me.Timer_Label.Location = New System.Drawing.Point(217, 348)
        Me.Timer_Label.Name = "Timer_Label"
        Me.Timer_Label.Size = New System.Drawing.Size(200, 15)
        Me.Timer_Label.Text = ""
        Me.Controls.Add(Me.Timer_Label)
        '
        'Test
        '
        Me.Test.Location = New System.Drawing.Point(507, 348)
        Me.Test.Name = "Test"
        Me.Test.Size = New System.Drawing.Size(12, 15)
        Me.Test.Text = "*"
        Me.Controls.Add(Me.Test)
        '
        'TabControl1
        '
        Me.TabControl1.Location = New System.Drawing.Point(217, 26)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Size = New System.Drawing.Size(450, 320)
        Me.Controls.Add(Me.TabControl1)
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(442, 294)
        Me.TabPage1.Text = "Observatory"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(442, 294)
        Me.TabPage2.Text = "Monitor"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        '
        'GroupBox4
        '
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(210, 222)
        Me.GroupBox4.Text = "Relays"
        Me.TabPage1.Controls.Add(Me.GroupBox4)
        '
        'Relay1
        '
        Me.Relay1.Location = New System.Drawing.Point(8, 18)
        Me.Relay1.Name = "Relay1"
        Me.Relay1.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay1)
        '
        'Label_Relay1
        '
        Me.Label_Relay1.Location = New System.Drawing.Point(30, 20)
        Me.Label_Relay1.Name = "Label_Relay1"
        Me.Label_Relay1.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay1.Text = "Relay 1"
        Me.GroupBox4.Controls.Add(Me.Label_Relay1)
        '
        'Relay2
        '
        Me.Relay2.Location = New System.Drawing.Point(8, 43)
        Me.Relay2.Name = "Relay2"
        Me.Relay2.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay2)
        '
        'Label_Relay2
        '
        Me.Label_Relay2.Location = New System.Drawing.Point(30, 45)
        Me.Label_Relay2.Name = "Label_Relay2"
        Me.Label_Relay2.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay2.Text = "Relay 2"
        Me.GroupBox4.Controls.Add(Me.Label_Relay2)
        '
        'Relay3
        '
        Me.Relay3.Location = New System.Drawing.Point(8, 68)
        Me.Relay3.Name = "Relay3"
        Me.Relay3.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay3)
        '
        'Label_Relay3
        '
        Me.Label_Relay3.Location = New System.Drawing.Point(30, 70)
        Me.Label_Relay3.Name = "Label_Relay3"
        Me.Label_Relay3.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay3.Text = "Relay 3"
        Me.GroupBox4.Controls.Add(Me.Label_Relay3)
        '
        'Relay4
        '
        Me.Relay4.Location = New System.Drawing.Point(8, 93)
        Me.Relay4.Name = "Relay4"
        Me.Relay4.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay4)
        '
        'Label_Relay4
        '
        Me.Label_Relay4.Location = New System.Drawing.Point(30, 95)
        Me.Label_Relay4.Name = "Label_Relay4"
        Me.Label_Relay4.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay4.Text = "Relay 4"
        Me.GroupBox4.Controls.Add(Me.Label_Relay4)
        '
        'Relay5
        '
        Me.Relay5.Location = New System.Drawing.Point(8, 118)
        Me.Relay5.Name = "Relay5"
        Me.Relay5.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay5)
        '
        'Label_Relay5
        '
        Me.Label_Relay5.Location = New System.Drawing.Point(30, 120)
        Me.Label_Relay5.Name = "Label_Relay5"
        Me.Label_Relay5.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay5.Text = "Relay 5"
        Me.GroupBox4.Controls.Add(Me.Label_Relay5)
        '
        'Relay6
        '
        Me.Relay6.Location = New System.Drawing.Point(8, 143)
        Me.Relay6.Name = "Relay6"
        Me.Relay6.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay6)
        '
        'Label_Relay6
        '
        Me.Label_Relay6.Location = New System.Drawing.Point(30, 145)
        Me.Label_Relay6.Name = "Label_Relay6"
        Me.Label_Relay6.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay6.Text = "Relay 6"
        Me.GroupBox4.Controls.Add(Me.Label_Relay6)
        '
        'Relay7
        '
        Me.Relay7.Location = New System.Drawing.Point(8, 168)
        Me.Relay7.Name = "Relay7"
        Me.Relay7.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay7)
        '
        'Label_Relay7
        '
        Me.Label_Relay7.Location = New System.Drawing.Point(30, 170)
        Me.Label_Relay7.Name = "Label_Relay7"
        Me.Label_Relay7.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay7.Text = "Relay 7"
        Me.GroupBox4.Controls.Add(Me.Label_Relay7)
        '
        'Relay8
        '
        Me.Relay8.Location = New System.Drawing.Point(8, 193)
        Me.Relay8.Name = "Relay8"
        Me.Relay8.Size = New System.Drawing.Size(18, 18)
        Me.GroupBox4.Controls.Add(Me.Relay8)
        '
        'Label_Relay8
        '
        Me.Label_Relay8.Location = New System.Drawing.Point(30, 195)
        Me.Label_Relay8.Name = "Label_Relay8"
        Me.Label_Relay8.Size = New System.Drawing.Size(170, 15)
        Me.Label_Relay8.Text = "Relay 8"
        Me.GroupBox4.Controls.Add(Me.Label_Relay8)
        '
        'GroupBox5
        '
        Me.GroupBox5.Location = New System.Drawing.Point(222, 6)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(212, 145)
        Me.GroupBox5.Text = "Sensors"
        Me.TabPage1.Controls.Add(Me.GroupBox5)
        '
        'Sensor1
        '
        Me.Sensor1.Location = New System.Drawing.Point(8, 18)
        Me.Sensor1.Name = "Sensor1"
        Me.Sensor1.Size = New System.Drawing.Size(18, 18)
        Me.Sensor1.AutoCheck = False
        Me.GroupBox5.Controls.Add(Me.Sensor1)
        '
        'Sensor1_Label
        '
        Me.Sensor1_Label.Location = New System.Drawing.Point(30, 20)
        Me.Sensor1_Label.Name = "Sensor1_Label"
        Me.Sensor1_Label.Size = New System.Drawing.Size(170, 15)
        Me.Sensor1_Label.Text = "Sensor 1"
        Me.GroupBox5.Controls.Add(Me.Sensor1_Label)
        '
        'Sensor2
        '
        Me.Sensor2.Location = New System.Drawing.Point(8, 43)
        Me.Sensor2.Name = "Sensor2"
        Me.Sensor2.Size = New System.Drawing.Size(18, 18)
        Me.Sensor2.AutoCheck = False
        Me.GroupBox5.Controls.Add(Me.Sensor2)
        '
        'Sensor2_Label
        '
        Me.Sensor2_Label.Location = New System.Drawing.Point(30, 45)
        Me.Sensor2_Label.Name = "Sensor2_Label"
        Me.Sensor2_Label.Size = New System.Drawing.Size(170, 15)
        Me.Sensor2_Label.Text = "Sensor 2"
        Me.GroupBox5.Controls.Add(Me.Sensor2_Label)
        '
        'Sensor3
        '
        Me.Sensor3.Location = New System.Drawing.Point(8, 68)
        Me.Sensor3.Name = "Sensor3"
        Me.Sensor3.Size = New System.Drawing.Size(18, 18)
        Me.Sensor3.AutoCheck = False
        Me.GroupBox5.Controls.Add(Me.Sensor3)
        '
        'Sensor3_Label
        '
        Me.Sensor3_Label.Location = New System.Drawing.Point(30, 70)
        Me.Sensor3_Label.Name = "Sensor3_Label"
        Me.Sensor3_Label.Size = New System.Drawing.Size(170, 15)
        Me.Sensor3_Label.Text = "Sensor 3"
        Me.GroupBox5.Controls.Add(Me.Sensor3_Label)
        '
        'Sensor4
        '
        Me.Sensor4.Location = New System.Drawing.Point(8, 93)
        Me.Sensor4.Name = "Sensor4"
        Me.Sensor4.Size = New System.Drawing.Size(18, 18)
        Me.Sensor4.AutoCheck = False
        Me.GroupBox5.Controls.Add(Me.Sensor4)
        '
        'Sensor4_Label
        '
        Me.Sensor4_Label.Location = New System.Drawing.Point(30, 95)
        Me.Sensor4_Label.Name = "Sensor4_Label"
        Me.Sensor4_Label.Size = New System.Drawing.Size(170, 15)
        Me.Sensor4_Label.Text = "Sensor 4"
        Me.GroupBox5.Controls.Add(Me.Sensor4_Label)
        '
        'Sensor5
        '
        Me.Sensor5.Location = New System.Drawing.Point(8, 118)
        Me.Sensor5.Name = "Sensor5"
        Me.Sensor5.Size = New System.Drawing.Size(18, 18)
        Me.Sensor5.AutoCheck = False
        Me.GroupBox5.Controls.Add(Me.Sensor5)
        '
        'Sensor5_Label
        '
        Me.Sensor5_Label.Location = New System.Drawing.Point(30, 120)
        Me.Sensor5_Label.Name = "Sensor5_Label"
        Me.Sensor5_Label.Size = New System.Drawing.Size(170, 15)
        Me.Sensor5_Label.Text = "Sensor 5"
        Me.GroupBox5.Controls.Add(Me.Sensor5_Label)
        '
        'Logo
        '
        Me.Logo.Location = New System.Drawing.Point(222, 158)
        Me.Logo.Name = "Logo"
        Me.Logo.Size = New System.Drawing.Size(100, 64)
        Me.Logo.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.Logo)
        '
        'AscomButton
        '
        Me.AscomButton.Location = New System.Drawing.Point(330, 158)
        Me.AscomButton.Name = "AscomButton"
        Me.AscomButton.Size = New System.Drawing.Size(64, 64)
        Me.AscomButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TabPage1.Controls.Add(Me.AscomButton)
        '
        'button_Config
        '
        Me.button_Config.Location = New System.Drawing.Point(222, 234)
        Me.button_Config.Name = "button_Config"
        Me.button_Config.Size = New System.Drawing.Size(100, 23)
        Me.button_Config.Text = "Config"
        Me.TabPage1.Controls.Add(Me.button_Config)
        '
        'ButtonExit
        '
        Me.ButtonExit.Location = New System.Drawing.Point(330, 234)
        Me.ButtonExit.Name = "ButtonExit"
        Me.ButtonExit.Size = New System.Drawing.Size(100, 23)
        Me.ButtonExit.Text = "Exit"
        Me.TabPage1.Controls.Add(Me.ButtonExit)
        '
        'PreviewBox
        '
        Me.PreviewBox.Location = New System.Drawing.Point(6, 6)
        Me.PreviewBox.Name = "PreviewBox"
        Me.PreviewBox.Size = New System.Drawing.Size(200, 190)
        Me.PreviewBox.Text = "Preview"
        Me.TabPage2.Controls.Add(Me.PreviewBox)
        '
        'view_select
        '
        Me.view_select.Location = New System.Drawing.Point(6, 16)
        Me.view_select.Name = "view_select"
        Me.view_select.Size = New System.Drawing.Size(120, 21)
        Me.view_select.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.view_select.Items.AddRange(New Object() {"Desktop", "WebCam", "CCD"})
        Me.PreviewBox.Controls.Add(Me.view_select)
        '
        'CapturePicture
        '
        Me.CapturePicture.Location = New System.Drawing.Point(6, 40)
        Me.CapturePicture.Name = "CapturePicture"
        Me.CapturePicture.Size = New System.Drawing.Size(188, 128)
        Me.CapturePicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PreviewBox.Controls.Add(Me.CapturePicture)
        '
        'MaxImFileName
        '
        Me.MaxImFileName.Location = New System.Drawing.Point(6, 170)
        Me.MaxImFileName.Name = "MaxImFileName"
        Me.MaxImFileName.Size = New System.Drawing.Size(188, 15)
        Me.MaxImFileName.Text = ""
        Me.PreviewBox.Controls.Add(Me.MaxImFileName)
        '
        'WebCamOnOff
        '
        Me.WebCamOnOff.Location = New System.Drawing.Point(212, 6)
        Me.WebCamOnOff.Name = "WebCamOnOff"
        Me.WebCamOnOff.Size = New System.Drawing.Size(100, 18)
        Me.WebCamOnOff.Text = "WebCam"
        Me.TabPage2.Controls.Add(Me.WebCamOnOff)
        '
        'WebCamPreview
        '
        Me.WebCamPreview.Location = New System.Drawing.Point(212, 26)
        Me.WebCamPreview.Name = "WebCamPreview"
        Me.WebCamPreview.Size = New System.Drawing.Size(100, 75)
        Me.WebCamPreview.BackgroundImage = My.Resources.Resources.WebCamOff
        Me.WebCamPreview.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.WebCamPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.TabPage2.Controls.Add(Me.WebCamPreview)
        '
        'GroupBox6
        '
        Me.GroupBox6.Location = New System.Drawing.Point(318, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(118, 190)
        Me.GroupBox6.Text = "Status"
        Me.TabPage2.Controls.Add(Me.GroupBox6)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(106, 15)
        Me.Label2.Text = "Observatory:"
        Me.GroupBox6.Controls.Add(Me.Label2)
        '
        'Label_Status_Observatory
        '
        Me.Label_Status_Observatory.Location = New System.Drawing.Point(6, 32)
        Me.Label_Status_Observatory.Name = "Label_Status_Observatory"
        Me.Label_Status_Observatory.Size = New System.Drawing.Size(106, 36)
        Me.Label_Status_Observatory.Text = ""
        Me.GroupBox6.Controls.Add(Me.Label_Status_Observatory)
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(6, 71)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(106, 15)
        Me.Label9.Text = "Telescope:"
        Me.GroupBox6.Controls.Add(Me.Label9)
        '
        'Label_Status_Telescop
        '
        Me.Label_Status_Telescop.Location = New System.Drawing.Point(6, 87)
        Me.Label_Status_Telescop.Name = "Label_Status_Telescop"
        Me.Label_Status_Telescop.Size = New System.Drawing.Size(106, 36)
        Me.Label_Status_Telescop.Text = ""
        Me.GroupBox6.Controls.Add(Me.Label_Status_Telescop)
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(6, 126)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(106, 15)
        Me.Label10.Text = "Camera:"
        Me.GroupBox6.Controls.Add(Me.Label10)
        '
        'Label_Status_Camera
        '
        Me.Label_Status_Camera.Location = New System.Drawing.Point(6, 142)
        Me.Label_Status_Camera.Name = "Label_Status_Camera"
        Me.Label_Status_Camera.Size = New System.Drawing.Size(106, 36)
        Me.Label_Status_Camera.Text = ""
        Me.GroupBox6.Controls.Add(Me.Label_Status_Camera)
        '
        'GroupBox9
        '
        Me.GroupBox9.Location = New System.Drawing.Point(212, 104)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(100, 92)
        Me.GroupBox9.Text = "Object"
        Me.TabPage2.Controls.Add(Me.GroupBox9)
        '
        'Label_ObjectName
        '
        Me.Label_ObjectName.Location = New System.Drawing.Point(6, 16)
        Me.Label_ObjectName.Name = "Label_ObjectName"
        Me.Label_ObjectName.Size = New System.Drawing.Size(90, 30)
        Me.Label_ObjectName.Text = ""
        Me.GroupBox9.Controls.Add(Me.Label_ObjectName)
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(6, 48)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(30, 15)
        Me.Label11.Text = "RA:"
        Me.GroupBox9.Controls.Add(Me.Label11)
        '
        'Label_ObjRa
        '
        Me.Label_ObjRa.Location = New System.Drawing.Point(36, 48)
        Me.Label_ObjRa.Name = "Label_ObjRa"
        Me.Label_ObjRa.Size = New System.Drawing.Size(60, 15)
        Me.Label_ObjRa.Text = ""
        Me.GroupBox9.Controls.Add(Me.Label_ObjRa)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(6, 66)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(30, 15)
        Me.Label12.Text = "Dec:"
        Me.GroupBox9.Controls.Add(Me.Label12)
        '
        'Label_ObjDec
        '
        Me.Label_ObjDec.Location = New System.Drawing.Point(36, 66)
        Me.Label_ObjDec.Name = "Label_ObjDec"
        Me.Label_ObjDec.Size = New System.Drawing.Size(60, 15)
        Me.Label_ObjDec.Text = ""
        Me.GroupBox9.Controls.Add(Me.Label_ObjDec)
        '
        'GroupBox_Log
        '
        Me.GroupBox_Log.Location = New System.Drawing.Point(6, 200)
        Me.GroupBox_Log.Name = "GroupBox_Log"
        Me.GroupBox_Log.Size = New System.Drawing.Size(430, 90)
        Me.GroupBox_Log.Text = "Log"
        Me.TabPage2.Controls.Add(Me.GroupBox_Log)
        '
        'Label_Log
        '
        Me.Label_Log.Location = New System.Drawing.Point(6, 16)
        Me.Label_Log.Name = "Label_Log"
        Me.Label_Log.Size = New System.Drawing.Size(418, 68)
        Me.Label_Log.Text = ""
        Me.GroupBox_Log.Controls.Add(Me.Label_Log)
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.RoofToolStripMenuItem, Me.ShutterToolStripMenuItem, Me.MonitorToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "File"
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.Config_ToolStripMenuItem, Me.ToolStripSeparator1, Me.OnOffAll_ToolStripMenu, Me.ObservatoryStartStopToolStripMenuItem, Me.ToolStripSeparator2, Me.Exit_ToolStripMenuItem})
        Me.Config_ToolStripMenuItem.Name = "Config_ToolStripMenuItem"
        Me.Config_ToolStripMenuItem.Text = "Config"
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.OnOffAll_ToolStripMenu.Name = "OnOffAll_ToolStripMenu"
        Me.OnOffAll_ToolStripMenu.Text = "Turn On/Off All"
        Me.ObservatoryStartStopToolStripMenuItem.Name = "ObservatoryStartStopToolStripMenuItem"
        Me.ObservatoryStartStopToolStripMenuItem.Text = "Observatory Start/Stop"
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.Exit_ToolStripMenuItem.Name = "Exit_ToolStripMenuItem"
        Me.Exit_ToolStripMenuItem.Text = "Exit"
        Me.RoofToolStripMenuItem.Name = "RoofToolStripMenuItem"
        Me.RoofToolStripMenuItem.Text = "Roof"
        Me.RoofToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RoofOpen_ToolStripMenuItem, Me.RoofClose_ToolStripMenuItem, Me.RoofStop_ToolStripMenuItem})
        Me.RoofOpen_ToolStripMenuItem.Name = "RoofOpen_ToolStripMenuItem"
        Me.RoofOpen_ToolStripMenuItem.Text = "Open"
        Me.RoofClose_ToolStripMenuItem.Name = "RoofClose_ToolStripMenuItem"
        Me.RoofClose_ToolStripMenuItem.Text = "Close"
        Me.RoofStop_ToolStripMenuItem.Name = "RoofStop_ToolStripMenuItem"
        Me.RoofStop_ToolStripMenuItem.Text = "Stop"
        Me.ShutterToolStripMenuItem.Name = "ShutterToolStripMenuItem"
        Me.ShutterToolStripMenuItem.Text = "Shutter"
        Me.ShutterToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShutterOpen_ToolStripMenuItem, Me.ShutterClose_ToolStripMenuItem, Me.ShutterStop_ToolStripMenuItem})
        Me.ShutterOpen_ToolStripMenuItem.Name = "ShutterOpen_ToolStripMenuItem"
        Me.ShutterOpen_ToolStripMenuItem.Text = "Open"
        Me.ShutterClose_ToolStripMenuItem.Name = "ShutterClose_ToolStripMenuItem"
        Me.ShutterClose_ToolStripMenuItem.Text = "Close"
        Me.ShutterStop_ToolStripMenuItem.Name = "ShutterStop_ToolStripMenuItem"
        Me.ShutterStop_ToolStripMenuItem.Text = "Stop"
        Me.MonitorToolStripMenuItem.Name = "MonitorToolStripMenuItem"
        Me.MonitorToolStripMenuItem.Text = "Monitor"
        Me.MonitorToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuItem_MonitorStartStop, Me.FtpStartToolStripMenuItem, Me.ToolStripSeparator3, Me.MenuItem_Ftp_Now})
        Me.MenuItem_MonitorStartStop.Name = "MenuItem_MonitorStartStop"
        Me.MenuItem_MonitorStartStop.Text = "Monitor Start"
        Me.FtpStartToolStripMenuItem.Name = "FtpStartToolStripMenuItem"
        Me.FtpStartToolStripMenuItem.Text = "Ftp Start"
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.MenuItem_Ftp_Now.Name = "MenuItem_Ftp_Now"
        Me.MenuItem_Ftp_Now.Text = "Ftp now"
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Text = "Help"
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.MiveViaToolStripMenuItem, Me.AboutToolStripMenuItem})
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Text = "Contents"
        Me.MiveViaToolStripMenuItem.Name = "MiveViaToolStripMenuItem"
        Me.MiveViaToolStripMenuItem.Text = "MiveVia"
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMonitorStatus, Me.ToolStripFtpStatus, Me.CurrentUploadStatus})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripMonitorStatus.Name = "ToolStripMonitorStatus"
        Me.ToolStripMonitorStatus.Text = "Monitor: Off"
        Me.ToolStripFtpStatus.Name = "ToolStripFtpStatus"
        Me.ToolStripFtpStatus.Text = "Ftp: Off"
        Me.CurrentUploadStatus.Name = "CurrentUploadStatus"
        Me.CurrentUploadStatus.Text = ""
        '
        'Timer1
        '
        Me.Timer1.Interval = 500
        '
        'Monitor
        '
        Me.ClientSize = New System.Drawing.Size(671, 376)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = My.Resources.Resources.MiveVia_main
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "Monitor"
        Me.Text = "SolviRa Roll-Off Roof"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
