' Drives a USB I/O card through k8055d.dll to switch an observatory's relays and read its limit
' sensors. Outputs are handled by role (shutter, roof, telescope, CCD, light, fan). OutRole maps
' each role to a physical card channel, while the mOut cache is kept by role. CardState_Current
' reads the inputs as one word and packs them with the cached output bits into CardState; when
' that differs from CardState_Old, it copies sensor bits onto input roles through InpRole.
' ShutterState and RoofState then combine a relay pair with two limit sensors into a motion state.
' CardOpen must run first, because CardState_Current reads nothing until CardExists is true.
Option Explicit On

Imports System.Windows.Forms


Public Class VellmanK8055Card
    ''' <summary>
    ''' Each Declare binds a routine exported by k8055d.dll with 32-bit Integer arguments. The DLL
    ''' is loaded when one of these routines is first called, so a missing DLL shows up as an
    ''' exception at that first call, not when the class is created.
    ''' </summary>
    Private Declare Function OpenDevice Lib "k8055d.dll" (ByVal CardAddress As Integer) As Integer
    Private Declare Sub CloseDevice Lib "k8055d.dll" ()
    Private Declare Function ReadAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer) As Integer
    Private Declare Sub ReadAllAnalog Lib "k8055d.dll" (ByRef Data1 As Integer, ByRef Data2 As Integer)
    Private Declare Sub OutputAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer, ByVal Data As Integer)
    Private Declare Sub OutputAllAnalog Lib "k8055d.dll" (ByVal Data1 As Integer, ByVal Data2 As Integer)
    Private Declare Sub ClearAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub SetAllAnalog Lib "k8055d.dll" ()
    Private Declare Sub ClearAllAnalog Lib "k8055d.dll" ()
    Private Declare Sub SetAnalogChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub WriteAllDigital Lib "k8055d.dll" (ByVal Data As Integer)
    Private Declare Sub ClearDigitalChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub ClearAllDigital Lib "k8055d.dll" ()
    Private Declare Sub SetDigitalChannel Lib "k8055d.dll" (ByVal Channel As Integer)
    Private Declare Sub SetAllDigital Lib "k8055d.dll" ()
    Private Declare Function ReadDigitalChannel Lib "k8055d.dll" (ByVal Channel As Integer) As Boolean
    Private Declare Function ReadAllDigital Lib "k8055d.dll" () As Integer
    Private Declare Function ReadCounter Lib "k8055d.dll" (ByVal CounterNr As Integer) As Integer
    Private Declare Sub ResetCounter Lib "k8055d.dll" (ByVal CounterNr As Integer)
    Private Declare Sub SetCounterDebounceTime Lib "k8055d.dll" (ByVal CounterNr As Integer, ByVal DebounceTime As Integer)

    ''' <summary>
    ''' Values start at 1 because they are used directly as indexes into mInp, mInpRole and
    ''' mInputName. Slot 0 of those arrays is never used.
    ''' </summary>
    Public Enum TInpRole As Byte
        TelescopeAtPark = 1
        ShutterOpen = 2
        ShutterClose = 3
        RoofOpen = 4
        RoofClose = 5
    End Enum

    ''' <summary>
    ''' Values 1 to 8 index mOut, mOutRole and mOutputName. CardState_Current also uses them to
    ''' choose the bit each output occupies in CardState.
    ''' </summary>
    Public Enum TOutRole
        ShutterOnOff = 1
        ShutterOpenClose = 2
        RoofOnOff = 3
        RoofOpenClose = 4
        TelescopeOnOff = 5
        CCDOnOff = 6
        LightOnOff = 7
        FanOnOff = 8
    End Enum

    ''' <summary>
    ''' Entry 0 is an empty placeholder so that index n lines up with role value n.
    ''' RestoreInpOutRolesAndNamesDefaultValue copies entries 1 to 5 back into InputName.
    ''' </summary>
    Public DefInputName() As String = {"", "AtPark", "Shutter Open", _
                                       "Shutter Close", "Roof Open", "Roof Close"}

    ''' <summary>
    ''' Entry 0 is an empty placeholder so that index n lines up with TOutRole value n. Entries 1 to
    ''' 8 are restored by RestoreInpOutRolesAndNamesDefaultValue.
    ''' </summary>
    Public DefOutputName() As String = {"", "Shutter On/Off", "Shutter Open/Close", _
                                        "Roof On/Off", "Roof Open/Close", "Telescope", "CCD", "Light", "FAN"}

    ''' <summary>
    ''' The bounds are 5 and 8, so the valid indexes are 0..5 and 0..8. Only 1..5 and 1..8 are read
    ''' or written. The entries cache the last known sensor and relay states by role.
    ''' </summary>
    Private mInp(5) As CheckState
    Private mOut(8) As CheckState

    ''' <summary>
    ''' Instance fields are initialised in declaration order, so DefInputName is already filled
    ''' here. Clone gives each instance its own array, so renaming an input leaves the defaults
    ''' untouched.
    ''' </summary>
    Private mInputName() As String = DefInputName.Clone()
    Private mOutputName() As String = DefOutputName.Clone()
    ''' <summary>
    ''' mInpRole(n) names the sensor bit that input slot n reads. mOutRole(n) names the card channel
    ''' that output role n drives. Both stay at 0 until they are loaded from settings or restored.
    ''' </summary>
    Private mInpRole(5) As TInpRole
    Private mOutRole(8) As TOutRole

    ''' <summary>
    ''' CardHandler and CardCounts hold the value from CardInit, which is the OpenDevice result plus
    ''' one, or -1 before the first open. CardState holds the last packed word, or -1 when no card
    ''' is present.
    ''' </summary>
    Private CardHandler As Object = -1
    Private CardCounts As Object = -1
    Private CardList As Object = Nothing
    Private CardState As Integer = -1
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

    Private Sub GetInputRoleFromDefSettings()
        InpRole(TInpRole.TelescopeAtPark) = My.Settings.Def_Sensor_Role_Number_1_Scope_At_Park
        InpRole(TInpRole.ShutterOpen) = My.Settings.Def_Sensor_Role_Number_2_Shutter_Open
        InpRole(TInpRole.ShutterClose) = My.Settings.Def_Sensor_Role_Number_3_Shutter_Close
        InpRole(TInpRole.RoofOpen) = My.Settings.Def_Sensor_Role_Number_4_Roof_Open
        InpRole(TInpRole.RoofClose) = My.Settings.Def_Sensor_Role_Number_5_Roof_Close
    End Sub

    ''' <summary>
    ''' Resets both caches, loads roles and names from settings, then opens the card at the
    ''' configured address. Adding one to the OpenDevice result lines it up with CardStateTxt: a
    ''' return of -1 becomes 0 ("not found") and 0..3 become 1..4 ("connected"). The outputs are
    ''' cleared only when the card opened. Roles must be loaded before any input is read, because
    ''' GetInput depends on them.
    ''' </summary>
    Private Function CardInit()
        Dim I As Integer
        For I = 1 To 5
            Inp(I) = CheckState.Unchecked
        Next I
        For I = 1 To 8
            Out(I) = CheckState.Unchecked
        Next I
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
        CardCounts = OpenDevice(My.Settings.Def_USBCardAdress) + 1
        If CardCounts > 0 Then ClearAllDigital()
        Return CardCounts
    End Function

    ''' <summary>
    ''' Picks the sensor bit through the role assigned to slot i, not through i itself. For example,
    ''' if InpRole(ShutterOpen) is RoofOpen (4), slot ShutterOpen gets bit 3 through Inp4. A role
    ''' outside 1..5, such as 0 before the settings load, matches no case, and the property returns
    ''' Unchecked, the default for CheckState.
    ''' </summary>
    Private ReadOnly Property GetInput(ByVal i As TInpRole) As CheckState
        Get
            Select Case InpRole(i)
                Case TInpRole.TelescopeAtPark : Return Inp1
                Case TInpRole.ShutterOpen : Return Inp2
                Case TInpRole.ShutterClose : Return Inp3
                Case TInpRole.RoofOpen : Return Inp4
                Case TInpRole.RoofClose : Return Inp5
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Unlike GetInput, no remapping happens here: role i returns the cached Out(i) through
    ''' Out1..Out8.
    ''' </summary>
    Private ReadOnly Property GetOutput(ByVal i As VellmanK8055Card.TOutRole) As CheckState
        Get
            Select Case i
                Case TOutRole.ShutterOnOff : Return Out1
                Case TOutRole.ShutterOpenClose : Return Out2
                Case TOutRole.RoofOnOff : Return Out3
                Case TOutRole.RoofOpenClose : Return Out4
                Case TOutRole.TelescopeOnOff : Return Out5
                Case TOutRole.CCDOnOff : Return Out6
                Case TOutRole.LightOnOff : Return Out7
                Case TOutRole.FanOnOff : Return Out8
            End Select
        End Get
    End Property

    ''' <summary>
    ''' Turns an output role into the physical channel number passed to the DLL.
    ''' CardSetDigitalChannel and CardClearDigitalChannel use it, while the cache stays indexed by
    ''' role.
    ''' </summary>
    Private Function OutRoleToOutput(ByVal i As TOutRole) As TOutRole
        Return OutRole(i)
    End Function

    ''' <summary>
    ''' Inp1 to Inp5 read bits 0 to 4 of CardState, the sensor bits returned by ReadAllDigital. When
    ''' CardState is -1 (no card), every bit is set, so all five read Checked.
    ''' </summary>
    Private ReadOnly Property Inp1() As CheckState
        Get
            Return getBit(CardState, 0)
        End Get
    End Property

    Private ReadOnly Property Inp2() As CheckState
        Get
            Return getBit(CardState, 1)
        End Get
    End Property


    Private ReadOnly Property Inp3() As CheckState
        Get
            Return getBit(CardState, 2)
        End Get
    End Property

    Private ReadOnly Property Inp4() As CheckState
        Get
            Return getBit(CardState, 3)
        End Get
    End Property

    Private ReadOnly Property Inp5() As CheckState
        Get
            Return getBit(CardState, 4)
        End Get
    End Property


    ''' <summary>
    ''' Out1 to Out8 read the cached relay state for roles 1 to 8. They only reflect what this class
    ''' last wrote; nothing reads the outputs back from the card.
    ''' </summary>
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

    Private ReadOnly Property Out5() As CheckState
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

    Public Property Inp(ByVal i As TInpRole) As CheckState
        Get
            Return mInp(i)
        End Get
        Set(ByVal value As CheckState)
            mInp(i) = value
        End Set
    End Property

    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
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

    Public ReadOnly Property CardName() As Object
        Get
            Return "Vellman K8055 Card"
        End Get
    End Property

    ''' <summary>
    ''' Reloads roles before names, the same order CardInit uses. Nothing is sent to the card, so
    ''' new roles take effect on the next channel call or state refresh.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()
        GetInputRoleFromDefSettings()
        GetOutRoleFromDefSettings()
        GetOutputNamesFromDefSettings()
        GetInputNamesFromDefSettings()
    End Sub

    ''' <summary>
    ''' Restores the identity mapping, where input slot n reads bit n-1 and output role n drives
    ''' card channel n. It also restores the default names. The Integer loop variable converts
    ''' implicitly to the enum types.
    ''' </summary>
    Public Sub RestoreInpOutRolesAndNamesDefaultValue()
        Dim I As Integer

        For I = 1 To 5
            InputName(I) = DefInputName(I)
            InpRole(I) = I
        Next I
        For I = 1 To 8
            OutputName(I) = DefOutputName(I)
            OutRole(I) = I
        Next I

    End Sub

    ''' <summary>
    ''' CardInit runs only while CardCounts is -1, before the first open and after CardClose, so
    ''' later calls reuse the first result. The debounce, clear and counter calls below run
    ''' even when no card was found.
    ''' </summary>
    Public Function CardOpen() As Object
        ' CardHandler starts as the stored count. It is replaced only when CardInit runs, and that
        ' is the value returned to the caller and shown by CardStateTxt.
        CardHandler = CardCounts
        If CardCounts < 0 Then
            CardHandler = CardInit()
        End If
        SetCounterDebounceTime(1, My.Settings.Def_CounterDebounceTime)
        SetCounterDebounceTime(2, My.Settings.Def_CounterDebounceTime)
        ClearAllDigital()
        ResetCounter(1)
        ResetCounter(2)
        Return CardHandler
    End Function
    ''' <summary>
    ''' CloseDevice is only called once CardOpen has found a card. The count is reset, so the
    ''' next CardOpen opens the card again.
    ''' </summary>
    Public Sub CardClose()
        If CardHandler > 0 Then
            CloseDevice()
            CardCounts = -1
        End If
    End Sub




    ''' <summary>
    ''' Reports the value of CardHandler. It is -1 before CardOpen, 0 after a failed open and 1..4
    ''' after a successful one. Any other value falls through to the generic error text.
    ''' </summary>
    Public ReadOnly Property CardStateTxt() As String
        Get
            Select Case CardHandler
                Case 1, 2, 3, 4 : Return "Vellman K8055 Card is connected"
                Case 0 : Return "Vellman K8055 Card not found"
                Case -1 : Return "Vellman K8055 Card EXE not found"
            End Select
            Return "Vellman K8055 Card Error"
        End Get
    End Property
    ''' <summary>
    ''' This is true only after a successful CardOpen. It stays true until CardClose resets
    ''' CardCounts.
    ''' </summary>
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
    ''' BitConverter turns the 32-bit value into four bytes, so BitArray index 0 is the lowest bit
    ''' of the value on little-endian platforms. For example, value 22 (binary 10110) gives bit 1
    ''' Checked and bit 0 Unchecked. When the bit test is skipped, s keeps its default, Unchecked.
    ''' </summary>
    Public Shared Function getBit(ByVal value As Integer, ByVal BitNumber As Integer) As CheckState
        Dim ba As New BitArray(BitConverter.GetBytes(value))
        Dim s As CheckState

        If ba.Length >= BitNumber Then
            If ba(BitNumber) Then s = CheckState.Checked Else s = CheckState.Unchecked
        End If

        Return s
    End Function


    ''' <summary>
    ''' Holds the packed word from the last successful CardState_Current read. It stays -1 while no
    ''' card exists.
    ''' </summary>
    Private CardStateCurrent As Long = -1
    Private CardStateOld As Long = -1

    ''' <summary>
    ''' Members without an explicit value follow on from the one before, so ObservatoryStart is 1,
    ''' ShutterOpen is 11 and ScopePark is 19.
    ''' </summary>
    Public Enum TAction As Byte
        doNothing = 0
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

    Private CardActionCurrent As TAction
    Private CardActionOld As TAction


    ''' <summary>
    ''' CardState_Current compares against this value but never updates it. A caller that wants
    ''' changes detected once must store each new word here itself.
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
    ''' Starts from the sensor word and adds 2^(i+5) for each checked output role i, so role 1 sets
    ''' bit 6 (64) and role 8 sets bit 13 (8192). For example, sensors 00101 with roles 1 and 2 on
    ''' give 5 + 64 + 128 = 197. The caches are refreshed only when the word differs from
    ''' CardStateOld. Without a card, CardState stays -1 and no caches change.
    ''' </summary>
    Public ReadOnly Property CardState_Current() As Long
        Get
            CardState = -1
            If CardExists Then
                Dim i As Integer
                Dim j As Integer = ReadAllDigital
                For i = 1 To 8
                    ' Output bits come from the cache indexed by role, not from the physical
                    ' channel. Two different role mappings with the same relay states therefore
                    ' produce the same word.
                    If Out(i) = CheckState.Checked Then
                        j = CInt(j + Math.Pow(2, i + 5))
                    End If
                Next
                CardState = j
                If CardStateOld <> CardState Then
                    For i = 1 To 8
                        Out(i) = GetOutput(i)
                    Next
                    ' This is the only place where sensor bits reach Inp. ShutterState and
                    ' RoofState read those cached values, so they stay stale until this refresh
                    ' runs.
                    For i = 1 To 5
                        Inp(i) = GetInput(i)
                    Next
                End If
                CardStateCurrent = CardState
            End If

            Return CardState
        End Get
    End Property



