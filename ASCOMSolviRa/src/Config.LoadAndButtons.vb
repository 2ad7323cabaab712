Imports System.Globalization.CultureInfo
Imports System
Imports TheSky6Library

Partial Public Class Config
	Inherits System.Windows.Forms.Form

    Private Sub Config_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Choosing Cancel skips saving but does not stop the form from closing, so those edits are
        ' lost.
        If zn_DefUpdated Then
            If MsgBox("Save Settings?", MsgBoxStyle.OkCancel) = MsgBoxResult.Ok Then
                SaveSettings()
            End If
        End If

    End Sub

    ''' <summary>
    ''' This is the shared ModifiedChanged handler for the text boxes. It only ever sets the flag;
    ''' the save button is what clears it.
    ''' </summary>
    Private Sub DefUpdated(ByVal sender As Object, ByVal e As EventArgs)
        zn_DefUpdated = True
    End Sub

    Private Sub Config_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' When no card type is set, the card is selected as stNoCard and opened before settings
        ' load and before CardName is read below.
        If (MyRoof.card.CardType = CardIo.TCardTypes.stNoCard) Then
            ' select the card
            MyRoof.card.Card_Select(CardIo.TCardTypes.stNoCard)
            MyRoof.card.CardOpen()
        End If

        ' Settings must load before the shutter check below reads Def_UseShutter, and before the
        ' change handlers are attached, so loaded values do not count as edits.
        LoadSettings()


        ' While a telescope object exists, scope selection, scope type and park sensor type stay
        ' locked.
        If Not (MyRoof.m_scope Is Nothing) Then
            ButtonSelectScope.Enabled = False
            Def_Scope_Type.Enabled = False
            Def_ParkSensorType.Enabled = False

        Else
            ButtonSelectScope.Enabled = True
            Def_Scope_Type.Enabled = True
            Def_ParkSensorType.Enabled = True
        End If

        ' This reflects the loaded state only; toggling the check box later is not handled here.
        If Def_UseShutter.CheckState = CheckState.Unchecked Then
            Def_MaxShutterOpeningTime.Enabled = False
        Else
            Def_MaxShutterOpeningTime.Enabled = True
        End If
        ' These role groups are only disabled for this card and are never re-enabled here.
        If MyRoof.card.CardName = "MiveViaUSBCard" Then
            GroupBox_RelaysRole.Enabled = False
            GroupBox_SensorsRole.Enabled = False
        End If

        WebCam.ListVideoSources(lstVideoSources)


        ' Only TextBoxes placed directly on a tab page, or one level down inside a GroupBox, get
        ' the change handler. Check boxes, combo boxes and more deeply nested text boxes never set
        ' the unsaved-changes flag.
        For Each MyControl As Control In TabControl1.Controls
            For Each ctrl As Control In MyControl.Controls
                Dim IsTextBox As Boolean = (TypeOf ctrl Is TextBox)
                Dim IsGroupBox As Boolean = (TypeOf ctrl Is GroupBox)
                If IsTextBox Then
                    Dim textBox As TextBox = CType(ctrl, TextBox)
                    AddHandler textBox.ModifiedChanged, AddressOf DefUpdated
                End If

                If IsGroupBox Then
                    For Each ctrl2 As Control In ctrl.Controls
                        Dim IsTextBox2 As Boolean = (TypeOf ctrl2 Is TextBox)
                        If IsTextBox2 Then
                            Dim textBox2 As TextBox = CType(ctrl2, TextBox)
                            AddHandler textBox2.ModifiedChanged, AddressOf DefUpdated
                        End If
                    Next
                End If
            Next
        Next
    End Sub

    Private Sub Button_Exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_Exit.Click
        Me.Close()
    End Sub

    Private Sub ButtonSaveSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonSaveSettings.Click
        SaveSettings()
        ' Clear the flag so that closing right after an explicit save does not ask again.
        zn_DefUpdated = False
    End Sub

    Private Sub Button_RestoreDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_RestoreDefault.Click
        ' Restore the default settings.
        RestoreDefaultsSettings()
    End Sub


End Class
