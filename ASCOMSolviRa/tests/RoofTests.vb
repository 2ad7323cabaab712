''' <summary>
''' The start of the Monitor and the roof jobs through MyRoof.CommandProcesor on the "no Card"
''' card. Settings are set in memory only.
''' </summary>
<Collection("MyRoof")>
Public Class RoofTests

    ''' <summary>
    ''' This is the shared settings object; as the summary says, changes stay in memory, except in
    ''' the save test, which writes them and then restores them.
    ''' </summary>
    Private ReadOnly Settings As Global.ASCOM.SolviRa.My.MySettings = Global.ASCOM.SolviRa.My.MySettings.Default

    Public Sub New()
        Settings.Def_RegisterDLL = True
        Settings.Def_IoCardName = "no Card"
        Settings.Def_ParkSensorType = "Do not Use AtPark"
        Settings.Def_MaxRoofOpeningTime = 60
        ' Def_UseShutter is off, so only the roof relays take part in the jobs below.
        Settings.Def_UseShutter = False
        UseNoCard()
    End Sub

    Private Function RoofRelays() As String
        ' Returns "power,direction", e.g. "Checked,Checked" while opening and "Checked,Unchecked"
        ' while closing.
        Return MyRoof.card.Out(MiveViaCard.TOutRole.RoofOnOff).ToString & "," & MyRoof.card.Out(MiveViaCard.TOutRole.RoofOpenClose).ToString
    End Function

    <Fact>
    Public Sub MonitorStartsWithNoCardAndShowsTheNamesFromSettings()
        Settings.Def_Relays_Name_3 = "Roof motor"
        Settings.Def_Sensor_Name_4 = "Roof fully open"
        Dim Window As New Monitor
        Try
            Window.Show()
            ' Showing the Monitor registers it as MyRoof.objMonitor and enables Timer1.
            Assert.Same(Window, MyRoof.objMonitor)
            ' The labels take the names from settings that were set before the window opened.
            Assert.Equal("Roof motor", Window.Label_Relay3.Text)
            Assert.Equal("Roof fully open", Window.Sensor4_Label.Text)
            Assert.Equal("no Card", MyRoof.card.CardName)
            Assert.Equal(CardIo.TCardTypes.stNoCard, MyRoof.card.CardType)
            Assert.True(Window.Timer1.Enabled)
        Finally
            Window.Close()
            MyRoof.objMonitor = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub SavedSettingsKeepTheDefaultsOfThoseNotChanged()
        Dim OldName As String = Settings.Def_Relays_Name_8
        Try
            Settings.Def_Relays_Name_8 = "Dew heater"
            ' Save then Reload reads the values back from storage. The changed name survives, and
            ' Def_Relays_Name_1, never changed, keeps its default "Shutter On/Off".
            Settings.Save()
            Settings.Reload()
            Assert.Equal("Dew heater", Settings.Def_Relays_Name_8)
            Assert.Equal("Shutter On/Off", Settings.Def_Relays_Name_1)
        Finally
            ' The old name is saved back so that the stored settings end as they began.
            Settings.Def_Relays_Name_8 = OldName
            Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub RoofOpenTurnsTheRoofRelaysToOpeningAndRoofStopStopsThem()
        ' A single CommandProcesor call switches both relays on and turns the RoofOpen request
        ' into the running action RoofIsOpening.
        MyRoof.Action = MiveViaCard.TAction.RoofOpen
        MyRoof.CommandProcesor()
        Assert.Equal("Checked,Checked", RoofRelays())
        Assert.Equal(MiveViaCard.TRoofState.RoofIsOpening, MyRoof.card.RoofState)
        Assert.Equal(MiveViaCard.TAction.RoofIsOpening, MyRoof.Action)
        ' RoofStop switches both relays off and clears the action to doNothing.
        MyRoof.Action = MiveViaCard.TAction.RoofStop
        MyRoof.CommandProcesor()
        Assert.Equal("Unchecked,Unchecked", RoofRelays())
        Assert.Equal(MiveViaCard.TAction.doNothing, MyRoof.Action)
    End Sub

    <Fact>
    Public Sub RoofCloseDrivesThePowerRelayOnlyAndStopsAtTheCloseSensor()
        ' Closing powers the motor with the direction relay left off.
        MyRoof.Action = MiveViaCard.TAction.RoofClose
        MyRoof.CommandProcesor()
        Assert.Equal("Checked,Unchecked", RoofRelays())
        ' Without a close sensor, the next call keeps the move running as RoofIsClosing.
        MyRoof.CommandProcesor()
        Assert.Equal(MiveViaCard.TAction.RoofIsClosing, MyRoof.Action)
        ' The close sensor stops the motor on the next call, and the roof state then reads
        ' RoofIsClose.
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofClose) = CheckState.Checked
        MyRoof.CommandProcesor()
        Assert.Equal("Unchecked,Unchecked", RoofRelays())
        Assert.Equal(MiveViaCard.TRoofState.RoofIsClose, MyRoof.card.RoofState)
    End Sub

    <Fact>
    Public Sub RoofDoesNotMoveWhileTheTelescopeIsNotAtPark()
        ' With a hardware park sensor whose input is off, the request is refused: the relays stay
        ' off and the action goes back to doNothing.
        Settings.Def_ParkSensorType = "Hardware AtPark Sensor"
        MyRoof.Action = MiveViaCard.TAction.RoofOpen
        MyRoof.CommandProcesor()
        Assert.Equal("Unchecked,Unchecked", RoofRelays())
        Assert.Equal(MiveViaCard.TAction.doNothing, MyRoof.Action)
        ' Once the park input is on, the same request drives both relays.
        MyRoof.card.Inp(MiveViaCard.TInpRole.TelescopeAtPark) = CheckState.Checked
        MyRoof.Action = MiveViaCard.TAction.RoofOpen
        MyRoof.CommandProcesor()
        Assert.Equal("Checked,Checked", RoofRelays())
    End Sub

    <Fact>
    Public Sub MaxRoofOpeningTimeStopsAMoveThatNeverReachesItsSensor()
        ' With a 1 s limit, the call after a 1.2 s sleep finds the move over time. It stops both
        ' relays and resets the action, although no sensor was reached.
        Settings.Def_MaxRoofOpeningTime = 1
        MyRoof.Action = MiveViaCard.TAction.RoofOpen
        MyRoof.CommandProcesor()
        MyRoof.CommandProcesor()
        Assert.Equal(MiveViaCard.TAction.RoofIsOpening, MyRoof.Action)
        Threading.Thread.Sleep(1200)
        MyRoof.CommandProcesor()
        Assert.Equal("Unchecked,Unchecked", RoofRelays())
        Assert.Equal(MiveViaCard.TAction.doNothing, MyRoof.Action)
    End Sub

    <Fact>
    Public Sub ObservatoryScriptPowersTheTelescopeThenOpensTheRoof()
        ' With the roof closed, Observatory_Start_Stop starts the opening script at step 1.
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofClose) = CheckState.Checked
        MyRoof.Observatory_Start_Stop()
        Assert.Equal(1, MyRoof.ScriptAction)
        ' Step 1 switches the telescope power on. Three more calls bring the script to step 4 with
        ' the roof opening.
        MyRoof.CommandProcesor()
        Assert.Equal(CheckState.Checked, MyRoof.card.TelescopeOnOff)
        MyRoof.CommandProcesor()
        MyRoof.CommandProcesor()
        MyRoof.CommandProcesor()
        Assert.Equal(MiveViaCard.TAction.RoofIsOpening, MyRoof.Action)
        Assert.Equal(4, MyRoof.ScriptAction)
        ' When the open sensor replaces the close sensor, the script moves on to step 5 and asks
        ' to connect the scope.
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofClose) = CheckState.Unchecked
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofOpen) = CheckState.Checked
        MyRoof.CommandProcesor()
        Assert.Equal(MiveViaCard.TAction.ScopeConnect, MyRoof.Action)
        Assert.Equal(5, MyRoof.ScriptAction)
    End Sub

    <Fact>
    Public Sub TheClosingScriptStopsWhenTheRoofDidNotClose()
        ' With the roof open, the closing script starts at step 11.
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofOpen) = CheckState.Checked
        MyRoof.Observatory_Start_Stop()
        Assert.Equal(11, MyRoof.ScriptAction)
        MyRoof.CommandProcesor()
        MyRoof.CommandProcesor()
        MyRoof.CommandProcesor()
        Assert.Equal(MiveViaCard.TAction.RoofIsClosing, MyRoof.Action)
        ' A limit of 0 with a 50 ms sleep makes the next call time the close out before the close
        ' sensor is on. The script then stops and ScriptAction returns to 0.
        Settings.Def_MaxRoofOpeningTime = 0
        Threading.Thread.Sleep(50)
        MyRoof.CommandProcesor()
        Assert.Equal(0, MyRoof.ScriptAction)
    End Sub

End Class
