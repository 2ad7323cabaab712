''' <summary>
''' The MiveVia and Velleman cards through CardIo on their stand-ins (stubs/ftd2xx.c and
''' stubs/k8055d.c): sensors written to their inputs files, outputs read from their state files.
''' </summary>
<Collection("MyRoof")>
Public Class CardTests
    Implements IDisposable

    ''' <summary>
    ''' Settings is the one shared default settings object, so values a test changes stay in place
    ''' for the next test. Every constructor therefore sets again the roles and limits it relies on.
    ''' </summary>
    Private ReadOnly Settings As Global.ASCOM.SolviRa.My.MySettings = Global.ASCOM.SolviRa.My.MySettings.Default
    ''' <summary>
    ''' Inputs holds the "In=value" lines that the card reads as its sensor lines. State holds the
    ''' "name=value" lines the card writes, which Kept reads.
    ''' </summary>
    Private ReadOnly Inputs As String = IO.Path.GetTempFileName()
    Private ReadOnly State As String = IO.Path.GetTempFileName()
    Private Card As CardIo

    Public Sub New()
        ' Both card kinds point at the same two files, so whichever card a test selects reads the
        ' same inputs and writes into the same state.
        For Each Name As String In {"MIVEVIA", "K8055"}
            Environment.SetEnvironmentVariable(Name & "_INPUTS", Inputs)
            Environment.SetEnvironmentVariable(Name & "_STATE", State)
        Next
        Settings.Def_USBCardAdress = 0
        ' With "Do not Use AtPark" the roof tests below move the roof without first setting the
        ' park input.
        Settings.Def_ParkSensorType = "Do not Use AtPark"
        Settings.Def_MaxRoofOpeningTime = 60
        Settings.Def_Sensor_Role_Number_1_Scope_At_Park = 1
        Settings.Def_Sensor_Role_Number_4_Roof_Open = 4
        Settings.Def_Sensor_Role_Number_5_Roof_Close = 5
        Settings.Def_Relays_Role_Number_7_Light_On_Off = 7
        Settings.Def_Relays_Role_Number_8_Fan_On_Off = 8
        MyRoof.m_scope = Nothing
    End Sub

    ''' <summary>
    ''' xUnit disposes each test's instance, so the outputs are cleared and the card is closed
    ''' before the files it uses are removed.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Card IsNot Nothing Then
            Card.CardClearAllDigital()
            Card.CardClose()
        End If
        IO.File.Delete(Inputs)
        IO.File.Delete(State)
    End Sub

    Private Sub Open(ByVal CardType As CardIo.TCardTypes)
        ' The inputs are written, all cleared, before the card exists, so CardOpen starts from a
        ' known file. For the MiveVia this means I1=1, its inverted park line at rest.
        Sensors(CardType)
        Card = New CardIo
        Card.Card_Select(CardType)
        Assert.True(Card.CardOpen() > 0)
        ' Handing the card to MyRoof lets Action_RoofOpen and CommandProcesor drive the same card
        ' the assertions read.
        MyRoof.card = Card
    End Sub

    ''' <summary>
    ''' Sets the hardware inputs (1 to 5) given, and clears the others. The MiveVia module has
    ''' four input lines (hardware inputs 1, 2, 4 and 5; its park line reads inverted), the
    ''' Velleman board five.
    ''' </summary>
    Private Sub Sensors(ByVal CardType As CardIo.TCardTypes, ByVal ParamArray Active() As Integer)
        Dim Text As String = ""
        If CardType = CardIo.TCardTypes.stMiveViaUSBCard Then
            ' MiveVia example: Sensors(stMiveViaUSBCard, 1, 4) writes I1=0, I2=0, I3=1, I4=0.
            ' Input 1 is written inverted, and inputs 4 and 5 sit on lines I3 and I4.
            Text = "I1=" & If(Active.Contains(1), 0, 1) & vbLf & "I2=" & If(Active.Contains(2), 1, 0) & vbLf
            Text &= "I3=" & If(Active.Contains(4), 1, 0) & vbLf & "I4=" & If(Active.Contains(5), 1, 0) & vbLf
        Else
            ' Velleman example: Sensors(stVellmanK8055, 1, 4) writes I1=1, I2=0, I3=0, I4=1, I5=0.
            For i As Integer = 1 To 5
                Text &= "I" & i & "=" & If(Active.Contains(i), 1, 0) & vbLf
            Next
        End If
        IO.File.WriteAllText(Inputs, Text)
        ' Once a card is open, CardState_Current is read right after the file is written, so the
        ' card takes in the new inputs before the caller asserts on them.
        If Card IsNot Nothing Then Dim Word As Long = Card.CardState_Current
    End Sub

    Private Function Kept(ByVal Name As String) As String
        ' Finds the first "Name=" line in the state file and returns the text after it, e.g.
        ' "outputs=80" gives "80". The "=" in the prefix keeps "debounce" from matching
        ' "debounce1=", and First throws when the key is absent.
        Return IO.File.ReadAllLines(State).First(Function(l) l.StartsWith(Name & "=")).Substring(Name.Length + 1)
    End Function

    ''' <summary>
    ''' Outputs are recorded as one word of relay bits, in which relay n counts 2^(n-1).
    ''' </summary>
    <Theory>
    <InlineData(CardIo.TCardTypes.stMiveViaUSBCard, "debounce")>
    <InlineData(CardIo.TCardTypes.stVellmanK8055, "debounce1")>
    Public Sub OutputsAreSetAndReadBack(ByVal CardType As CardIo.TCardTypes, ByVal Debounce As String)
        Open(CardType)
        Card.TelescopeOnOff = CheckState.Checked
        Card.LightOnOff = CheckState.Checked
        Dim Word As Long = Card.CardState_Current
        Assert.Equal(CheckState.Checked, Card.Out(MiveViaCard.TOutRole.LightOnOff))
        Assert.Equal(CheckState.Unchecked, Card.Out(MiveViaCard.TOutRole.FanOnOff))
        ' 80 = 16 + 64: the telescope relay gives 16 and the light on relay 7 gives 64.
        Assert.Equal("80", Kept("outputs"))
        Card.LightOnOff = CheckState.Unchecked
        Word = Card.CardState_Current
        Assert.Equal(CheckState.Unchecked, Card.Out(MiveViaCard.TOutRole.LightOnOff))
        Assert.Equal("16", Kept("outputs"))
        ' Switching the fan on and then off again must leave the word as it was: 16, with only the
        ' telescope on.
        Card.FanOnOff = CheckState.Checked
        Card.FanOnOff = CheckState.Unchecked
        Assert.Equal("16", Kept("outputs"))
        ' The debounce time is kept under a card-specific key, passed in by the InlineData:
        ' "debounce" for the MiveVia and "debounce1" (counter 1) for the Velleman.
        Card.CardSetCounterDebounceTime(1, 25)
        Assert.Equal("25", Kept(Debounce))
    End Sub

    <Theory>
    <InlineData(CardIo.TCardTypes.stMiveViaUSBCard)>
    <InlineData(CardIo.TCardTypes.stVellmanK8055)>
    Public Sub OutputsAreReadByTheirRolesFromSettings(ByVal CardType As CardIo.TCardTypes)
        ' Swapping the roles puts the light on relay 8, so the word becomes 128. The fan role
        ' reads Unchecked although relay 7 now belongs to it.
        Settings.Def_Relays_Role_Number_7_Light_On_Off = 8
        Settings.Def_Relays_Role_Number_8_Fan_On_Off = 7
        Open(CardType)
        Card.LightOnOff = CheckState.Checked
        Dim Word As Long = Card.CardState_Current
        Assert.Equal("128", Kept("outputs"))
        Assert.Equal(CheckState.Checked, Card.Out(MiveViaCard.TOutRole.LightOnOff))
        Assert.Equal(CheckState.Unchecked, Card.Out(MiveViaCard.TOutRole.FanOnOff))
    End Sub

    ''' <summary>
    ''' Names set in settings are in use after CardOpen. RestoreInpOutRolesAndNamesDefaultValue
    ''' replaces them with the built-in names, on stNoCard as well.
    ''' </summary>
    <Theory>
    <InlineData(CardIo.TCardTypes.stNoCard)>
    <InlineData(CardIo.TCardTypes.stMiveViaUSBCard)>
    <InlineData(CardIo.TCardTypes.stVellmanK8055)>
    Public Sub RestoreGivesTheBuiltInNamesBackAfterTheNamesFromSettings(ByVal CardType As CardIo.TCardTypes)
        Settings.Def_Relays_Name_3 = "Roof motor"
        Settings.Def_Sensor_Name_4 = "Roof fully open"
        Open(CardType)
        Assert.Equal("Roof motor", Card.OutputName(MiveViaCard.TOutRole.RoofOnOff))
        Card.RestoreInpOutRolesAndNamesDefaultValue()
        Assert.Equal("Roof On/Off", Card.OutputName(MiveViaCard.TOutRole.RoofOnOff))
        Assert.Equal("Roof Open", Card.InputName(MiveViaCard.TInpRole.RoofOpen))
    End Sub

    <Theory>
    <InlineData(CardIo.TCardTypes.stMiveViaUSBCard)>
    <InlineData(CardIo.TCardTypes.stVellmanK8055)>
    Public Sub InputsAreReadByTheirRolesFromSettings(ByVal CardType As CardIo.TCardTypes)
        Open(CardType)
        ' Hardware inputs 1 and 4 carry the park and roof-open roles set in the constructor.
        Sensors(CardType, 1, 4)
        Assert.Equal(CheckState.Checked, Card(MiveViaCard.TInpRole.TelescopeAtPark))
        Assert.Equal(CheckState.Checked, Card(MiveViaCard.TInpRole.RoofOpen))
        Settings.Def_Sensor_Role_Number_4_Roof_Open = 5
        Settings.Def_Sensor_Role_Number_5_Roof_Close = 4
        ' Role changes in settings take effect only after SetInpOutRolesAndNamesFromDefSettings
        ' reloads them; from then on hardware input 4 reports RoofClose.
        Card.SetInpOutRolesAndNamesFromDefSettings()
        ' Only input 4 is active now, so park and roof-open read Unchecked and roof-close reads
        ' Checked.
        Sensors(CardType, 4)
        Assert.Equal(CheckState.Unchecked, Card(MiveViaCard.TInpRole.TelescopeAtPark))
        Assert.Equal(CheckState.Unchecked, Card(MiveViaCard.TInpRole.RoofOpen))
        Assert.Equal(CheckState.Checked, Card(MiveViaCard.TInpRole.RoofClose))
    End Sub

    <Theory>
    <InlineData(CardIo.TCardTypes.stMiveViaUSBCard)>
    <InlineData(CardIo.TCardTypes.stVellmanK8055)>
    Public Sub RoofStatesFromRelaysAndSensors(ByVal CardType As CardIo.TCardTypes)
        ' With no sensor active and no move under way, the roof state is RoofUnknown.
        Open(CardType)
        Assert.Equal(MiveViaCard.TRoofState.RoofUnknown, Card.RoofState)
        MyRoof.Action_RoofOpen()
        Sensors(CardType)
        Assert.Equal(MiveViaCard.TRoofState.RoofIsOpening, Card.RoofState)
        Assert.StartsWith("Opening", Card.RoofStateTxt)
        ' The open sensor makes CommandProcesor stop the motor. The inputs are written again
        ' afterwards, before RoofStop and RoofIsOpen are checked.
        Sensors(CardType, 4)
        MyRoof.CommandProcesor()
        Sensors(CardType, 4)
        Assert.Equal(CheckState.Checked, Card.RoofStop)
        Assert.Equal(MiveViaCard.TRoofState.RoofIsOpen, Card.RoofState)
        Assert.Equal("Open", Card.RoofStateTxt)
        Sensors(CardType, 5)
        Assert.Equal(MiveViaCard.TRoofState.RoofIsClose, Card.RoofState)
        Assert.Equal("Close", Card.RoofStateTxt)
        ' Both end sensors at once, or neither with the motor stopped, read RoofUnknown; the
        ' second case shows "Roof Error".
        Sensors(CardType, 4, 5)
        Assert.Equal(MiveViaCard.TRoofState.RoofUnknown, Card.RoofState)
        Sensors(CardType)
        Assert.Equal(MiveViaCard.TRoofState.RoofUnknown, Card.RoofState)
        Assert.Equal("Roof Error", Card.RoofStateTxt)
    End Sub

    ''' <summary>
    ''' Setting the close outputs after the open ones turns both running motors to closing. stNoCard
    ''' is included because it takes these setters too.
    ''' </summary>
    <Theory>
    <InlineData(CardIo.TCardTypes.stNoCard)>
    <InlineData(CardIo.TCardTypes.stMiveViaUSBCard)>
    Public Sub CloseSettersTurnTheRunningMotorsToClosing(ByVal CardType As CardIo.TCardTypes)
        Open(CardType)
        Card.RoofOpen = CheckState.Checked
        Card.ShutterOpen = CheckState.Checked
        Card.RoofClose = CheckState.Checked
        Card.ShutterClose = CheckState.Checked
        Sensors(CardType)
        Assert.Equal(MiveViaCard.TRoofState.RoofIsClosing, Card.RoofState)
        Assert.Equal(MiveViaCard.TShutterState.ShutterIsClosing, Card.ShutterState)
    End Sub

    <Fact>
    Public Sub K8055OpensAgainAfterCardClose()
        ' CardClose clears CardExists, and a second CardOpen must work again. The state file then
        ' shows open=1 and, with only the light on, outputs 64.
        Open(CardIo.TCardTypes.stVellmanK8055)
        Card.CardClose()
        Assert.False(Card.CardExists)
        Assert.True(Card.CardOpen() > 0)
        Card.LightOnOff = CheckState.Checked
        Assert.Equal("1", Kept("open"))
        Assert.Equal("64", Kept("outputs"))
    End Sub

    <Fact>
    Public Sub K8055ShutterReadsOpeningUntilItsOpenSensor()
        ' The shutter takes part only with Def_UseShutter set. It reads opening until hardware
        ' input 2 is active; after that, CommandProcesor sets ShutterStop and the state reads
        ' Open.
        Settings.Def_UseShutter = True
        Open(CardIo.TCardTypes.stVellmanK8055)
        MyRoof.Action = MiveViaCard.TAction.ShutterOpen
        MyRoof.CommandProcesor()
        Assert.Equal(MiveViaCard.TShutterState.ShutterIsOpening, Card.ShutterState)
        Assert.Equal("Opening Now", MyRoof.GetShutterState())
        Sensors(CardIo.TCardTypes.stVellmanK8055, 2)
        MyRoof.CommandProcesor()
        Assert.Equal(CheckState.Checked, Card.ShutterStop)
        Assert.Equal(MiveViaCard.TShutterState.ShutterIsOpen, Card.ShutterState)
        Assert.Equal("Open", MyRoof.GetShutterState())
    End Sub

End Class