#Region "SHUTTER"

    ''' <summary>
    ''' ShutterIsOpening through ShutterIsClose take the values 1 to 4, following ShutterStop = 0.
    ''' </summary>
    Public Enum TShutterState
        ShutterUnknown = -1
        ShutterStop = 0

        ShutterIsOpening
        ShutterIsClosing

        ShutterIsOpen
        ShutterIsClose
    End Enum

    Private Shutter_State As TShutterState = TShutterState.ShutterStop


    ''' <summary>
    ''' This is only stored here. ShutterState reads it to tell a commanded stop apart from motion.
    ''' </summary>
    Public Property ShutterCommand() As SolviRa.VellmanK8055Card.TShutterState
        Get
            Return Shutter_Command
        End Get
        Set(ByVal value As SolviRa.VellmanK8055Card.TShutterState)
            Shutter_Command = value
        End Set
    End Property

    Private Shutter_Command As TShutterState = TShutterState.ShutterStop

    Public Property ShutterCommandOld() As SolviRa.VellmanK8055Card.TShutterState
        Get
            Return Shutter_Command_Old
        End Get
        Set(ByVal value As SolviRa.VellmanK8055Card.TShutterState)
            Shutter_Command_Old = value
        End Set
    End Property


    Private Shutter_Command_Old As TShutterState = TShutterState.ShutterStop

    ''' <summary>
    ''' Later assignments win. Relay states are checked first, then the limit sensors override them,
    ''' so outputs open with input ShutterOpen checked give ShutterIsOpen. A CheckState in If is
    ''' true for any non-zero value. A stop command with neither limit sensor set gives
    ''' ShutterUnknown, even when the relays are stopped. The result is also cached in Shutter_State
    ''' for ShutterStateTxt.
    ''' </summary>
    Public ReadOnly Property ShutterState() As TShutterState
        Get
            If ShutterClose Then Shutter_State = TShutterState.ShutterIsClosing
            If ShutterOpen Then Shutter_State = TShutterState.ShutterIsOpening
            If ShutterStop Then Shutter_State = TShutterState.ShutterStop
            If Inp(TInpRole.ShutterOpen) Then Shutter_State = TShutterState.ShutterIsOpen
            If Inp(TInpRole.ShutterClose) Then Shutter_State = TShutterState.ShutterIsClose

            If (Shutter_Command = TShutterState.ShutterStop) And (Inp(TInpRole.ShutterOpen) = CheckState.Unchecked) And (Inp(TInpRole.ShutterClose) = CheckState.Unchecked) Then Shutter_State = TShutterState.ShutterUnknown
            Return Shutter_State
        End Get
    End Property


    ''' <summary>
    ''' Reads the cached Shutter_State without recomputing it, so ShutterState must be read first
    ''' for the text to be current.
    ''' </summary>
    Public ReadOnly Property ShutterStateTxt() As String
        Get
            Dim s As String = "Shutter Error"

            Select Case Shutter_State
                Case TShutterState.ShutterIsOpen : s = "Open"
                Case TShutterState.ShutterIsClose : s = "Close"
                Case TShutterState.ShutterStop : s = "Stopped"
                Case TShutterState.ShutterIsClosing : s = "Closing Now"
                Case TShutterState.ShutterIsOpening : s = "Opening Now"
                Case TShutterState.ShutterUnknown : s = "Shutter Error"
            End Select
            Return s
        End Get
    End Property

    ''' <summary>
    ''' The shutter is driven by a relay pair: ShutterOnOff powers the motor and ShutterOpenClose
    ''' sets the direction, checked for open. The getter reports Checked only when both relays are
    ''' on. Setting Indeterminate changes nothing.
    ''' </summary>
    Public Property ShutterOpen() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If (Out(TOutRole.ShutterOnOff) = CheckState.Checked) And (Out(TOutRole.ShutterOpenClose) = CheckState.Checked) Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Checked Then
                CardSetDigitalChannel(TOutRole.ShutterOnOff)
                CardSetDigitalChannel(TOutRole.ShutterOpenClose)
            End If
            If value = CheckState.Unchecked Then
                CardClearDigitalChannel(TOutRole.ShutterOnOff)
                CardClearDigitalChannel(TOutRole.ShutterOpenClose)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Close is the motor relay on with the direction relay off. Setting Unchecked turns both
    ''' relays off rather than reversing the direction.
    ''' </summary>
    Public Property ShutterClose() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If (Out(TOutRole.ShutterOnOff) = CheckState.Checked) And (Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked) Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Checked Then
                CardSetDigitalChannel(TOutRole.ShutterOnOff)
                CardClearDigitalChannel(TOutRole.ShutterOpenClose)
            End If
            If value = CheckState.Unchecked Then
                CardClearDigitalChannel(TOutRole.ShutterOnOff)
                CardClearDigitalChannel(TOutRole.ShutterOpenClose)
            End If
        End Set
    End Property


    ''' <summary>
    ''' The getter is true when both shutter relays are off. The setter ignores the value, so any
    ''' assignment, even Unchecked, stops the shutter.
    ''' </summary>
    Public Property ShutterStop() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If (Out(TOutRole.ShutterOnOff) = CheckState.Unchecked) And (Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked) Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)

            CardClearDigitalChannel(TOutRole.ShutterOnOff)
            CardClearDigitalChannel(TOutRole.ShutterOpenClose)
        End Set
    End Property
