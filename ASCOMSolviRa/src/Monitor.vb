' A Windows Forms window, designer-generated, that holds its controls and some status and state
' fields; the constructor builds the controls, and Dispose releases them along with the form.
Imports System.Threading
Imports System.Threading.Thread
Imports System.Runtime.InteropServices
Imports System.Security.AccessControl
Imports System.IO.Ports
Imports DCMlib

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Monitor
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents PreviewBox As System.Windows.Forms.GroupBox
    Friend WithEvents view_select As System.Windows.Forms.ComboBox
    Friend WithEvents MaxImFileName As System.Windows.Forms.Label
    Friend WithEvents CapturePicture As System.Windows.Forms.PictureBox
    Friend WithEvents AscomButton As System.Windows.Forms.Button
    Friend WithEvents ButtonExit As System.Windows.Forms.Button
    Friend WithEvents button_Config As System.Windows.Forms.Button

    Public TelescopeStatusTxt As String = "UnKnown"
    ''' <summary>
    ''' These initializers read the saved default settings each time a Monitor instance is created,
    ''' before the constructor body runs.
    ''' </summary>
    Dim FormSizeState As Integer = My.Settings.Def_FormSizeState
    Dim FormTopMostState As Boolean = My.Settings.Def_FormTopMostState

    Dim TelescopeStatusOldTxt As String = ""

    Dim timeCounter As DateTime
    ''' <summary>
    ''' As a Byte this counter can only hold 0 to 255.
    ''' </summary>
    Dim LoopCounter As Byte = 0
    Dim OnOffAllState As CheckState = CheckState.Unchecked

    ''' <summary>
    ''' InitializeComponent must run here so the WithEvents controls exist before anything uses
    ''' them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally makes sure the base form is disposed even if disposing the components throws;
        ' components are released only on an explicit dispose, not from finalization.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
