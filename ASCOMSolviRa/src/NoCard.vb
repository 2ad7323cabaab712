' Simulates a relay card in memory for a shutter and a roof: eight output channels and five input
' channels are CheckState slots indexed by the role enums, and every channel read and write goes
' to these arrays. CardOpen runs CardInit once, which clears every channel, loads roles and names
' from application settings and reports one card. Callers drive motion through the shutter, roof
' and device setters, which only set or clear the power and direction relay slots via
' CardSetDigitalChannel and CardClearDigitalChannel. ShutterState and RoofState derive motion from
' that relay pair plus the end-switch inputs and cache the result for the matching text
' properties, so the state must be read before its text. CardState_Current copies outputs and
' role-mapped inputs back into the slots, and computes the shutter-closed input from the relays.
Option Strict Off
Option Explicit On

Imports System.Text
Imports DCMlib

Public Class NoCard

    ' NOCARD specific code goes here
    Public Enum TInpRole As Byte ' input role
        ''' <summary>
        ''' Values start at 1 and double as indexes into mInp, mInputName and mInpRole, whose slot 0
        ''' is never used.
        ''' </summary>
        TelescopeAtPark = 1 'Dec 2013
        ShutterOpen     '  2
        ShutterClose    '  3
        RoofOpen        '  4
        RoofClose       '  5
    End Enum
    ''' <summary>
    ''' Values run 1 to 8 in order, so TelescopeOnOff is 5, and they index mOut, mOutputName and
    ''' mOutRole directly.
    ''' </summary>
    Public Enum TOutRole ' output role
        ShutterOnOff = 1 '  1
        ShutterOpenClose '  2
        RoofOnOff       '  3
        RoofOpenClose   '  4
        TelescopeOnOff 'Dec 2013
        CCDOnOff        '  6
        LightOnOff      '  7
        FanOnOff        '  8
    End Enum

    ''' <summary>
    ''' The leading empty string fills slot 0 so that DefInputName(i) lines up with TInpRole value
    ''' i, for example DefInputName(3) is the ShutterClose name.
    ''' </summary>
    Public DefInputName() As String = {"", "AtPark", "Shutter Open", "Shutter Close", "Roof Open", "Roof Close"}
    Public DefOutputName() As String = {"", "Shutter On/Off", "Shutter Open/Close", "Roof On/Off", "Roof Open/Close", "Telescope", "CCD", "Light", "FAN"}

    ''' <summary>
    ''' Sized 5 and 8, these arrays hold 6 and 9 elements, so enum values 1..5 and 1..8 index them
    ''' directly; any higher value throws IndexOutOfRangeException.
    ''' </summary>
    Private mInp(5) As CheckState
    Private mOut(8) As CheckState
    ''' <summary>
    ''' Instance initializers run in declaration order, so the default arrays already exist here;
    ''' the clone keeps renames via InputName and OutputName from changing DefInputName or
    ''' DefOutputName.
    ''' </summary>
    Private mInputName() As String = DefInputName.Clone()
    Private mOutputName() As String = DefOutputName.Clone()
    Private mInpRole(5) As TInpRole
    Private mOutRole(8) As TOutRole

    ''' <summary>
    ''' CardCounts starts at 0, which makes CardOpen call CardInit; CardInit raises it to 1, and
    ''' CardExists, CardStateTxt and CardState_Current all depend on it being positive.
    ''' </summary>
    Private Card As New DCMClass : Dim CardHandler = 0 : Dim CardCounts = 0 : Dim CardList = Nothing
    ''' <summary>
    ''' CardStateOld starts at -1, which differs from the 0 that CardState_Current computes, so its
    ''' first read refreshes the channel slots.
    ''' </summary>
    Private CardState As Integer = -1 : Dim CardStateCurrent As Long = -1 : Dim CardStateOld As Long = -1

    Private CardActionCurrent As TAction : Private CardActionOld As TAction

    ''' <summary>
    ''' The same values serve both as the measured state from ShutterState and as the requested
    ''' value stored by ShutterCommand; -1 marks the contradictory relay and sensor combinations.
    ''' </summary>
    Public Enum TShutterState
        ShutterUnknown = -1
        ShutterStop = 0
        ShutterIsOpening = 1
        ShutterIsClosing = 2
        ShutterIsOpen = 3
        ShutterIsClose = 4
    End Enum

    ''' <summary>
    ''' Mirrors TShutterState for the roof, with the same numbering and the same -1 error value.
    ''' </summary>
    Public Enum TRoofState
        RoofUnknown = -1
        RoofStop = 0
        RoofIsOpening = 1
        RoofIsClosing = 2
        RoofIsOpen = 3
        RoofIsClose = 4
    End Enum

    ''' <summary>
    ''' Holds the last value computed by ShutterState; ShutterStateTxt only reads this cache and
    ''' never recomputes it.
    ''' </summary>
    Private Shutter_State As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command As TShutterState = TShutterState.ShutterStop
    Private Shutter_Command_Old As TShutterState = TShutterState.ShutterStop


    Private Roof_State As TRoofState = TRoofState.RoofStop
    Private Roof_Command As TRoofState = TRoofState.RoofStop
    Private Roof_Command_Old As TRoofState = TRoofState.RoofStop

    Private ErrorNum


    ''' <summary>
    ''' Copies relay names from application settings into slots 1..8, replacing the defaults cloned
    ''' at construction.
    ''' </summary>
    Private Sub GetOutputNamesFromDefSettings()
        OutputName(TOutRole.ShutterOnOff) = My.Settings.Def_Relays_Name_1
        OutputName(TOutRole.ShutterOpenClose) = My.Settings.Def_Relays_Name_2
        OutputName(TOutRole.RoofOnOff) = My.Settings.Def_Relays_Name_3
        OutputName(TOutRole.RoofOpenClose) = My.Settings.Def_Relays_Name_4
        OutputName(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Name_5
        OutputName(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Name_6
        OutputName(TOutRole.LightOnOff) = My.Settings.Def_Relays_Name_7
        OutputName(TOutRole.FanOnOff) = My.Settings.Def_Relays_Name_8
    End Sub

    Private Sub GetInputNamesFromDefSettings()
        InputName(TInpRole.TelescopeAtPark) = My.Settings.Def_Sensor_Name_1
        InputName(TInpRole.ShutterOpen) = My.Settings.Def_Sensor_Name_2
        InputName(TInpRole.ShutterClose) = My.Settings.Def_Sensor_Name_3
        InputName(TInpRole.RoofOpen) = My.Settings.Def_Sensor_Name_4
        InputName(TInpRole.RoofClose) = My.Settings.Def_Sensor_Name_5
    End Sub

    ''' <summary>
    ''' Loads the configured role for each output position; GetOutput selects by position rather
    ''' than by role, so these values do not change what it returns.
    ''' </summary>
    Private Sub GetOutRoleFromDefSettings()
        OutRole(TOutRole.ShutterOnOff) = My.Settings.Def_Relays_Role_Number_1_Shutter_On_Off
        OutRole(TOutRole.ShutterOpenClose) = My.Settings.Def_Relays_Role_Number_2_Shutter_Open_Close
        OutRole(TOutRole.RoofOnOff) = My.Settings.Def_Relays_Role_Number_3_Roof_On_Off
        OutRole(TOutRole.RoofOpenClose) = My.Settings.Def_Relays_Role_Number_4_Roof_Open_Close
        OutRole(TOutRole.TelescopeOnOff) = My.Settings.Def_Relays_Role_Number_5_Scope_On_Off
        OutRole(TOutRole.CCDOnOff) = My.Settings.Def_Relays_Role_Number_6_CCD_On_Off
        OutRole(TOutRole.LightOnOff) = My.Settings.Def_Relays_Role_Number_7_Light_On_Off
        OutRole(TOutRole.FanOnOff) = My.Settings.Def_Relays_Role_Number_8_Fan_On_Off
    End Sub

    ''' <summary>
    ''' Loads the configured role for each input position; GetInput uses these to decide which input
    ''' slot feeds each position.
    ''' </summary>
    Private Sub GetInputRoleFromDefSettings()
        InpRole(TInpRole.TelescopeAtPark) = My.Settings.Def_Sensor_Role_Number_1_Scope_At_Park
        InpRole(TInpRole.ShutterOpen) = My.Settings.Def_Sensor_Role_Number_2_Shutter_Open
        InpRole(TInpRole.ShutterClose) = My.Settings.Def_Sensor_Role_Number_3_Shutter_Close
        InpRole(TInpRole.RoofOpen) = My.Settings.Def_Sensor_Role_Number_4_Roof_Open
        InpRole(TInpRole.RoofClose) = My.Settings.Def_Sensor_Role_Number_5_Roof_Close
    End Sub


    ''' <summary>
    ''' Clears every channel before loading roles and names, so outputs set earlier are lost on each
    ''' call; the result is always at least 1 because no device is probed.
    ''' </summary>
    Private Function CardInit()
        Dim i As Integer
        For i = TInpRole.TelescopeAtPark To TInpRole.RoofClose
            Inp(i) = CheckState.Unchecked
        Next
        For i = TOutRole.ShutterOnOff To TOutRole.FanOnOff
            Out(i) = CheckState.Unchecked
        Next
        'Input roles
        GetInputRoleFromDefSettings()
        'Out roles
        GetOutRoleFromDefSettings()
        'relay names
        GetOutputNamesFromDefSettings()
        'SenorNames
        GetInputNamesFromDefSettings()


        If CardCounts = 0 Then
            CardCounts = 1 ' Card in reality 
        End If

        Return CardCounts
    End Function

    ''' <summary>
    ''' Selects on the role assigned to position i, not on i itself: with InpRole(4) set to
    ''' RoofClose (5), GetInput(4) returns Inp5, which is Inp(5). A role outside 1..5 matches no
    ''' case, and the property returns Unchecked, the default for CheckState.
    ''' </summary>
    Private ReadOnly Property GetInput(ByVal i As TInpRole) As CheckState
        Get
            Select Case InpRole(i)
                Case TInpRole.TelescopeAtPark : Return Inp1 'Dec 2013
                Case TInpRole.ShutterOpen : Return Inp2
                Case TInpRole.ShutterClose : Return Inp3
                Case TInpRole.RoofOpen : Return Inp4
                Case TInpRole.RoofClose : Return Inp5
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Selects on i directly, so GetOutput(i) always equals Out(i), and the refresh in
    ''' CardState_Current leaves the outputs unchanged.
    ''' </summary>
    Private ReadOnly Property GetOutput(ByVal i As TOutRole) As CheckState
        Get
            Select Case i
                Case TOutRole.ShutterOnOff : Return Out1
                Case TOutRole.ShutterOpenClose : Return Out2
                Case TOutRole.RoofOnOff : Return Out3
                Case TOutRole.RoofOpenClose : Return Out4
                Case TOutRole.TelescopeOnOff : Return Out5 'Dec 2013
                Case TOutRole.CCDOnOff : Return Out6
                Case TOutRole.LightOnOff : Return Out7
                Case TOutRole.FanOnOff : Return Out8
            End Select
        End Get
    End Property

    Private Function OutRoleToOutput(ByVal i As TOutRole) As TOutRole
        Return OutRole(i)
    End Function

    Private ReadOnly Property Inp1() As CheckState 'Dec 2013
        Get
            Return Inp(TInpRole.TelescopeAtPark) '-- Changed to function call
        End Get
    End Property

    Private ReadOnly Property Inp2() As CheckState
        Get
            Return Inp(TInpRole.ShutterOpen)
        End Get
    End Property

    ''' <summary>
    ''' Simulates the shutter-closed sensor from other state: with the open sensor Unchecked and
    ''' both shutter relays off, it reports Checked; if the power relay is on or the open sensor is
    ''' Checked, it reports Unchecked.
    ''' </summary>
    Private ReadOnly Property Inp3() As CheckState
        Get
            Dim t As CheckState = CheckState.Unchecked
            If Inp2 = CheckState.Checked Then t = CheckState.Unchecked
            If Inp2 = CheckState.Unchecked And ShutterStop = CheckState.Checked Then t = CheckState.Checked
            Return t
        End Get
    End Property

    Private ReadOnly Property Inp4() As CheckState
        Get
            Return Inp(TInpRole.RoofOpen)
        End Get
    End Property

    Private ReadOnly Property Inp5() As CheckState
        Get
            Return Inp(TInpRole.RoofClose)
        End Get
    End Property

    Private ReadOnly Property Out1() As CheckState
        Get
            Return Out(TOutRole.ShutterOnOff)
        End Get
    End Property

    Private ReadOnly Property Out2() As CheckState
        Get
            Return Out(TOutRole.ShutterOpenClose)
        End Get
    End Property

    Private ReadOnly Property Out3() As CheckState
        Get
            Return Out(TOutRole.RoofOnOff)
        End Get
    End Property

    Private ReadOnly Property Out4() As CheckState
        Get
            Return Out(TOutRole.RoofOpenClose)
        End Get
    End Property

    Private ReadOnly Property Out5() As CheckState 'Dec 2013
        Get
            Return Out(TOutRole.TelescopeOnOff)
        End Get
    End Property

    Private ReadOnly Property Out6() As CheckState
        Get
            Return Out(TOutRole.CCDOnOff)
        End Get
    End Property

    Private ReadOnly Property Out7() As CheckState
        Get
            Return Out(TOutRole.LightOnOff)
        End Get
    End Property

    Private ReadOnly Property Out8() As CheckState
        Get
            Return Out(TOutRole.FanOnOff)
        End Get
    End Property


    ' Input
    Public Property Inp(ByVal i As TInpRole) As CheckState
        Get
            ' Reads the stored slot directly, with no role mapping; GetInput is the role-aware
            ' path.
            Return mInp(i)
        End Get
        Set(ByVal value As CheckState)
            mInp(i) = value
        End Set
    End Property

    ' Output
    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
            ' Plain storage; the shutter, roof and device getters all derive their values from
            ' these slots.
            Return mOut(i)
        End Get
        Set(ByVal value As CheckState)
            mOut(i) = value
        End Set
    End Property

    Public Property InputName(ByVal i As TInpRole) As String
        Get
            Return mInputName(i)
        End Get
        Set(ByVal value As String)
            mInputName(i) = value
        End Set
    End Property

    Public Property OutputName(ByVal i As TOutRole) As String
        Get
            Return mOutputName(i)
        End Get
        Set(ByVal value As String)
            mOutputName(i) = value
        End Set
    End Property

    Public Property InpRole(ByVal i As TInpRole) As TInpRole
        Get
            Return mInpRole(i)
        End Get
        Set(ByVal value As TInpRole)
            mInpRole(i) = value
        End Set
    End Property

    Public Property OutRole(ByVal i As TOutRole) As TOutRole
        Get
            Return mOutRole(i)
        End Get
        Set(ByVal value As TOutRole)
            mOutRole(i) = value
        End Set
    End Property

    ''' <summary>
    ''' A fixed label; it does not depend on CardCounts or on any channel state.
    ''' </summary>
    Public ReadOnly Property CardName()
        Get
            Return "no Card"
        End Get
    End Property

    ''' <summary>
    ''' Runs the same four loads as CardInit but leaves the input and output states and CardCounts
    ''' untouched.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()

    End Sub

    ''' <summary>
    ''' Resets names to the built-in defaults and roles to the identity mapping, so InpRole(3)
    ''' becomes 3 (ShutterClose) and OutRole(5) becomes 5 (TelescopeOnOff); the settings are not
    ''' read or changed.
    ''' </summary>
    Public Sub RestoreInpOutRolesAndNamesDefaultValue()
        Dim i As Integer
        For i = 1 To 5
            InputName(i) = DefInputName(i)
            InpRole(i) = i
        Next
        For i = 1 To 8
            OutputName(i) = DefOutputName(i)
            OutRole(i) = i
        Next

    End Sub

    ''' <summary>
    ''' On the first call CardCounts is 0, so CardInit runs, sets it to 1, and CardHandler becomes 1
    ''' and is returned; later calls skip CardInit and keep the current channel states.
    ''' </summary>
    Public Function CardOpen()
        If CardCounts = 0 Then
            'try  to open the Cards
            CardInit()
        End If

        If CardCounts > 0 Then
            'Card open
            CardHandler = 1
        End If

        Return CardHandler
    End Function

    Public Sub CardClose()


    End Sub

    Public ReadOnly Property CardStateTxt() As String
        Get
            Dim temp As String
            ' Reports not found only while CardCounts is 0, which means before CardOpen has run.
            Select Case CardCounts
                Case 0 : temp = "MiveViaUSB Card not found"
                Case Else : temp = "MiveViaUSB Card found"
            End Select
            Return temp
        End Get
    End Property

    Public ReadOnly Property CardExists() As Boolean
        Get
            If CardCounts > 0 Then
                Return True
            Else
                Return False
            End If
        End Get
    End Property

    ''' <summary>
    ''' Builds a 32-bit BitArray from the Int32 bytes, where bit 0 is the lowest bit on a
    ''' little-endian machine: value 5 (binary 101) gives Checked for bit 2 and Unchecked for bit 1.
    ''' For BitNumber 32 or above, nothing is assigned and the function returns Unchecked.
    ''' </summary>
    Shared Function getBit(ByVal value As Integer, ByVal BitNumber As Integer) As CheckState
        Dim _bit As New System.Collections.BitArray(BitConverter.GetBytes(value))
        If _bit.Length > BitNumber Then
            If _bit(BitNumber) Then
                getBit = CheckState.Checked
            Else
                getBit = CheckState.Unchecked
            End If
        End If
    End Function

    ''' <summary>
    ''' CardState_Current compares this with its computed state of 0; a caller that sets it to 0
    ''' stops the refresh, and at any other value every read refreshes.
    ''' </summary>
    Public Property CardState_Old() As Long
        Get
            Return CardStateOld
        End Get
        Set(ByVal value As Long)
            CardStateOld = value
        End Set
    End Property

    ''' <summary>
    ''' A getter with side effects: it returns -1 when no card is counted, and otherwise 0 after the
    ''' refresh. Inputs are rewritten in order 1..5, so Inp(3) is recomputed through Inp3 from the
    ''' Inp(2) value written just before it.
    ''' </summary>
    Public ReadOnly Property CardState_Current() As Long
        Get
            CardState = -1
            If CardExists = True Then
                CardState = 0

                'There is some change, update the CardState_Current
                If CardStateOld <> CardState Then
                    Dim i As Integer
                    For i = 1 To 8
                        Out(i) = GetOutput(i)
                    Next
                    For i = 1 To 5
                        Inp(i) = GetInput(i)
                    Next
                End If
                CardStateCurrent = CardState
            End If
            Return CardState
        End Get
    End Property

    Public Property ShutterCommand() As TShutterState
        Get
            Return Shutter_Command
        End Get
        Set(ByVal value As TShutterState)
            Shutter_Command = value
        End Set
    End Property

    Public Property ShutterCommandOld() As TShutterState
        Get
            Return Shutter_Command_Old
        End Get
        Set(ByVal value As TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property

    Public ReadOnly Property ShutterState() As TShutterState
        Get
            ' Later checks override earlier ones, and the CheckState values convert to Boolean
            ' with Checked as true. Powered with the direction relay off reads as closing, and a
            ' set close sensor then turns that into closed. When power is off and the direction
            ' relay is on, none of the three relay checks match, so without a sensor the previous
            ' state is kept.
            If ShutterClose Then Shutter_State = TShutterState.ShutterIsClosing
            If ShutterOpen Then Shutter_State = TShutterState.ShutterIsOpening
            If ShutterStop Then Shutter_State = TShutterState.ShutterStop
            If Inp(TInpRole.ShutterOpen) Then Shutter_State = TShutterState.ShutterIsOpen
            If Inp(TInpRole.ShutterClose) Then Shutter_State = TShutterState.ShutterIsClose
            ' Stopped with neither end sensor set, or with both set, cannot be placed, so both
            ' cases report unknown and override any sensor result above.
            If ShutterStop = CheckState.Checked And Inp(TInpRole.ShutterOpen) = CheckState.Unchecked And Inp(TInpRole.ShutterClose) = CheckState.Unchecked Then Shutter_State = TShutterState.ShutterUnknown
            If ShutterStop = CheckState.Checked And Inp(TInpRole.ShutterOpen) = CheckState.Checked And Inp(TInpRole.ShutterClose) = CheckState.Checked Then Shutter_State = TShutterState.ShutterUnknown
            Return Shutter_State
        End Get
    End Property

    Public ReadOnly Property ShutterStateTxt() As String
        Get
            Dim temp As String = "Shutter Error"
            ' Reports the cached state from the last ShutterState read; it stays "Stopped" until
            ' ShutterState is first read, because the cache starts at ShutterStop.
            Select Case Shutter_State
                Case TShutterState.ShutterIsOpen : temp = "Open"
                Case TShutterState.ShutterIsClose : temp = "Close"
                Case TShutterState.ShutterStop : temp = "Stopped"
                Case TShutterState.ShutterIsClosing : temp = "Closing"
                Case TShutterState.ShutterIsOpening : temp = "Opening"
                Case TShutterState.ShutterUnknown : temp = "Shutter Error"
            End Select
            Return temp
        End Get
    End Property

    Public Property ShutterOpen() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            ' Opening requires both relays on, with power on and the direction relay set.
            If Out(TOutRole.ShutterOnOff) = CheckState.Checked And Out(TOutRole.ShutterOpenClose) = CheckState.Checked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            ' The setter drives only the power relay; the direction comes from the ShutterClose
            ' setter, so opening is ShutterOpen Checked plus ShutterClose Unchecked. Indeterminate
            ' changes nothing.
            If a = CheckState.Checked Then CardSetDigitalChannel(TOutRole.ShutterOnOff)
            If a = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.ShutterOnOff)
        End Set
    End Property

    Public Property ShutterClose() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            If Out(TOutRole.ShutterOnOff) = CheckState.Checked And Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            ' Checked clears the direction relay, which reads as closing while the power relay is on.
            If a = CheckState.Checked Then CardClearDigitalChannel(TOutRole.ShutterOpenClose)
            ' Unchecked sets the direction relay, so while power is on the getters read as opening
            ' instead of closing.
            If a = CheckState.Unchecked Then CardSetDigitalChannel(TOutRole.ShutterOpenClose)
        End Set
    End Property

    Public Property ShutterStop() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            ' Stopped means both relays are off; power off with the direction relay on is not
            ' counted as stopped.
            If Out(TOutRole.ShutterOnOff) = CheckState.Unchecked And Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            ' Clears both relays whatever value is assigned.
            CardClearDigitalChannel(TOutRole.ShutterOnOff)
            CardClearDigitalChannel(TOutRole.ShutterOpenClose)
        End Set
    End Property

    Public Property RoofCommand() As TRoofState
        Get
            Return Roof_Command
        End Get
        Set(ByVal value As TRoofState)
            Roof_Command = value
        End Set
    End Property

    Public Property RoofCommandOld() As TRoofState
        Get
            Return Roof_Command_Old
        End Get
        Set(ByVal value As TRoofState)
            Roof_Command_Old = value
        End Set
    End Property

    Public ReadOnly Property RoofState() As TRoofState
        Get
            ' Same precedence as ShutterState: the relay pair gives closing, opening or stopped,
            ' the end sensors override it, and stopped with neither or both sensors set gives
            ' unknown.
            If RoofClose Then Roof_State = TRoofState.RoofIsClosing
            If RoofOpen Then Roof_State = TRoofState.RoofIsOpening
            If RoofStop Then Roof_State = TRoofState.RoofStop
            If Inp(TInpRole.RoofOpen) Then Roof_State = TRoofState.RoofIsOpen
            If Inp(TInpRole.RoofClose) Then Roof_State = TRoofState.RoofIsClose
            If RoofStop = CheckState.Checked And Inp(TInpRole.RoofOpen) = CheckState.Unchecked And Inp(TInpRole.RoofClose) = CheckState.Unchecked Then Roof_State = TRoofState.RoofUnknown
            If RoofStop = CheckState.Checked And Inp(TInpRole.RoofOpen) = CheckState.Checked And Inp(TInpRole.RoofClose) = CheckState.Checked Then Roof_State = TRoofState.RoofUnknown
            Return Roof_State
        End Get
    End Property

    Public ReadOnly Property RoofStateTxt() As String
        Get
            Dim temp As String = "Roof Error"
            Select Case Roof_State
                Case TRoofState.RoofIsOpen : temp = "Open"
                Case TRoofState.RoofIsClose : temp = "Close"
                Case TRoofState.RoofStop : temp = "Stopped"
                Case TRoofState.RoofIsClosing : temp = "Closing"
                Case TRoofState.RoofIsOpening : temp = "Opening"
                Case TRoofState.RoofUnknown : temp = "Roof Error"
            End Select
            Return temp
        End Get
    End Property

    Public Property RoofOpen() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            ' As for the shutter, opening needs the roof power relay and the roof direction relay
            ' both on, while the RoofOpen setter touches only the power relay.
            If Out(TOutRole.RoofOnOff) = CheckState.Checked And Out(TOutRole.RoofOpenClose) = CheckState.Checked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            If a = CheckState.Checked Then CardSetDigitalChannel(TOutRole.RoofOnOff)
            If a = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.RoofOnOff)
        End Set
    End Property

    Public Property RoofClose() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            If Out(TOutRole.RoofOnOff) = CheckState.Checked And Out(TOutRole.RoofOpenClose) = CheckState.Unchecked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            ' Checked clears the direction relay, which reads as closing while the power relay is on.
            If a = CheckState.Checked Then CardClearDigitalChannel(TOutRole.RoofOpenClose)
            ' Unchecked sets the roof direction relay, so with power on the roof reads as opening.
            If a = CheckState.Unchecked Then CardSetDigitalChannel(TOutRole.RoofOpenClose)
        End Set
    End Property

    Public Property RoofStop() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            If Out(TOutRole.RoofOnOff) = CheckState.Unchecked And Out(TOutRole.RoofOpenClose) = CheckState.Unchecked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            ' Clears both roof relays whatever value is assigned.
            CardClearDigitalChannel(TOutRole.RoofOnOff)
            CardClearDigitalChannel(TOutRole.RoofOpenClose)
        End Set
    End Property


    'Property Out5 Dec 2013
    Public Property TelescopeOnOff() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            ' A single-relay device: the getter mirrors the slot, and the setter writes only
            ' Checked or Unchecked, so Indeterminate leaves it unchanged. The CCD, light and fan
            ' properties below follow the same pattern.
            If Out(TOutRole.TelescopeOnOff) = CheckState.Checked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            If a = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.TelescopeOnOff)
            If a = CheckState.Checked Then CardSetDigitalChannel(TOutRole.TelescopeOnOff)
        End Set
    End Property

    Public Property CCDOnOff() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            If Out(TOutRole.CCDOnOff) = CheckState.Checked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            If a = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.CCDOnOff)
            If a = CheckState.Checked Then CardSetDigitalChannel(TOutRole.CCDOnOff)
        End Set
    End Property

    Public Property LightOnOff() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            If Out(TOutRole.LightOnOff) = CheckState.Checked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            If a = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.LightOnOff)
            If a = CheckState.Checked Then CardSetDigitalChannel(TOutRole.LightOnOff)
        End Set
    End Property

    Public Property FanOnOff() As CheckState
        Get
            Dim a As CheckState = CheckState.Unchecked
            If Out(TOutRole.FanOnOff) = CheckState.Checked Then a = CheckState.Checked
            Return a
        End Get
        Set(ByVal a As CheckState)
            If a = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.FanOnOff)
            If a = CheckState.Checked Then CardSetDigitalChannel(TOutRole.FanOnOff)
        End Set
    End Property


    Public Sub CardSetCounterDebounceTime(ByVal CounterNr As Byte, ByVal DebounceTime As Integer)

    End Sub

    ''' <summary>
    ''' Clears outputs 1..8 only; input slots and the cached shutter and roof states keep their
    ''' values until next read.
    ''' </summary>
    Public Sub CardClearAllDigital()
        Dim i As Integer
        For i = 1 To 8
            Out(i) = CheckState.Unchecked
        Next
    End Sub

    ''' <summary>
    ''' Every relay change from the shutter, roof and device setters goes through this method and
    ''' its clearing counterpart, so the result is the in-memory slot and nothing else.
    ''' </summary>
    Public Sub CardSetDigitalChannel(ByVal Channel As TOutRole)
        Out(Channel) = CheckState.Checked
    End Sub

    Public Sub CardClearDigitalChannel(ByVal Channel As TOutRole)
        Out(Channel) = CheckState.Unchecked
    End Sub

    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)
        ' Writes only when the requested state differs from the stored one.
        If Out(Channel) <> state Then
            Out(Channel) = state
            Select Case state
                Case CheckState.Unchecked
                Case CheckState.Checked
            End Select
        End If
    End Sub

    Public Sub CardResetCounter(ByVal CounterNr As Integer)

    End Sub

    Public Function CardReadCounter(ByVal CounterNr As Integer) As Integer

    End Function

    ''' <summary>
    ''' Numbered from 0 in declaration order, so doNothing is 0, RoofOpen is 4 and ScopePark is 19;
    ''' these codes do not match TShutterState or TRoofState values and cannot be used in their
    ''' place.
    ''' </summary>
    Public Enum TAction As Byte
        doNothing
        ObservatoryStart
        RoofDoNothing
        RoofStop
        RoofOpen
        RoofClose
        RoofIsOpening
        RoofIsClosing
        ShutterDoNothing
        ShutterStop
        ShutterOpen
        ShutterClose
        ShutterIsOpening
        ShutterIsClosing

        Calibrate_Roof
        Calibrate_Shutter

        ScopeConnect
        ScopeDisconnect
        ScopeHome
        ScopePark

    End Enum

End Class
