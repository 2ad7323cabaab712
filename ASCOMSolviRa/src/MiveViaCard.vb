' Drives a USB digital I/O card through the DCMlib DCMClass to run a shutter, a roof, and on/off
' outputs for telescope, CCD, light and fan. CardOpen finds and opens the first device, loading
' role and name mappings from My.Settings on the way. CardState_Current then reads all digital
' lines as one integer and, when that differs from CardState_Old, refreshes the cached mOut and
' mInp arrays by role. Shutter and roof properties derive commands and states from that cache
' only. Setters switch relays through setStateOutDigitalChannel, which maps a role to a hardware
' channel via OutRole and updates the cache, so callers must open the card and refresh the state
' before reading ShutterState or RoofState.
#Region "Imports"
#End Region

Public Class MiveViaCard

#Region "Default Strings Name"
    ''' <summary>
    ''' Index 0 is empty so names line up with the 1-based TInpRole values;
    ''' RestoreInpOutRolesAndNamesDefaultValue copies entries 1 to 5 back into the live names.
    ''' </summary>
    Public DefInputName() As String = {"", "AtPark", "Shutter Open", "Shutter Close", "Roof Open", "Roof Close"}

    ''' <summary>
    ''' Same layout for the eight outputs: index 0 is a placeholder and entries 1 to 8 match
    ''' TOutRole values.
    ''' </summary>
    Public DefOutputName() As String = {"", "Shutter On/Off", "Shutter Open/Close", "Roof On/Off", "Roof Open/Close", "Telescope", "CCD", "Light", "FAN"}

#End Region

#Region "Types and Enumarations"
    ''' <summary>
    ''' These values are also stored in mInpRole as hardware input numbers, so a stored number
    ''' outside 1 to 5 matches no hardware input in GetInput.
    ''' </summary>
    Public Enum TInpRole As Byte

        ' Tip -> variabile ENUMERATION assegnata direttamente i valori equivalenti ai corrispondenti indici dell'INPUT

        TelescopeAtPark = 1
        ShutterOpen = 2
        ShutterClose = 3
        RoofOpen = 4
        RoofClose = 5
    End Enum


    ''' <summary>
    ''' Values double as hardware channel numbers: OutRole maps a role to one of these, and that
    ''' number is what the write methods send to the card.
    ''' </summary>
    Public Enum TOutRole As Integer

        ' Tip -> variabile ENUMERATION assegnata direttamente i valori equivalenti ai corrispondenti indici dell'OUTPUT

        ShutterOnOff = 1
        ShutterOpenClose = 2
        RoofOnOff = 3
        RoofOpenClose = 4
        TelescopeOnOff = 5
        CCDOnOff = 6
        LightOnOff = 7
        FanOnOff = 8
    End Enum

#End Region


#Region "Variables"
    ' USB Card Variables
    Dim Card As New DCMlib.DCMClass
    ''' <summary>
    ''' Device handle from OpenDevices; 0 means no card was opened, and CardClose acts only when it
    ''' is positive.
    ''' </summary>
    Dim CardHandler = 0
    ''' <summary>
    ''' Number of devices found; it stays 0 until FindDevices reports one, and CardInit searches
    ''' only while it is 0.
    ''' </summary>
    Dim CardCounts = 0
    Dim CardList As Object = Nothing

    ' USB Card State
    Dim CardState As Integer = -1
    Dim CardStateCurrent As Long = -1
    ''' <summary>
    ''' Compared with each new reading to decide whether the cached arrays are refreshed; only the
    ''' CardState_Old setter changes it.
    ''' </summary>
    Dim CardStateOld As Long = -1
    Dim CardActionCurrent As TAction
    Dim CardActionOld As TAction

    ' Input States variables 
    Dim Shutter_State As TShutterState = TShutterState.ShutterStop
    Dim Shutter_Command As TShutterState = TShutterState.ShutterStop
    Dim Shutter_Command_Old As TShutterState = TShutterState.ShutterStop
    Dim Roof_State As TRoofState = TRoofState.RoofStop
    Dim Roof_Command As TRoofState = TRoofState.RoofStop
    Dim Roof_Command_Old As TRoofState = TRoofState.RoofStop

    ''' <summary>
    ''' Error code written by every DCMlib call, so it holds only the most recent result; CardOpen
    ''' checks it right after OpenDevices.
    ''' </summary>
    Dim ErrorNum