#End Region

#Region "ROOF"
    ''' <summary>
    ''' RoofIsOpening through RoofIsClose take the values 1 to 4, following RoofStop = 0.
    ''' </summary>
    Public Enum TRoofState
        RoofUnknown = -1
        RoofStop = 0

        RoofIsOpening
        RoofIsClosing

        RoofIsOpen
        RoofIsClose
    End Enum

    Private Roof_State As TRoofState = TRoofState.RoofStop

    ''' <summary>
    ''' This is only stored. Unlike ShutterState, RoofState decides an unknown state from the relay
    ''' outputs rather than from this command.
    ''' </summary>
    Public Property RoofCommand() As SolviRa.VellmanK8055Card.TRoofState
        Get
            Return Roof_Command
        End Get
        Set(ByVal value As SolviRa.VellmanK8055Card.TRoofState)
            Roof_Command = value
        End Set
    End Property

    Private Roof_Command As TRoofState = TRoofState.RoofStop

    Public Property RoofCommandOld() As SolviRa.VellmanK8055Card.TRoofState
        Get
            Return Roof_Command_Old
        End Get
        Set(ByVal value As SolviRa.VellmanK8055Card.TRoofState)
            Roof_Command_Old = value
        End Set
    End Property

    Private Roof_Command_Old As TRoofState = TRoofState.RoofStop

    ''' <summary>
    ''' Uses the same precedence as ShutterState: relay states first, then the limit sensors
    ''' override them. When both roof relays are off, the state is RoofUnknown if neither sensor is
    ''' set, or if both are set. For example, relays off with only RoofClose set gives RoofIsClose.
    ''' The result is cached in Roof_State for RoofStateTxt.
    ''' </summary>
    Public ReadOnly Property RoofState() As TRoofState
        Get
            If RoofClose Then Roof_State = TRoofState.RoofIsClosing
            If RoofOpen Then Roof_State = TRoofState.RoofIsOpening
            If RoofStop Then Roof_State = TRoofState.RoofStop

            If Inp(TInpRole.RoofOpen) Then Roof_State = TRoofState.RoofIsOpen
            If Inp(TInpRole.RoofClose) Then Roof_State = TRoofState.RoofIsClose

            If (RoofStop = CheckState.Checked) And (Inp(TInpRole.RoofOpen) = CheckState.Unchecked) And (Inp(TInpRole.RoofClose) = CheckState.Unchecked) Then Roof_State = TRoofState.RoofUnknown
            If (RoofStop = CheckState.Checked) And (Inp(TInpRole.RoofOpen) = CheckState.Checked) And (Inp(TInpRole.RoofClose) = CheckState.Checked) Then Roof_State = TRoofState.RoofUnknown
            Return Roof_State
        End Get
    End Property

    ''' <summary>
    ''' Reads the cached Roof_State, so it is current only after RoofState has been evaluated.
    ''' </summary>
    Public ReadOnly Property RoofStateTxt() As String
        Get
            Dim s As String = "Roof Error"

            Select Case Roof_State
                Case TRoofState.RoofIsOpen : s = "Open"
                Case TRoofState.RoofIsClose : s = "Close"
                Case TRoofState.RoofStop : s = "Stopped"
                Case TRoofState.RoofIsClosing : s = "Closing Now"
                Case TRoofState.RoofIsOpening : s = "Opening Now"
                Case TRoofState.RoofUnknown : s = "Roof Error"
            End Select
            Return s
        End Get
    End Property

    ''' <summary>
    ''' RoofOnOff powers the roof motor and RoofOpenClose sets the direction, checked for open. Each
    ''' change goes through CardSetDigitalChannel or CardClearDigitalChannel, which updates both the
    ''' card and the cache.
    ''' </summary>
    Public Property RoofOpen() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If (Out(TOutRole.RoofOnOff) = CheckState.Checked) And (Out(TOutRole.RoofOpenClose) = CheckState.Checked) Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Checked Then
                CardSetDigitalChannel(TOutRole.RoofOnOff)
                CardSetDigitalChannel(TOutRole.RoofOpenClose)
            End If
            If value = CheckState.Unchecked Then
                CardClearDigitalChannel(TOutRole.RoofOnOff)
                CardClearDigitalChannel(TOutRole.RoofOpenClose)
            End If
        End Set
    End Property

    Public Property RoofClose() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If (Out(TOutRole.RoofOnOff) = CheckState.Checked) And (Out(TOutRole.RoofOpenClose) = CheckState.Unchecked) Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Checked Then
                CardSetDigitalChannel(TOutRole.RoofOnOff)
                CardClearDigitalChannel(TOutRole.RoofOpenClose)
            End If
            If value = CheckState.Unchecked Then
                CardClearDigitalChannel(TOutRole.RoofOnOff)
                CardClearDigitalChannel(TOutRole.RoofOpenClose)
            End If
        End Set
    End Property

    ''' <summary>
    ''' As with ShutterStop, the value is ignored and any assignment turns both roof relays off.
    ''' </summary>
    Public Property RoofStop() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If (Out(TOutRole.RoofOnOff) = CheckState.Unchecked) And (Out(TOutRole.RoofOpenClose) = CheckState.Unchecked) Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            CardClearDigitalChannel(TOutRole.RoofOnOff)
            CardClearDigitalChannel(TOutRole.RoofOpenClose)
        End Set
    End Property

