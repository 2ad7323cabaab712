''' <summary>
''' Class_Telescope on the Hub.Telescope stand-in (latitude 45, park at Alt 0 Az 180), the park
''' detection of each park sensor type, RoundPosition and the sexagesimal texts.
''' </summary>
<Collection("MyRoof")>
Public Class TelescopeTests

    ''' <summary>
    ''' This is the shared settings object, so Def_Sync_Slave is set again for each test.
    ''' </summary>
    Private ReadOnly Settings As Global.ASCOM.SolviRa.My.MySettings = Global.ASCOM.SolviRa.My.MySettings.Default
    Private ReadOnly Scope As Class_Telescope

    Public Sub New()
        Settings.Def_Sync_Slave = True
        UseNoCard()
        ' The telescope power relay is switched on before Connect; the second test shows the
        ' connect refused without it.
        MyRoof.card.TelescopeOnOff = CheckState.Checked
        Scope = New Class_Telescope("ASCOM")
        Scope.Connect("ASCOM") = True
    End Sub

    <Fact>
    Public Sub ConnectsAndReadsThePosition()
        Settings.Def_ParkSensorType = "ASCOM AtPark"
        Assert.True(Scope.ScopeConnected)
        Assert.Equal(0, Scope.Alt, 6)
        Assert.Equal(180, Scope.Az, 6)
        Scope.FindHome()
        ' FindHome moves the scope to the pole: at latitude 45 the celestial pole stands at Alt
        ' 45, Dec 90.
        Assert.Equal(45, Scope.Alt, 6)
        Assert.Equal(90, Scope.Dec, 6)
        Assert.True(Scope.Tracking)
        Assert.Equal("OnLine", Scope.TelescopeStatusTxt)
        ' With the card removed, the status text still reads "OnLine". The next constructor puts a
        ' card back through UseNoCard.
        MyRoof.card = Nothing
        Assert.Equal("OnLine", Scope.TelescopeStatusTxt)
    End Sub

    <Fact>
    Public Sub WithoutTelescopePowerItDoesNotConnect()
        MyRoof.card.TelescopeOnOff = CheckState.Unchecked
        Assert.False(Scope.Connect("ASCOM"))
        ' A failed connect leaves Ra at 0.
        Assert.Equal(0, Scope.Ra)
    End Sub

    <Theory>
    <InlineData("ASCOM AtPark", False)>
    <InlineData("Telescop Alt Az", False)>
    <InlineData("Hardware AtPark Sensor", False)>
    <InlineData("Program AtPark Solution", False)>
    <InlineData("Do not Use AtPark", True)>
    Public Sub ParkThenAtPark(ByVal SensorType As String, ByVal AtParkAwayFromPark As Boolean)
        ' After FindHome the scope is at Alt 45, which is 35 degrees from the park Alt of 10 and
        ' beyond the 1 degree precision. Only "Do not Use AtPark" reports parked there.
        Settings.Def_ParkSensorType = SensorType
        Settings.Def_Precision = "1 degrees"
        Settings.Def_TelescopeAtPark_Alt = 10
        Settings.Def_TelescopeAtPark_Az = 200
        Scope.FindHome()
        Assert.Equal(AtParkAwayFromPark, Scope.GetTelescopeAtPark())
        ' After ParkScope every type reports parked except the hardware sensor, which waits for
        ' its input.
        Scope.ParkScope(True)
        If SensorType = "Hardware AtPark Sensor" Then
            Assert.False(Scope.GetTelescopeAtPark())
            MyRoof.card.Inp(MiveViaCard.TInpRole.TelescopeAtPark) = CheckState.Checked
        End If
        Assert.True(Scope.GetTelescopeAtPark())
    End Sub

    <Fact>
    Public Sub RoundPositionComparesWithinThePrecision()
        Settings.Def_Precision = "1 degrees"
        ' "1 degrees" rounds to whole degrees: 10.4 and 9.6 both give "10.000000", so positions
        ' within the precision compare equal as text.
        Assert.Equal("10.000000", MyRoof.RoundPosition(10.4))
        Assert.Equal(MyRoof.RoundPosition(9.6), MyRoof.RoundPosition(10.4))
        ' "1 seconds" is 1/3600 degree. 10.5004*3600 = 37801.44 rounds to 37801, giving 10.500278;
        ' 10.5001 gives 37800, exactly 10.5; -0.0004 gives -1.44, rounded to -1, i.e. -0.000278.
        Settings.Def_Precision = "1 seconds"
        Assert.Equal("10.500000", MyRoof.RoundPosition(10.5001))
        Assert.Equal("10.500278", MyRoof.RoundPosition(10.5004))
        Assert.Equal("-0.000278", MyRoof.RoundPosition(-0.0004))
    End Sub

    <Fact>
    Public Sub SexagesimalTextsKeepSignAndFields()
        ' True adds "+" to positive values, while a negative value shows "-" either way. Degrees
        ' take three digits and hours two.
        Assert.Equal("+012°30'00''", FmtSexa(12.5, True))
        Assert.Equal("012°30'00''", FmtSexa(12.5, False))
        Assert.Equal("-012°30'00''", FmtSexa(-12.5, False))
        Assert.Equal("-01h45m00s", FmtSexaHour(-1.75, False))
        ' 23.99999 h is 23h59m59.96s. The seconds are cut to 59 rather than carried up into
        ' 24h00m00s.
        Assert.Equal("+23h59m59s", FmtSexaHour(23.99999, True))
    End Sub

End Class