#End Region

#Region "Card Functions"

#Region "Private"

    ' USB SETTING DEFAULT NAME

    Private Sub GetOutputNamesFromDefSettings()

        ' Settings names replace the defaults cloned at construction, one per output role.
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


    ' USB SETTING DEFAULT PIN ROLE


    Private Sub GetOutRoleFromDefSettings()
        ' Loads the hardware channel number assigned to each output role; these values decide
        ' which physical relay each role switches.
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
        ' Loads the hardware input number for each sensor role; GetInput selects on these values.
        InpRole(TInpRole.TelescopeAtPark) = My.Settings.Def_Sensor_Role_Number_1_Scope_At_Park
        InpRole(TInpRole.ShutterOpen) = My.Settings.Def_Sensor_Role_Number_2_Shutter_Open
        InpRole(TInpRole.ShutterClose) = My.Settings.Def_Sensor_Role_Number_3_Shutter_Close
        InpRole(TInpRole.RoofOpen) = My.Settings.Def_Sensor_Role_Number_4_Roof_Open
        InpRole(TInpRole.RoofClose) = My.Settings.Def_Sensor_Role_Number_5_Roof_Close

    End Sub

    'Include new Card

    ' State
    Private mInp(5) As CheckState
    ''' <summary>
    ''' Along with mInp above, cached states indexed by role, 1 to 5 and 1 to 8, with element 0
    ''' unused; they change on relay writes and when CardState_Current sees a new reading.
    ''' </summary>
    Private mOut(8) As CheckState

    ' Name
    Private mInputName() As String = DefInputName.Clone()
    ''' <summary>
    ''' Clone gives each instance its own name arrays, so assigning InputName or OutputName never
    ''' alters DefInputName or DefOutputName.
    ''' </summary>
    Private mOutputName() As String = DefOutputName.Clone()

    ' Role
    Private mInpRole(5) As TInpRole
    ''' <summary>
    ''' Role-to-hardware maps indexed by role; until settings or defaults are loaded every entry is
    ''' 0, which matches no hardware channel.
    ''' </summary>
    Private mOutRole(8) As TOutRole


    ''' <summary>
    ''' Clears the cached states, loads roles and names from My.Settings, then searches for devices
    ''' only when none were found earlier, and returns the device count.
    ''' </summary>
    Private Function CardInit()

        Dim I As Integer

        ' All Input to Unchecked
        For I = 1 To 5
            Inp(I) = CheckState.Unchecked
        Next
        ' All Output to Unchecked
        For I = 1 To 8
            Out(I) = CheckState.Unchecked
        Next

        GetInputRoleFromDefSettings()

        GetOutRoleFromDefSettings()

        GetOutputNamesFromDefSettings()

        GetInputNamesFromDefSettings()


        ' A call after a successful search keeps the existing count and device list.
        If CardCounts = 0 Then
            ' FindDevices fills CardList, which CardOpen indexes at 0, and sets ErrorNum.
            CardCounts = Card.FindDevices(CardList, ErrorNum)
        End If

        Return CardCounts
    End Function


    ' IO FUNCTION 

    ' Get INPUT check by ID input Role
    Private ReadOnly Property GetInput(ByVal i As TInpRole) As CheckState
        Get

            ' InpRole(i) gives the hardware input number for role i; for example, if
            ' TelescopeAtPark is mapped to 3, this returns Inp3. A number outside 1 to 5 matches
            ' no case, and the property returns Unchecked, the type's default value.
            Select Case InpRole(i) ' INPUT ID 

                Case TInpRole.TelescopeAtPark
                    Return Inp1 ' Driver INPUT ID = Hardware INPUT ID
                Case TInpRole.ShutterOpen
                    Return Inp2 ' Driver INPUT ID = Hardware INPUT ID
                Case TInpRole.ShutterClose
                    Return Inp3 ' Driver INPUT ID = Hardware INPUT ID
                Case TInpRole.RoofOpen
                    Return Inp4 ' Driver INPUT ID = Hardware INPUT ID
                Case TInpRole.RoofClose
                    Return Inp5 ' Driver INPUT ID = Hardware INPUT ID


            End Select
        End Get
    End Property

    ' Get OUTPUT check by Role 

    Private ReadOnly Property GetOutput(ByVal i As TOutRole) As CheckState

        Get

            ' Same translation for outputs: with RoofOnOff mapped to 3 the result is Out3, which
            ' reads bit 17. An unmapped number returns Unchecked.
            Select Case OutRole(i) ' Hardware OUTPUT channel of the role

                Case TOutRole.ShutterOnOff
                    Return Out1
                Case TOutRole.ShutterOpenClose
                    Return Out2
                Case TOutRole.RoofOnOff
                    Return Out3
                Case TOutRole.RoofOpenClose
                    Return Out4
                Case TOutRole.TelescopeOnOff
                    Return Out5
                Case TOutRole.CCDOnOff
                    Return Out6
                Case TOutRole.LightOnOff
                    Return Out7
                Case TOutRole.FanOnOff
                    Return Out8
            End Select
        End Get

    End Property

    ''' <summary>
    ''' Used by the write methods so the card receives the hardware channel while the cache stays
    ''' keyed by role.
    ''' </summary>
    Private Function OutRoleToOutput(ByVal i As TOutRole) As TOutRole
        Return OutRole(i)

    End Function

    ' Hardware INPUT bits

    Private ReadOnly Property Inp1() As CheckState
        Get
            ' Inputs come from bits 12 to 15 of the ReadAllDigital value and relays from bits 16
            ' to 23. Input 1 is inverted: a set bit 12 reports Unchecked. With CardState = 4096
            ' only bit 12 is set, so Inp1 is Unchecked.
            Dim State As CheckState = getBit(CardState, 12)

            If State = CheckState.Checked Then
                State = CheckState.Unchecked
            Else
                State = CheckState.Checked
            End If

            Return State
        End Get
    End Property

    Private ReadOnly Property Inp2() As CheckState
        Get
            Return getBit(CardState, 13)
        End Get
    End Property

    Private ReadOnly Property Inp3() As CheckState
        Get
            ' Input 3 has no bit of its own: it is Checked only when bit 13 (Inp2) is clear and
            ' both shutter relays are off in the cached Out array, so it depends on outputs being
            ' refreshed before inputs.
            Dim State As CheckState = CheckState.Unchecked

            If Inp2 = CheckState.Checked Then State = CheckState.Unchecked

            If Inp2 = CheckState.Unchecked And ShutterStop = CheckState.Checked Then State = CheckState.Checked

            Return State
        End Get
    End Property

    Private ReadOnly Property Inp4() As CheckState
        Get
            Return getBit(CardState, 14)
        End Get
    End Property

    Private ReadOnly Property Inp5() As CheckState
        Get
            Return getBit(CardState, 15)
        End Get
    End Property

    ' Hardware OUTPUT bits

    Private ReadOnly Property Out1() As CheckState
        Get
            Return getBit(CardState, 16)
        End Get
    End Property

    Private ReadOnly Property Out2() As CheckState
        Get
            ' Channels 2 and 3 read bits 18 and 17, crossed, while every other channel reads bit
            ' 15 plus its channel number.
            Return getBit(CardState, 18)
        End Get
    End Property

    Private ReadOnly Property Out3() As CheckState
        Get
            Return getBit(CardState, 17)
        End Get
    End Property

    Private ReadOnly Property Out4() As CheckState
        Get
            Return getBit(CardState, 19)
        End Get
    End Property

    Private ReadOnly Property Out5() As CheckState
        Get
            Return getBit(CardState, 20)
        End Get
    End Property

    Private ReadOnly Property Out6() As CheckState
        Get
            Return getBit(CardState, 21)
        End Get
    End Property

    Private ReadOnly Property Out7() As CheckState
        Get
            Return getBit(CardState, 22)
        End Get
    End Property

    Private ReadOnly Property Out8() As CheckState
        Get
            Return getBit(CardState, 23)
        End Get
    End Property