#End Region

#Region "OTHERS"


    ''' <summary>
    ''' The getter reads only the cached state. The setter switches the card channel that OutRole
    ''' maps to TelescopeOnOff and ignores Indeterminate.
    ''' </summary>
    Public Property TelescopeOnOff() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If Out(VellmanK8055Card.TOutRole.TelescopeOnOff) = CheckState.Checked Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.TelescopeOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel(TOutRole.TelescopeOnOff)


        End Set
    End Property

    ''' <summary>
    ''' Works the same way as TelescopeOnOff, for the CCD role.
    ''' </summary>
    Public Property CCDOnOff() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If Out(TOutRole.CCDOnOff) = CheckState.Checked Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.CCDOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel(TOutRole.CCDOnOff)
        End Set
    End Property
    ''' <summary>
    ''' Works the same way as TelescopeOnOff, for the light role.
    ''' </summary>
    Public Property LightOnOff() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If Out(TOutRole.LightOnOff) = CheckState.Checked Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.LightOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel(TOutRole.LightOnOff)
        End Set
    End Property

    ''' <summary>
    ''' Works the same way as TelescopeOnOff, for the fan role.
    ''' </summary>
    Public Property FanOnOff() As CheckState
        Get
            Dim s As CheckState = CheckState.Unchecked
            If Out(TOutRole.FanOnOff) = CheckState.Checked Then
                s = CheckState.Checked
            End If
            Return s
        End Get
        Set(ByVal value As CheckState)
            If value = CheckState.Unchecked Then CardClearDigitalChannel(TOutRole.FanOnOff)
            If value = CheckState.Checked Then CardSetDigitalChannel(TOutRole.FanOnOff)
        End Set
    End Property



#End Region


    ''' <summary>
    ''' Counters are numbered 1 and 2, as in CardOpen. The Byte counter number widens to Integer for
    ''' the DLL call.
    ''' </summary>
    Public Sub CardSetCounterDebounceTime(ByVal CounterNr As Byte, ByVal DebounceTime As Integer)
        SetCounterDebounceTime(CounterNr, DebounceTime)
    End Sub

    ''' <summary>
    ''' Clears the card outputs and the role cache together, so output getters read Unchecked
    ''' afterwards. A bare ClearAllDigital leaves the cache as it was.
    ''' </summary>
    Public Sub CardClearAllDigital()
        ClearAllDigital()
        Dim I As Integer
        For I = 1 To 8
            Out(I) = CheckState.Unchecked
        Next I
    End Sub

    ''' <summary>
    ''' Drives the physical channel mapped from the role, but records the state under the role. For
    ''' example, with OutRole(ShutterOnOff) = 3, card channel 3 turns on while Out(1) becomes
    ''' Checked.
    ''' </summary>
    Public Sub CardSetDigitalChannel(ByVal Channel As TOutRole)

        SetDigitalChannel(OutRoleToOutput(Channel))
        Out(Channel) = CheckState.Checked

    End Sub

    Public Sub CardClearDigitalChannel(ByVal Channel As TOutRole)

        ClearDigitalChannel(OutRoleToOutput(Channel))
        Out(Channel) = CheckState.Unchecked
    End Sub

    ''' <summary>
    ''' The card is touched only when the requested state differs from the cache. An Indeterminate
    ''' state updates the cache but sends nothing to the card.
    ''' </summary>
    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)
        If (Out(Channel) <> state) Then
            Out(Channel) = state
            Select Case state
                Case CheckState.Checked
                    CardSetDigitalChannel(Channel)
                Case CheckState.Unchecked
                    CardClearDigitalChannel(Channel)
            End Select
        End If
    End Sub

    Public Sub CardResetCounter(ByVal CounterNr As Integer)
        ResetCounter(CounterNr)
    End Sub

    ''' <summary>
    ''' Returns the DLL count for counter 1 or 2. CardOpen and CardResetCounter zero it.
    ''' </summary>
    Public Function CardReadCounter(ByVal CounterNr As Integer) As Integer
        Return ReadCounter(CounterNr)
    End Function

End Class
