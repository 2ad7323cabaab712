Imports ASCOM.Interface

''' <summary>
''' The Dome driver as an ASCOM client uses it, on the "no Card" card, and its registration in the
''' Profile stand-in.
''' </summary>
<Collection("MyRoof")>
Public Class DomeTests

    ''' <summary>
    ''' This is the shared settings object, so the constructor sets the card name, park type and
    ''' time limit again, because other tests change them.
    ''' </summary>
    Private ReadOnly Settings As Global.ASCOM.SolviRa.My.MySettings = Global.ASCOM.SolviRa.My.MySettings.Default
    ''' <summary>
    ''' Each test gets a new Dome, since xUnit builds a new instance of the class for each test.
    ''' </summary>
    Private ReadOnly Driver As New Dome

    Public Sub New()
        Settings.Def_RegisterDLL = True
        Settings.Def_IoCardName = "no Card"
        Settings.Def_ParkSensorType = "Do not Use AtPark"
        Settings.Def_MaxRoofOpeningTime = 60
        UseNoCard()
    End Sub

    <Fact>
    Public Sub OpenShutterThenShutterStatusFollowsTheRoof()
        ' On the "no Card" card the inputs are set directly through Inp. With the close sensor on,
        ' the driver reports shutterClosed.
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofClose) = CheckState.Checked
        Assert.Equal(ShutterState.shutterClosed, Driver.ShutterStatus)
        Driver.OpenShutter()
        ' The close sensor is cleared after OpenShutter so that the roof reads as moving, which
        ' the driver reports as shutterOpening and Slewing.
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofClose) = CheckState.Unchecked
        Assert.Equal(ShutterState.shutterOpening, Driver.ShutterStatus)
        Assert.True(Driver.Slewing)
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofOpen) = CheckState.Checked
        MyRoof.CommandProcesor()
        Assert.Equal(ShutterState.shutterOpen, Driver.ShutterStatus)
        Assert.False(Driver.Slewing)
        Driver.CloseShutter()
        MyRoof.card.Inp(MiveViaCard.TInpRole.RoofOpen) = CheckState.Unchecked
        Assert.Equal(ShutterState.shutterClosing, Driver.ShutterStatus)
        ' Aborting in the middle of a close stops the motor with neither end sensor on, which the
        ' driver reports as shutterError.
        Driver.AbortSlew()
        Assert.Equal(ShutterState.shutterError, Driver.ShutterStatus)
        Assert.False(Driver.Slaved)
    End Sub

    <Fact>
    Public Sub UnsupportedMembersThrowTheNotImplementedExceptions()
        Assert.Throws(Of ASCOM.MethodNotImplementedException)(Sub() Driver.FindHome())
        ' AccessorSet confirms that the exception came from the setter of Slaved.
        Assert.True(Assert.Throws(Of ASCOM.PropertyNotImplementedException)(Sub() Driver.Slaved = True).AccessorSet)
        Assert.True(Driver.CanSetShutter)
        Assert.False(Driver.CanSlave)
    End Sub

    <Fact>
    Public Sub RegisterThenUnregisterLeavesTheProfileAsItWas()
        Dim Profile As String = IO.Path.GetTempFileName()
        ' The profile file holds one tab-separated line per device: its type, ProgID and name.
        IO.File.WriteAllText(Profile, "Telescope" & vbTab & "Hub.Telescope" & vbTab & "Hub" & vbLf)
        Environment.SetEnvironmentVariable("ASCOM_PROFILE", Profile)
        Try
            Dim Before As String = IO.File.ReadAllText(Profile)
            MyRoof.MyRegUnregASCOM(True)
            Assert.Contains("Dome" & vbTab & "ASCOM.SolviRa.Dome" & vbTab & "SolviRa", IO.File.ReadAllText(Profile))
            MyRoof.MyRegUnregASCOM(False)
            ' Unregistering must give back the file exactly, including the Telescope line that was
            ' there before.
            Assert.Equal(Before, IO.File.ReadAllText(Profile))
        Finally
            ' The variable is cleared so that later tests do not use the deleted file.
            Environment.SetEnvironmentVariable("ASCOM_PROFILE", Nothing)
            IO.File.Delete(Profile)
        End Try
    End Sub

    <Fact>
    Public Sub ConnectedTrueThenFalseLeavesNoMonitor()
        ' Connecting creates and shows the Monitor window. Disconnecting removes it and clears
        ' RoofIsConnected.
        Driver.Connected = True
        Assert.NotNull(MyRoof.objMonitor)
        Assert.True(MyRoof.objMonitor.Visible)
        Driver.Connected = False
        Assert.Null(MyRoof.objMonitor)
        Assert.False(MyRoof.RoofIsConnected)
        Assert.False(Driver.Connected)
    End Sub

End Class