#End Region

#Region "Public"

    'Get the state of the i-th input EVERY COUNT
    Public Property Inp(ByVal i As TInpRole) As CheckState
        Get
            ' Indexed by role value; a value outside 0 to 5 raises IndexOutOfRangeException.
            Return mInp(i)
        End Get
        Set(ByVal value As CheckState)
            mInp(i) = value
        End Set
    End Property

    'Get the i-th output state EVERY COUNT
    Public Property Out(ByVal i As TOutRole) As CheckState
        Get
            Return mOut(i)
        End Get
        Set(ByVal value As CheckState)
            mOut(i) = value
        End Set
    End Property


    'Get the i-th input ROLE Name
    Public Property InputName(ByVal i As TInpRole) As String
        Get
            Return mInputName(i)
        End Get
        Set(ByVal value As String)
            mInputName(i) = value
        End Set
    End Property

    'Get the i-th output ROLE Name
    Public Property OutputName(ByVal i As TOutRole) As String
        Get
            Return mOutputName(i)
        End Get
        Set(ByVal value As String)
            mOutputName(i) = value
        End Set
    End Property

    'Get the i-th input ROLE in the Hardware
    Public Property InpRole(ByVal i As TInpRole) As TInpRole
        Get
            ' Returns the hardware input number assigned to role i; changing it changes which
            ' physical line GetInput reads for that role.
            Return mInpRole(i)
        End Get
        Set(ByVal value As TInpRole)
            mInpRole(i) = value
        End Set
    End Property

    'Get the i-th output ROLE in the Hardware
    Public Property OutRole(ByVal i As TOutRole) As TOutRole
        Get
            ' Changing an entry changes which relay the write methods switch and which bit
            ' GetOutput reads for that role.
            Return mOutRole(i)
        End Get
        Set(ByVal value As TOutRole)
            mOutRole(i) = value
        End Set
    End Property


    Public ReadOnly Property CardName()
        Get
            Return "MiveViaUSBCard"
        End Get
    End Property


    ''' <summary>
    ''' Reloads role maps and names from My.Settings without clearing cached states or searching for
    ''' devices, unlike CardInit.
    ''' </summary>
    Public Sub SetInpOutRolesAndNamesFromDefSettings()

        GetInputRoleFromDefSettings()

        GetOutRoleFromDefSettings()

        GetOutputNamesFromDefSettings()

        GetInputNamesFromDefSettings()

    End Sub


    ''' <summary>
    ''' Restores identity maps, role q to hardware q, together with the built-in names. For example,
    ''' afterwards OutRole(RoofOnOff) is 3, so RoofOnOff switches hardware channel 3.
    ''' </summary>
    Public Sub RestoreInpOutRolesAndNamesDefaultValue()

        Dim q As Integer

        For q = 1 To 5
            InputName(q) = DefInputName(q)
            InpRole(q) = q
        Next
        For q = 1 To 8
            OutputName(q) = DefOutputName(q)
            OutRole(q) = q
        Next

    End Sub


    ''' <summary>
    ''' Opens the first device found and returns its handle, or 0 when no device exists. CardInit,
    ''' with its settings load, runs only while no device has been found.
    ''' </summary>
    Public Function CardOpen()

        If CardCounts = 0 Then CardInit()

        If CardCounts > 0 Then

            CardHandler = Card.OpenDevices(CardList(0), ErrorNum)


            ' Counter limits of plus and minus 10000 are set only when the open reported no error.
            If ErrorNum = 0 Then

                Card.SetCounterMax(CardHandler, 10000, ErrorNum)
                Card.SetCounterMin(CardHandler, -10000, ErrorNum)

            End If

        Else

            ' No device: the handle is reset so CardClose and callers see 0.
            CardHandler = 0

        End If

        Return CardHandler
    End Function

    Public Sub CardClose()

        ' Skipped when no device was opened; the handle value itself is kept after closing.
        If CardHandler > 0 Then Card.CloseDevice(CardHandler, ErrorNum)

    End Sub

    ' Get the text state of the Card.
    Public ReadOnly Property CardStateTxt() As String

        Get
            ' Any nonzero count is reported as found, while CardExists requires a positive count.
            Select Case CardCounts
                Case 0
                    Return "MiveViaUSB Card not found"
                Case Else
                    Return "MiveViaUSB Card found"
            End Select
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


    ' byte = 8 bit 
    Shared Function getBit(ByVal value As Integer, ByVal BitNumber As Integer) As CheckState

        ' BitConverter.GetBytes turns the Integer into 4 bytes, so the array has 32 entries and
        ' index n is bit n of the value on little-endian systems; 131072 has only bit 17 set. If
        ' the check fails, the function returns Nothing, which converts to Unchecked.
        Dim myBitArray As New BitArray(BitConverter.GetBytes(value))

        If myBitArray.Length >= BitNumber Then
            If myBitArray(BitNumber) Then Return CheckState.Checked Else Return CheckState.Unchecked
        End If

    End Function

    ''' <summary>
    ''' Callers store the last reading here; CardState_Current compares against it but never updates
    ''' it.
    ''' </summary>
    Public Property CardState_Old() As Long
        Get
            Return CardStateOld
        End Get
        Set(ByVal value As Long)
            CardStateOld = value
        End Set
    End Property


    ' Refresh the state of the card
    Public ReadOnly Property CardState_Current() As Long
        Get

            ' Reset first so that without a card the result is -1 and the cache is left as it was.
            CardState = -1

            If CardExists Then

                CardState = Card.ReadAllDigital(CardHandler, ErrorNum)

                ' Compare Current and Old Card state
                If CardStateOld <> CardState Then

                    ' Read -> All Output
                    Dim I As Integer
                    ' Outputs are refreshed before inputs because Inp3 derives from the shutter
                    ' relay states in the Out cache; swapping the loops would compute it from
                    ' stale outputs.
                    For I = 1 To 8
                        Out(I) = GetOutput(I)
                    Next

                    ' Read -> All Input
                    For I = 1 To 5
                        Inp(I) = GetInput(I)
                    Next

                End If

                CardStateCurrent = CardState

            End If


            Return CardState

        End Get
    End Property

