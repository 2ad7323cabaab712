' Defines the designer side of a Windows Forms settings window. It holds the form's text boxes,
' check boxes, combo boxes, labels, group boxes and a tab page as fields. It creates these
' controls when the form is constructed and releases the component container when the form is
' disposed.
Imports System.IO
Imports System.IO.Ports

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Config
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring the controls WithEvents lets any method in this class bind to their events through
    ''' a Handles clause. Friend access lets other code in the same assembly read or set their
    ''' values directly.
    ''' </summary>
    Friend WithEvents tempWebCamFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents tempDeckTopFilename As System.Windows.Forms.TextBox
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents MonitorInterval As System.Windows.Forms.TextBox
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents tempCcdBmpFileName As System.Windows.Forms.TextBox
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TempPath As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox14 As System.Windows.Forms.GroupBox
    Friend WithEvents FtpOnOff As System.Windows.Forms.CheckBox
    Friend WithEvents MonitorOnOf As System.Windows.Forms.CheckBox
    Friend WithEvents Telescope As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox15 As System.Windows.Forms.GroupBox
    Friend WithEvents Def_Sync_Slave As System.Windows.Forms.CheckBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Def_ScopePositionScanInterval As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelectScope As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ButtonGetCurrentPosition As System.Windows.Forms.Button
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents Def_TelescopeAtPark_Alt As System.Windows.Forms.TextBox
    Friend WithEvents Def_TelescopeAtPark_Az As System.Windows.Forms.TextBox
    Friend WithEvents Def_ParkSensorType As System.Windows.Forms.ComboBox
    Friend WithEvents Def_Scope_Type As System.Windows.Forms.ComboBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents GroupBox10 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents Def_Use_MaxImDl As System.Windows.Forms.CheckBox
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents Def_CCDWakeUpPause As System.Windows.Forms.TextBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents Def_telescopeWakeUpPause As System.Windows.Forms.TextBox
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents GroupBox17 As System.Windows.Forms.GroupBox
    Friend WithEvents Def_Precision As System.Windows.Forms.ComboBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents GroupBox13 As System.Windows.Forms.GroupBox
    Friend WithEvents s_Ftp_CCD As System.Windows.Forms.CheckBox
    Friend WithEvents s_Ftp_Desktop As System.Windows.Forms.CheckBox
    Friend WithEvents s_Ftp_WebCam As System.Windows.Forms.CheckBox
    Friend WithEvents s_Ftp_Status As System.Windows.Forms.CheckBox
    Friend WithEvents Def_IoCardName As System.Windows.Forms.ComboBox
    Friend WithEvents Label71 As System.Windows.Forms.Label

    'Declare the internal Variables

    Dim zn_DefUpdated As Boolean = False 'A boolean used to inform if the software needs to update the default setup file during the initialization or not


    ''' <summary>
    ''' The constructor runs InitializeComponent first so that each control field above refers to a
    ''' live control before any handler or caller uses it; until then every such field is Nothing.
    ''' </summary>
    Sub New()
        'Initialise The Config UI
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base Form cleanup still runs even if disposing the
        ' component container throws.
        Try
            ' The container is disposed only on an explicit Dispose call (disposing is True) and
            ' only if it was created. During finalization other managed objects must not be
            ' touched, so that path skips straight to the base call.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Base disposal releases the window handle and the child controls, so it runs last,
            ' after the container has been emptied.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
