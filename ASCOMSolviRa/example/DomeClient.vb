''' <summary>
''' Does an ASCOM client's part with the Dome driver: its description, connect (the Monitor
''' appears), open and close the roof as the shutter, abort, a member the driver does not
''' implement, disconnect; then its registration in the ASCOM Profile, shown and removed.
''' </summary>
Module DomeClient

    Private ReadOnly Driver As New ASCOM.SolviRa.Dome

    ''' <summary>
    ''' Polls ShutterStatus while the Monitor window runs, until it reads Final or Error, or the
    ''' Seconds have passed.
    ''' </summary>
    Private Sub WaitFor(ByVal Final As ASCOM.Interface.ShutterState, ByVal Seconds As Integer)
        Dim EndTime As DateTime = Now.AddSeconds(Seconds)
        Dim Status As ASCOM.Interface.ShutterState, Shown As Integer = -1
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(100)
            Status = Driver.ShutterStatus
            If Status <> Shown Then Console.WriteLine("  {0:HH:mm:ss} ShutterStatus: {1}, Slewing: {2}", Now, Status, Driver.Slewing)
            Shown = Status
        Loop Until Status = Final Or Status = ASCOM.Interface.ShutterState.shutterError Or Now > EndTime
    End Sub

    Private Sub ShowProfile()
        Dim Profile As String = Environment.GetEnvironmentVariable("ASCOM_PROFILE")
        If String.IsNullOrEmpty(Profile) Then Profile = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "ASCOM", "Profile.txt")
        Console.WriteLine("  Profile ({0}):", Profile)
        If IO.File.Exists(Profile) Then
            For Each Entry As String In IO.File.ReadAllLines(Profile)
                Console.WriteLine("    " & Entry.Replace(vbTab, " | "))
            Next
        End If
    End Sub

    Sub Main()
        Console.WriteLine("Name: {0}", Driver.Name)
        Console.WriteLine("Description: {0}", Driver.Description)
        Console.WriteLine("DriverInfo: {0}", Driver.DriverInfo)
        Console.WriteLine("InterfaceVersion: {0}", Driver.InterfaceVersion)
        Console.WriteLine("CanFindHome {0}, CanPark {1}, CanSetAltitude {2}, CanSetAzimuth {3}, CanSetPark {4}, CanSetShutter {5}, CanSlave {6}, CanSyncAzimuth {7}",
                          Driver.CanFindHome, Driver.CanPark, Driver.CanSetAltitude, Driver.CanSetAzimuth, Driver.CanSetPark, Driver.CanSetShutter, Driver.CanSlave, Driver.CanSyncAzimuth)

        Driver.Connected = True
        Console.WriteLine("Connected = True: Monitor shown, Connected reads {0}", Driver.Connected)
        WaitFor(ASCOM.Interface.ShutterState.shutterClosed, 2)
        Console.WriteLine("OpenShutter")
        Driver.OpenShutter()
        WaitFor(ASCOM.Interface.ShutterState.shutterOpen, 120)
        Console.WriteLine("CloseShutter")
        Driver.CloseShutter()
        WaitFor(ASCOM.Interface.ShutterState.shutterClosed, 120)
        Console.WriteLine("AbortSlew")
        Driver.AbortSlew()
        Console.WriteLine("  ShutterStatus: {0}", Driver.ShutterStatus)
        Try
            Driver.SlewToAzimuth(90)
        Catch ex As ASCOM.MethodNotImplementedException
            Console.WriteLine("SlewToAzimuth: {0}: {1}", ex.GetType.Name, ex.Message)
        End Try
        Driver.Connected = False
        Console.WriteLine("Connected = False: Connected reads {0}", Driver.Connected)

        Console.WriteLine("RegisterASCOM")
        ASCOM.SolviRa.Dome.RegisterASCOM(GetType(ASCOM.SolviRa.Dome))
        ShowProfile()
        Console.WriteLine("UnregisterASCOM")
        ASCOM.SolviRa.Dome.UnregisterASCOM(GetType(ASCOM.SolviRa.Dome))
        ShowProfile()
    End Sub

End Module