#End Region

#End Region

#Region "Action_State mgmt"
    ''' <summary>
    ''' Values are numbered from 0 in declaration order, doNothing being 0; CardActionCurrent and
    ''' CardActionOld are typed by it.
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
#End Region


#Region "SHUTTER Function"

    ''' <summary>
    ''' ShutterUnknown is -1 and the rest count up from 0, so ShutterStop is 0 and ShutterIsClose is
    ''' 4; ShutterStop is also the initial Shutter_State.
    ''' </summary>
    Public Enum TShutterState

        ' Tip -> Variabile ENUMERATION per la gestione dello stato dello SHUTTER

        ShutterUnknown = -1
        ShutterStop
        ShutterIsOpening
        ShutterIsClosing
        ShutterIsOpen
        ShutterIsClose

    End Enum

#Region "Private"


#End Region

#Region "Public"

    ''' <summary>
    ''' Stores a requested command only; reading or writing it switches no relay.
    ''' </summary>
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


    ''' <summary>
    ''' Each test below can overwrite the one before, so the last passing test wins: end switches
    ''' override motion, and relays off with both or neither end switch gives ShutterUnknown.
    ''' CheckState values are tested as Booleans, so any nonzero state counts as true. Example:
    ''' power and direction on with the open switch active gives IsOpening, then IsOpen. With power
    ''' off, direction on and no end switch active, no test passes and the previous Shutter_State is
    ''' returned.
    ''' </summary>
    Public ReadOnly Property ShutterState() As TShutterState

        Get

            ' Set shutter state only once. If the state change again
            ' Check state if is different , check the CURRENT COMMAND with the singol INPUT 

            If ShutterClose Then Shutter_State = TShutterState.ShutterIsClosing

            If ShutterOpen Then Shutter_State = TShutterState.ShutterIsOpening

            If ShutterStop Then Shutter_State = TShutterState.ShutterStop

            If Inp(TInpRole.ShutterOpen) Then Shutter_State = TShutterState.ShutterIsOpen

            If Inp(TInpRole.ShutterClose) Then Shutter_State = TShutterState.ShutterIsClose

            If ShutterStop = CheckState.Checked And Inp(TInpRole.ShutterOpen) = CheckState.Unchecked And Inp(TInpRole.ShutterClose) = CheckState.Unchecked Then _
            Shutter_State = TShutterState.ShutterUnknown

            If ShutterStop = CheckState.Checked And Inp(TInpRole.ShutterOpen) = CheckState.Checked And Inp(TInpRole.ShutterClose) = CheckState.Checked Then _
            Shutter_State = TShutterState.ShutterUnknown

            Return Shutter_State

        End Get

    End Property


    Public ReadOnly Property ShutterStateTxt() As String

        Get

            Dim a As String = "Shutter Error"

            ' Reads the stored field, not ShutterState, so the text reflects the last time
            ' ShutterState was evaluated; call ShutterState first for a current text.
            Select Case Shutter_State

                Case TShutterState.ShutterIsOpen
                    a = "Open"
                Case TShutterState.ShutterIsClose
                    a = "Close"
                Case TShutterState.ShutterStop
                    a = "Stopped"
                Case TShutterState.ShutterIsClosing
                    a = "Closing"
                Case TShutterState.ShutterIsOpening
                    a = "Opening"
                Case TShutterState.ShutterUnknown
                    a = "Shutter Error"

            End Select

            Return a

        End Get

    End Property


    ''' <summary>
    ''' Checked only with power and direction relays both on. Its setter passes the value straight
    ''' to the power relay and leaves direction alone, so Unchecked here also cuts power to a
    ''' closing move.
    ''' </summary>
    Public Property ShutterOpen() As CheckState

        Get
            Dim Command As CheckState = CheckState.Unchecked


            If Out(TOutRole.ShutterOnOff) = CheckState.Checked And Out(TOutRole.ShutterOpenClose) = CheckState.Checked Then Command = CheckState.Checked

            Return Command

        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.ShutterOnOff, value)

        End Set
    End Property


    ''' <summary>
    ''' True when power is on and direction is off. The setter drives only the direction relay,
    ''' off for Checked and on for Unchecked, so a full move takes both this setter and ShutterOpen.
    ''' </summary>
    Public Property ShutterClose() As CheckState
        Get

            Dim Command As CheckState = CheckState.Unchecked


            If Out(TOutRole.ShutterOnOff) = CheckState.Checked And Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked Then Command = CheckState.Checked


            Return Command

        End Get

        Set(ByVal value As CheckState)
            If value = CheckState.Checked Then setStateOutDigitalChannel(TOutRole.ShutterOpenClose, CheckState.Unchecked)
            If value = CheckState.Unchecked Then setStateOutDigitalChannel(TOutRole.ShutterOpenClose, CheckState.Checked)

        End Set

    End Property


    ''' <summary>
    ''' Checked when both relays are off. The setter ignores the assigned value and always clears
    ''' both relays, writing to the card even when the cache already shows them off.
    ''' </summary>
    Public Property ShutterStop() As CheckState
        Get

            Dim Command As CheckState = CheckState.Unchecked


            If Out(TOutRole.ShutterOnOff) = CheckState.Unchecked And Out(TOutRole.ShutterOpenClose) = CheckState.Unchecked Then Command = CheckState.Checked


            Return Command

        End Get

        Set(ByVal value As CheckState)
            CardClearDigitalChannel(TOutRole.ShutterOnOff)
            CardClearDigitalChannel(TOutRole.ShutterOpenClose)

        End Set

    End Property

#End Region

#End Region

#Region "ROOF Function"

    Public Enum TRoofState

        ' Tip -> Variabile ENUMERATION per la gestione dello stato del TETTO
        RoofUnknown = -1
        RoofStop
        RoofIsOpening
        RoofIsClosing
        RoofIsOpen
        RoofIsClose


    End Enum

#Region "Private"

#End Region

#Region "Public"

    ''' <summary>
    ''' Stores a requested command only; no relay is switched by it.
    ''' </summary>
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


    ''' <summary>
    ''' Same precedence as ShutterState, using the roof relays and roof end switches; with RoofOnOff
    ''' off, RoofOpenClose on and no end switch active, the previous Roof_State is kept.
    ''' </summary>
    Public ReadOnly Property RoofState() As TRoofState
        Get

            ' Set roof state only once. If the state change again
            ' Check state if is different , check the CURRENT COMMAND with the singol INPUT 

            If RoofClose Then Roof_State = TRoofState.RoofIsClosing

            If RoofOpen Then Roof_State = TRoofState.RoofIsOpening

            If RoofStop Then Roof_State = TRoofState.RoofStop

            If Inp(TInpRole.RoofOpen) Then Roof_State = TRoofState.RoofIsOpen

            If Inp(TInpRole.RoofClose) Then Roof_State = TRoofState.RoofIsClose


            If RoofStop = CheckState.Checked And Inp(TInpRole.RoofOpen) = CheckState.Unchecked And Inp(TInpRole.RoofClose) = CheckState.Unchecked Then _
            Roof_State = TRoofState.RoofUnknown

            If RoofStop = CheckState.Checked And Inp(TInpRole.RoofOpen) = CheckState.Checked And Inp(TInpRole.RoofClose) = CheckState.Checked Then _
            Roof_State = TRoofState.RoofUnknown

            Return Roof_State

        End Get

    End Property


    Public ReadOnly Property RoofStateTxt() As String

        Get

            Dim a As String = "Roof Error"

            ' Reads Roof_State as last set by RoofState, not a fresh derivation.
            Select Case Roof_State

                Case TRoofState.RoofIsOpen
                    a = "Open"
                Case TRoofState.RoofIsClose
                    a = "Close"
                Case TRoofState.RoofStop
                    a = "Stopped"
                Case TRoofState.RoofIsClosing
                    a = "Closing"
                Case TRoofState.RoofIsOpening
                    a = "Opening"
                Case TRoofState.RoofUnknown
                    a = "Roof Error"

            End Select

            Return a

        End Get

    End Property


    ''' <summary>
    ''' Checked only with both roof relays on; the setter drives just the power relay, so RoofOpen =
    ''' Unchecked cuts power whichever way the roof moves.
    ''' </summary>
    Public Property RoofOpen() As CheckState
        Get

            Dim Command As CheckState = CheckState.Unchecked


            If Out(TOutRole.RoofOnOff) = CheckState.Checked And Out(TOutRole.RoofOpenClose) = CheckState.Checked Then Command = CheckState.Checked


            Return Command

        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.RoofOnOff, value)

        End Set
    End Property

    ''' <summary>
    ''' True when power is on and direction is off. The setter switches only the direction
    ''' relay, off for Checked and on for Unchecked.
    ''' </summary>
    Public Property RoofClose() As CheckState
        Get

            Dim Command As CheckState = CheckState.Unchecked


            If Out(TOutRole.RoofOnOff) = CheckState.Checked And Out(TOutRole.RoofOpenClose) = CheckState.Unchecked Then Command = CheckState.Checked


            Return Command

        End Get


        Set(ByVal value As CheckState)
            If value = CheckState.Checked Then setStateOutDigitalChannel(TOutRole.RoofOpenClose, CheckState.Unchecked)
            If value = CheckState.Unchecked Then setStateOutDigitalChannel(TOutRole.RoofOpenClose, CheckState.Checked)

        End Set

    End Property


    ''' <summary>
    ''' Any assigned value clears both roof relays unconditionally.
    ''' </summary>
    Public Property RoofStop() As CheckState
        Get


            Dim Command As CheckState = CheckState.Unchecked


            If Out(TOutRole.RoofOnOff) = CheckState.Unchecked And Out(TOutRole.RoofOpenClose) = CheckState.Unchecked Then Command = CheckState.Checked


            Return Command

        End Get

        Set(ByVal value As CheckState)
            CardClearDigitalChannel(TOutRole.RoofOnOff)
            CardClearDigitalChannel(TOutRole.RoofOpenClose)

        End Set

    End Property

#End Region

#End Region

#Region "Others Function"

#Region "Private"
#End Region


#Region "Public"

    ''' <summary>
    ''' The getter mirrors the cached relay state and the setter writes only when the cache differs;
    ''' the CCD, light and fan properties below follow the same pattern.
    ''' </summary>
    Public Property TelescopeOnOff() As CheckState
        Get
            Dim Command As CheckState = CheckState.Unchecked

            If Out(TOutRole.TelescopeOnOff) = CheckState.Checked Then Command = CheckState.Checked

            Return Command


        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.TelescopeOnOff, value)


        End Set

    End Property

    Public Property CCDOnOff() As CheckState
        Get
            Dim Command As CheckState = CheckState.Unchecked

            If Out(TOutRole.CCDOnOff) = CheckState.Checked Then Command = CheckState.Checked

            Return Command


        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.CCDOnOff, value)

        End Set

    End Property

    Public Property LightOnOff() As CheckState
        Get
            Dim Command As CheckState = CheckState.Unchecked

            If Out(TOutRole.LightOnOff) = CheckState.Checked Then Command = CheckState.Checked

            Return Command


        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.LightOnOff, value)

        End Set

    End Property

    Public Property FanOnOff() As CheckState
        Get
            Dim Command As CheckState = CheckState.Unchecked

            If Out(TOutRole.FanOnOff) = CheckState.Checked Then Command = CheckState.Checked


            Return Command


        End Get
        Set(ByVal value As CheckState)
            setStateOutDigitalChannel(TOutRole.FanOnOff, value)

        End Set

    End Property

#End Region


#End Region

#Region "Basic Card Function"
    Public Sub CardSetCounterDebounceTime(ByVal CounterNr As Byte, ByVal DebounceTime As Integer)

        ' CUShort limits DebounceTime to 0 through 65535 and throws OverflowException outside that
        ' range.
        Card.SetCounterDebounceTime(CardHandler, CUShort(DebounceTime), ErrorNum)

    End Sub

    ''' <summary>
    ''' Clears every relay on the card in one call, then marks all eight cached roles off so the
    ''' cache matches.
    ''' </summary>
    Public Sub CardClearAllDigital()

        Card.ClearAllDigital(CardHandler, ErrorNum)
        Dim I As Integer
        For I = 1 To 8
            Out(I) = CheckState.Unchecked
        Next

    End Sub

    Public Sub CardSetDigitalChannel(ByVal Channel As TOutRole)


        ' The driver role is translated through OutRole to the hardware channel number before
        ' it is sent to the card; the cached state is kept under the role.
        Card.SetDigitalChannel(CardHandler, OutRoleToOutput(Channel), ErrorNum)
        Out(Channel) = CheckState.Checked

    End Sub

    Public Sub CardClearDigitalChannel(ByVal Channel As TOutRole)

        ' Mirror of CardSetDigitalChannel: the hardware channel comes from OutRole, and the cache
        ' is updated by role whatever ErrorNum the card call left.
        Card.ClearDigitalChannel(CardHandler, OutRoleToOutput(Channel), ErrorNum)
        Out(Channel) = CheckState.Unchecked

    End Sub

    ''' <summary>
    ''' The write is skipped when the cached Out already equals state. Out changes on each write
    ''' and on a CardState_Current refresh. Indeterminate matches neither case and sends nothing.
    ''' </summary>
    Public Sub setStateOutDigitalChannel(ByVal Channel As TOutRole, ByVal state As CheckState)

        If Out(Channel) <> state Then

            Select Case state

                Case CheckState.Checked
                    CardSetDigitalChannel(Channel)

                Case CheckState.Unchecked

                    CardClearDigitalChannel(Channel)

            End Select

        End If

    End Sub


    Public Sub CardResetCounter(ByVal CounterNr As Integer)

        ' Resets the card counter whose range CardOpen bounded to plus and minus 10000.
        Card.ResetCounter(CardHandler, ErrorNum)

    End Sub

    Public Function CardReadCounter(ByVal CounterNr As Integer) As Integer

        ' Returns the counter reading straight from the card; no cached value is involved.
        Return Card.ReadCounter(CardHandler, ErrorNum)

    End Function

#End Region

End Class
