Partial Class Monitor
    Inherits System.Windows.Forms.Form

    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripMonitorStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripFtpStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents CurrentUploadStatus As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoofToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoofOpen_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoofClose_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RoofStop_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterOpen_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterClose_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ShutterStop_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Config_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OnOffAll_ToolStripMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObservatoryStartStopToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Exit_ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MonitorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuItem_MonitorStartStop As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FtpStartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents MenuItem_Ftp_Now As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MiveViaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_Label As System.Windows.Forms.Label
    Friend WithEvents MonitorTimer As System.Windows.Forms.Timer
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents HelpProvider1 As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FtpTimer As System.Windows.Forms.Timer

    Friend WithEvents Test As System.Windows.Forms.Label
    Friend WithEvents WebCamOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents Logo As System.Windows.Forms.PictureBox
    Friend WithEvents WebCamPreview As System.Windows.Forms.PictureBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents RoofProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents FanIco As System.Windows.Forms.PictureBox
    Friend WithEvents LightIco As System.Windows.Forms.PictureBox
    Friend WithEvents CCDCameraIco As System.Windows.Forms.PictureBox
    Friend WithEvents TelescopeIco As System.Windows.Forms.PictureBox
    Friend WithEvents ShutterStateLabel As System.Windows.Forms.Label
    Friend WithEvents ButtonTopMost As System.Windows.Forms.Button
    Friend WithEvents ButtonMinMaxInterface As System.Windows.Forms.Button
    Friend WithEvents CurrentRoofStatus As System.Windows.Forms.Label
    Friend WithEvents RoofStateBigLabel As System.Windows.Forms.Label
End Class
