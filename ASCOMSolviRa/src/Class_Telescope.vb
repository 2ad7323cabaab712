''' <summary>
''' Presents a telescope mount through one set of properties and methods, picking for each call
''' between an ASCOM driver, created late-bound from the "Hub.Telescope" ProgID, and the TheSky6
''' telescope and object-information COM classes, by the ScopeType string. The Scope field holds the
''' driver shared by every member; the constructor or NewScope must create it and Connect must be
''' set True before position reads, Focus and status give live values, since these check the cached
''' ScopeIsConnected flag. Park state lives in ScopeAtPark and is worked out by AtPark from a sensor
''' mode named in My.Settings, which Park, TelescopeStatusTxt and GetTelescopeAtPark also read.
''' Driver errors are mostly caught by On Error handlers that return zero or fallback text, and
''' several of them call Dispose, which kills processes and drops the driver.
''' </summary>
Public Class Class_Telescope

    ''' <summary>
    ''' Late-bound, so each member call is resolved at run time against whichever driver type was
    ''' created; the same code compiles for both branches.
    ''' </summary>
    Private Scope As Object = Nothing
    ''' <summary>
    ''' Set only for TheSky6; the getTheSky properties test it for Nothing to return their fallback
    ''' text for every other type.
    ''' </summary>
    Private TheSky6ObjectInfo As Object = Nothing
    ''' <summary>
    ''' Steers every Select Case in the class; a value matching no case makes most members do
    ''' nothing or return their default.
    ''' </summary>
    Private ScopeType As String = ""
    ''' <summary>
    ''' Cached park state written by AtPark and Park; several AtPark modes leave it untouched, so
    ''' the previous value is returned again.
    ''' </summary>
    Private ScopeAtPark As Boolean
    ''' <summary>
    ''' Refreshed only by the Connect getter and setter and by TheSky6 parking; Ra, Dec, Alt, Az,
    ''' Focus and status read it through ScopeConnected.
    ''' </summary>
    Private ScopeIsConnected As Boolean = False
    Private Scope_StatusTxt As String
    ''' <summary>
    ''' Only stored and returned through TelescopeStatusOldTxt.
    ''' </summary>
    Private Scope_StatusOldTxt As String

    ''' <summary>
    ''' Each value selects one of the four TheSky6 focuser calls in Focus; the ASCOM branch does
    ''' nothing with it.
    ''' </summary>
    Public Enum FocusControl
        SlowIn = 1
        SlowOut = 2
        FastIn = 3
        FastOut = 4
    End Enum

    ''' <summary>
    ''' A string matching no case still becomes ScopeType but leaves Scope and TheSky6ObjectInfo
    ''' Nothing.
    ''' </summary>
    Public Sub New(ByVal ScType As String)
        ScopeType = ScType

        Select Case ScType
            Case "ASCOM"
                Scope = CreateObject("Hub.Telescope")
                TheSky6ObjectInfo = Nothing
            Case "TheSky6"
                Scope = New TheSky6Library.TheSkyRASCOMTeleClass
                TheSky6ObjectInfo = New TheSky6Library.ObjectInformationClass
            Case "no Scope"
                Scope = Nothing
                TheSky6ObjectInfo = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Repeats the constructor's creation step; the Connect setter calls it to rebuild the driver
    ''' once Dispose has set Scope to Nothing.
    ''' </summary>
    Public Sub NewScope(ByVal ScType As String)
        ScopeType = ScType
        Select Case ScType
            Case "ASCOM"
                Scope = CreateObject("Hub.Telescope")
                TheSky6ObjectInfo = Nothing
            Case "TheSky6"
                Scope = New TheSky6Library.TheSkyRASCOMTeleClass
                TheSky6ObjectInfo = New TheSky6Library.ObjectInformationClass
            Case "no Scope"
                Scope = Nothing
                TheSky6ObjectInfo = Nothing
        End Select
    End Sub

    ''' <summary>
    ''' Kills the ScopeSim, Hub and TheSky6 processes through MyRoof.KillProcess before releasing
    ''' the driver; ScopeType is kept, so a later Connect set can rebuild through NewScope.
    ''' </summary>
    Public Sub Dispose()
        ScopeIsConnected = False
        ScopeAtPark = False
        TheSky6ObjectInfo = Nothing
        MyRoof.KillProcess("ScopeSim")
        MyRoof.KillProcess("Hub")
        MyRoof.KillProcess("TheSky6")
        Scope = Nothing
    End Sub

    ''' <summary>
    ''' Only the ASCOM driver opens a setup dialog; TheSky6 falls into an empty case.
    ''' </summary>
    Public Sub SetupDialog()
        Select Case ScopeType
            Case "ASCOM"
                Scope.SetupDialog()
            Case "TheSky6"
        End Select
    End Sub

    ''' <summary>
    ''' The getter dispatches on ScopeType and uses ScType nowhere; the setter uses ScType only to
    ''' rebuild a missing driver. An unchecked TelescopeOnOff on the card makes the getter report
    ''' False without touching the driver. The setter acts only when a card exists and its switch is
    ''' checked, so without a card setting this does nothing while the getter still asks the driver.
    ''' </summary>
    Public Property Connect(ByVal ScType As String) As Object
        Get
            If Not (MyRoof.card Is Nothing) Then
                If MyRoof.card.TelescopeOnOff = CheckState.Unchecked Then
                    ScopeIsConnected = False
                    Return ScopeIsConnected
                End If
            End If
            ScopeIsConnected = False
            Select Case ScopeType
                Case "ASCOM"
                    ' Every read refreshes the cache from the driver, which keeps ScopeConnected
                    ' current for the position properties.
                    ScopeIsConnected = Scope.Connected
                Case "TheSky6"
                    ScopeIsConnected = Scope.IsConnected
                Case "no scope"
                    ScopeIsConnected = False
            End Select
            Return ScopeIsConnected
        End Get
        Set(ByVal value)
            If Not (MyRoof.card Is Nothing) Then
                If MyRoof.card.TelescopeOnOff = CheckState.Checked Then
                    If (Scope Is Nothing) Then
                        Call NewScope(ScType)
                    End If
                    Select Case ScopeType
                        Case "ASCOM"
                            Scope.Connected = value
                            ' Read back instead of copying value, so a driver that refuses the
                            ' change leaves the cache False.
                            ScopeIsConnected = Scope.Connected
                        Case "TheSky6"
                            ' TheSky6 exposes Connect and Disconnect methods rather than a
                            ' settable property.
                            If value Then
                                Scope.Connect()
                            Else
                                Scope.Disconnect()
                            End If
                            ScopeIsConnected = Scope.IsConnected
                    End Select
                End If
            End If
        End Set
    End Property

    ''' <summary>
    ''' No driver call; the value is whatever the last Connect read or write cached.
    ''' </summary>
    ReadOnly Property ScopeConnected() As Boolean
        Get
            Return ScopeIsConnected
        End Get
    End Property

    ''' <summary>
    ''' TheSky6 is taken as always able to park; other types fall off the end and return False.
    ''' </summary>
    ReadOnly Property CanPark() As Boolean
        Get
            Select Case ScopeType
                Case "ASCOM"
                    Return Scope.CanPark
                Case "TheSky6"
                    Return True
            End Select

        End Get
    End Property

    ''' <summary>
    ''' With no capability flag on TheSky6, being connected stands in for the ability to slew.
    ''' </summary>
    ReadOnly Property CanSlew() As Boolean
        Get
            Select Case ScopeType
                Case "ASCOM"
                    Return Scope.CanSlew
                Case "TheSky6"
                    Return Scope.IsConnected
            End Select
        End Get
    End Property

    ReadOnly Property name() As String
        Get
            Dim value As String = ""
            Select Case ScopeType
                Case "ASCOM"
                    value = Scope.Name
                Case "TheSky6"
                    value = "TheSky6"
            End Select
            Return value
        End Get
    End Property

    ''' <summary>
    ''' The getter yields False for types other than ASCOM and TheSky6. For TheSky6 the setter turns
    ''' the Boolean into 1 or 0 for SetTracking and passes the other three arguments unchanged.
    ''' </summary>
    Property Tracking() As Object
        Get
            Dim value As Boolean
            value = False
            Select Case ScopeType
                Case "ASCOM"
                    value = Scope.tracking
                Case "TheSky6"
                    value = Scope.IsTracking
            End Select
            Return value
        End Get
        Set(ByVal value)
            Select Case ScopeType
                Case "ASCOM"
                    Scope.Tracking = value
                Case "TheSky6"
                    Dim tracking1 As Long
                    If value Then
                        tracking1 = 1
                    Else
                        tracking1 = 0
                    End If
                    Scope.SetTracking(tracking1, 1, 0, 0)
            End Select
        End Set
    End Property

    ''' <summary>
    ''' The setter stores the MyType index argument and not the assigned value, and Scope is not
    ''' rebuilt; NewScope is what swaps the driver.
    ''' </summary>
    Property TelescopeType(ByVal MyType As String) As String
        Get
            Return ScopeType
        End Get
        Set(ByVal value As String)
            ScopeType = MyType
        End Set
    End Property

    ReadOnly Property Ra() As Double
        Get

            ' Zero comes back when disconnected, on any driver error, and for an unknown type that
            ' falls through to the label, so callers can't tell 0 hours from a failure.
            On Error GoTo errorX
            If ScopeConnected = False Then Return 0
            Select Case ScopeType
                Case "ASCOM"
                    Return Scope.RightAscension
                Case "TheSky6"
                    ' GetRaDec must run first because TheSky6 hands the coordinates back through
                    ' dRa and dDec on the driver object.
                    Scope.GetRaDec()
                    Return Scope.dRa
            End Select
errorX:
            On Error GoTo 0
            Return 0
        End Get
    End Property

    ReadOnly Property Dec() As Double
        Get

            ' Same pattern as Ra: 0 when disconnected, on error or for an unknown type.
            On Error GoTo errorX
            If ScopeConnected = False Then Return 0
            Select Case ScopeType
                Case "ASCOM"
                    Return Scope.Declination
                Case "TheSky6"
                    ' Refreshes dDec before it is read, so each Dec read costs its own GetRaDec
                    ' call.
                    Scope.GetRaDec()
                    Return Scope.dDec
            End Select
errorX:
            On Error GoTo 0
            Return 0
        End Get
    End Property

    ReadOnly Property Alt() As Double
        Get

            ' Zero is also a valid altitude, so a returned 0 does not prove a failure.
            On Error GoTo errorX
            If ScopeConnected = False Then Return 0
            Select Case ScopeType
                Case "ASCOM"
                    Return Scope.Altitude
                Case "TheSky6"
                    ' GetAzAlt fills dAlt and dAz, which are read straight after.
                    Scope.GetAzAlt()
                    Return Scope.dAlt
            End Select
errorX:
            On Error GoTo 0
            Return 0
        End Get
    End Property

    ReadOnly Property Az() As Double
        Get

            ' Same error and disconnect handling as Alt.
            On Error GoTo errorX
            If ScopeConnected = False Then Return 0
            Select Case ScopeType
                Case "ASCOM"
                    Return Scope.Azimuth
                Case "TheSky6"
                    Scope.GetAzAlt()
                    Return Scope.dAz
            End Select
errorX:
            On Error GoTo 0
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Only TheSky6 moves the focuser; for ASCOM the call returns silently, and driver errors are
    ''' swallowed.
    ''' </summary>
    Sub Focus(ByVal FocusMoveType As FocusControl)

        On Error GoTo errorX
        If ScopeConnected = False Then Exit Sub
        Select Case ScopeType
            Case "ASCOM"

            Case "TheSky6"
                Select Case FocusMoveType
                    Case FocusControl.FastIn
                        Scope.FocusInFast()
                    Case FocusControl.FastOut
                        Scope.FocusOutFast()
                    Case FocusControl.SlowIn
                        Scope.FocusInSlow()
                    Case FocusControl.SlowOut
                        Scope.FocusOutSlow()
                End Select
        End Select
errorX:
        On Error GoTo 0
    End Sub

    ''' <summary>
    ''' On Error Resume Next lets any failing driver call continue with the next statement. With
    ''' Sync True, ASCOM uses the blocking SlewToAltAz and TheSky6 is given Asynchronous(1); with
    ''' False, ASCOM uses SlewToAltAzAsync and TheSky6 Asynchronous(0).
    ''' </summary>
    Sub SlewToAltAz(ByVal Alt As Double, ByVal Az As Double, ByVal Sync As Boolean)
        On Error Resume Next
        ' Reading Connect asks the driver for its live state rather than trusting the cache.
        If Not Connect(ScopeType) Then Exit Sub

        If Sync Then
            Select Case ScopeType
                Case "ASCOM"
                    If Scope.AtPark Then Exit Sub
                    ' ASCOM rejects alt-az slews while tracking is on, so it is switched off
                    ' first. Both drivers take azimuth before altitude, the reverse of this
                    ' method's parameters.
                    Tracking = False
                    Scope.SlewToAltAz(Az, Alt)
                    Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(1)
                    Scope.SlewToAzAlt(Az, Alt, "")
            End Select
        Else
            Select Case ScopeType
                Case "ASCOM"
                    ' An asynchronous request on a driver without CanSlewAsync is dropped
                    ' silently, with no blocking fallback.
                    If Scope.CanSlewAsync = False Then Exit Sub
                    If Scope.AtPark Then Exit Sub
                    Tracking = False
                    Scope.SlewToAltAzAsync(Az, Alt)
                    ' Sets the driver property directly instead of going through Tracking; for
                    ' ASCOM both end the same way.
                    Scope.Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(0)
                    Scope.SlewToAzAlt(Az, Alt, "")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' No error handler here, unlike SlewToAltAz, so driver exceptions reach the caller.
    ''' </summary>
    Sub SlewToRaDec(ByVal Ra As Double, ByVal Dec As Double, ByVal Sync As Boolean)
        If Not Connect(ScopeType) Then Exit Sub

        If Sync Then
            Select Case ScopeType
                Case "ASCOM"
                    If Scope.AtPark Then Exit Sub
                    Tracking = False
                    Scope.SlewToCoordinates(Ra, Dec)
                    Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(1)
                    Scope.SlewToRaDec(Ra, Dec, "")
            End Select
        Else
            Select Case ScopeType
                Case "ASCOM"
                    If Scope.CanSlewAsync = False Then Exit Sub
                    If Scope.AtPark Then Exit Sub
                    Tracking = False
                    Scope.SlewToCoordinatesAsync(Ra, Dec)
                    Tracking = True
                Case "TheSky6"
                    Scope.Asynchronous(0)
                    Scope.SlewToRaDec(Ra, Dec, "")
            End Select
        End If
    End Sub

    ''' <summary>
    ''' ScopeAtPark is cleared before homing. ASCOM unparks first because a parked mount refuses
    ''' FindHome; tracking is turned on afterwards for both types.
    ''' </summary>
    Sub FindHome()
        If Not Connect(ScopeType) Then Exit Sub
        ScopeAtPark = False
        Select Case ScopeType
            Case "ASCOM"
                Scope.UnPark()
                Scope.FindHome()
                Tracking = True
            Case "TheSky6"
                Scope.FindHome()
                Tracking = True

        End Select
    End Sub

    ''' <summary>
    ''' The mode string picks how park is judged. "Do not Use AtPark" always reports parked. "ASCOM
    ''' AtPark" keeps the previous value when disconnected or unable to park. "Program AtPark
    ''' Solution" returns what Park last cached, and "TheSky6" gives False when connected, otherwise
    ''' the cache.
    ''' </summary>
    ReadOnly Property AtPark(ByVal AtParkSensorType As String, ByVal ScopeAlt As Double, ByVal ScopeAz As Double, ByVal Def_TelescopeAtPark_Alt As Double, ByVal Def_TelescopeAtPark_Az As Double) As Boolean
        Get

            On Error GoTo errorX

            Select Case AtParkSensorType
                Case "Do not Use AtPark"
                    ScopeAtPark = True
                Case "ASCOM AtPark"
                    If ScopeConnected Then
                        If Scope.CanPark Then
                            If Scope.AtPark Then
                                ScopeAtPark = True
                            Else
                                ScopeAtPark = False
                            End If
                        End If
                    End If
                Case "Telescop Alt Az"
                    If ScopeConnected Then
                        Dim AltTxt, AzTxt As String
                        ' Reads the live Alt and Az properties, each a driver call, and compares
                        ' rounded text from MyRoof.RoundPosition, so a match needs both axes to
                        ' round to the same text as the configured park position.
                        AltTxt = MyRoof.RoundPosition(Alt)
                        AzTxt = MyRoof.RoundPosition(Az)
                        Dim DefAlt As String = MyRoof.RoundPosition(Def_TelescopeAtPark_Alt)
                        Dim Defaz As String = MyRoof.RoundPosition(Def_TelescopeAtPark_Az)
                        ' Non-short-circuit And on two Boolean comparisons: True only when both
                        ' axes match.
                        ScopeAtPark = AltTxt = DefAlt And AzTxt = Defaz
                    End If
                Case "Hardware AtPark Sensor"
                    ' Reads the card's TelescopeAtPark input role; only a Checked state counts as
                    ' parked.
                    Dim s As CheckState = MyRoof.card(MiveViaCard.TInpRole.TelescopeAtPark)
                    ScopeAtPark = (s = CheckState.Checked)
                Case "Program AtPark Solution"
                Case "TheSky6"
                    If ScopeConnected Then
                        Return False
                    End If
            End Select
            Return ScopeAtPark
errorX:
            ' Any error in the mode checks shows a message box and calls Dispose, killing the
            ' mount processes, then reports not parked.
            ScopeAtPark = False
            MsgBox("Scope AtPark function error" & vbNewLine & "Try to change the Scope Type and At Park Sensor Type", MsgBoxStyle.Critical, "AtPark Error")
            Dispose()
            Return ScopeAtPark
        End Get


    End Property

    ''' <summary>
    ''' The mode comes from My.Settings.Def_ParkSensorType, the same setting TelescopeStatusTxt and
    ''' GetTelescopeAtPark pass to AtPark. ScopeAtPark starts False; only the "Do not Use AtPark",
    ''' "Program AtPark Solution" and TheSky6 branches set it True here, and the rest leave park
    ''' detection to AtPark.
    ''' </summary>
    Sub Park(ByVal Def_TelescopeAtPark_Alt As Double, ByVal Def_TelescopeAtPark_Az As Double, ByVal SyncSlave As Boolean)
        ScopeAtPark = False
        Select Case My.Settings.Def_ParkSensorType
            Case "Do not Use AtPark"
                ScopeAtPark = True
            Case "ASCOM AtPark"
                If Connect(ScopeType) Then
                    If CanPark Then
                        Scope.Park()
                        Tracking = False
                    End If
                End If

            Case "Telescop Alt Az"
                If Connect(ScopeType) Then
                    If CanSlew Then
                        ' In this mode and the hardware mode, parking is a slew to the configured
                        ' park position, with SyncSlave passed as SlewToAltAz's Sync flag.
                        SlewToAltAz(Def_TelescopeAtPark_Alt, Def_TelescopeAtPark_Az, SyncSlave)
                    End If
                    Tracking = False
                End If

            Case "Hardware AtPark Sensor"
                If Connect(ScopeType) Then
                    If CanSlew Then
                        SlewToAltAz(Def_TelescopeAtPark_Alt, Def_TelescopeAtPark_Az, SyncSlave)
                    End If
                    Tracking = False
                End If

            Case "Program AtPark Solution"
                ScopeAtPark = True
                If Connect(ScopeType) Then
                    If CanPark Then
                        Tracking = False
                        ' Here tracking goes off before Park, while the "ASCOM AtPark" branch
                        ' turns it off after.
                        Scope.Park()
                    End If
                End If

            Case "TheSky6"
                If Not Connect(ScopeType) Then Exit Sub
                Tracking = False
                Scope.Park()
                ScopeAtPark = True
                ' Marking TheSky6 disconnected after parking makes the position properties return
                ' 0 and keeps the status from showing OnLine.
                ScopeIsConnected = False

        End Select
    End Sub

    Public Property TelescopeStatusOldTxt() As String
        Get
            Return Scope_StatusOldTxt
        End Get
        Set(ByVal value As String)
            Scope_StatusOldTxt = value
        End Set
    End Property

    ''' <summary>
    ''' Calls AtPark, which reads Alt and Az and on failure may show a message box and call Dispose.
    ''' Example: power on, not parked, connected and not slewing gives "OnLine"; power on, not
    ''' parked and not connected stays "Power On".
    ''' </summary>
    ReadOnly Property TelescopeStatusTxt() As String
        Get
            Dim status As String = "Power Off"

            ' After Dispose or for "no Scope" the status is "Power Off" even if the card's switch
            ' is on.
            If Scope Is Nothing Then
                Return status
            End If

            ' Precedence: Slewing overrides everything. A powered mount shows AtPark, or OnLine
            ' when connected; an unpowered one can still show Power Off AtPark. With no card, the
            ' power counts as on, as in Connect, which then asks the driver directly.
            Dim Scope_PowerOn As Boolean = (MyRoof.card Is Nothing) OrElse (MyRoof.card.TelescopeOnOff = CheckState.Checked)
            Dim Scope_AtPark As Boolean = AtPark(My.Settings.Def_ParkSensorType, Alt, Az, My.Settings.Def_TelescopeAtPark_Alt, My.Settings.Def_TelescopeAtPark_Az)

            If Scope_PowerOn Then
                status = "Power On"
            Else
                status = "Power Off"
                If Scope_AtPark Then
                    status = "Power Off AtPark"
                End If
            End If
            Dim Scope_slewing As Boolean = False
            If ScopeConnected Then
                ' The handler is armed only around the slewing query, so only a failure there
                ' yields "No Link".
                On Error GoTo errorX
                Select Case ScopeType
                    Case "ASCOM"
                        Scope_slewing = Scope.Slewing
                    Case "TheSky6"
                        ' A zero from IsSlewComplete is taken as a slew still running.
                        Scope_slewing = (Scope.IsSlewComplete = 0)
                End Select
            End If
            If Scope_PowerOn And Scope_AtPark Then
                status = "AtPark"
            End If
            If Scope_PowerOn And (Not Scope_AtPark) And ScopeIsConnected Then
                status = "OnLine"
            End If

            If Scope_slewing Then
                status = "Slewing"
            End If

            Return status
errorX:
            On Error GoTo 0
            Return "No Link"
        End Get

    End Property

    Function GetTelescopeAtPark() As Boolean
        ' Passes the stored park settings straight to AtPark, with the live Alt and Az as position
        ' arguments.
        Return AtPark(My.Settings.Def_ParkSensorType, Alt, Az, My.Settings.Def_TelescopeAtPark_Alt, My.Settings.Def_TelescopeAtPark_Az)
    End Function

    Sub ParkScope(ByVal SyncSlave As Boolean)
        ' Parks at the park position stored in My.Settings.
        Park(My.Settings.Def_TelescopeAtPark_Alt, My.Settings.Def_TelescopeAtPark_Az, SyncSlave)
    End Sub

#Region "TheSky Methods"

    ''' <summary>
    ''' Joins the two TheSky6 name properties with a line break. On error, Dispose kills the TheSky6
    ''' process and whatever ObjectName held so far is returned: "not set", or the first name with
    ''' its line break if only the second read failed.
    ''' </summary>
    Public ReadOnly Property getTheSkyObjectname() As String
        Get

            On Error GoTo errorX
            Dim ObjectName As String = "not set"
            If TheSky6ObjectInfo Is Nothing Then
                Return ObjectName
            End If
            ObjectName = TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_NAME1).ToString & vbNewLine
            ObjectName &= TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_NAME2).ToString

            Return ObjectName
errorX:
            On Error GoTo 0
            Me.Dispose()
            Return ObjectName
        End Get

    End Property

    Public ReadOnly Property getTheSkyShortObjectname() As String
        Get

            On Error GoTo errorX
            Dim ObjectName As String = "no object selected"
            If TheSky6ObjectInfo Is Nothing Then
                Return ObjectName
            End If
            ' Only the first name property is read, so the result has no line break.
            ObjectName = TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_NAME1).ToString

            Return ObjectName
errorX:
            On Error GoTo 0
            Me.Dispose()
            Return ObjectName
        End Get

    End Property

    Public ReadOnly Property getTheSkyObjectRa() As String
        Get

            On Error GoTo errorX
            Dim ObjectVal As String = "not set"
            If TheSky6ObjectInfo Is Nothing Then
                Return ObjectVal
            End If
            ' RA goes through Astro32.FmtSexaHour while Dec, Alt and Az use Astro32.FmtSexa, each
            ' passed the same True flag.
            ObjectVal = Astro32.FmtSexaHour(TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_RA_NOW), True)
            Return ObjectVal
errorX:
            On Error GoTo 0
            Me.Dispose()
            Return ObjectVal
        End Get
    End Property

    Public ReadOnly Property getTheSkyObjectDec() As String
        Get

            On Error GoTo errorX
            Dim ObjectVal As String = "not set"
            If TheSky6ObjectInfo Is Nothing Then
                Return ObjectVal
            End If
            ' Errors in any of these object reads end in Dispose, so one failed lookup drops the
            ' mount driver too.
            ObjectVal = Astro32.FmtSexa(TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_DEC_NOW), True)
            Return ObjectVal
errorX:
            On Error GoTo 0
            Me.Dispose()
            Return ObjectVal
        End Get
    End Property

    Public ReadOnly Property getTheSkyObjectAlt() As String
        Get

            On Error GoTo errorX
            Dim ObjectVal As String = "not set"
            If TheSky6ObjectInfo Is Nothing Then
                Return ObjectVal
            End If
            ObjectVal = Astro32.FmtSexa(TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_ALT), True)
            Return ObjectVal
errorX:
            On Error GoTo 0
            Me.Dispose()
            Return ObjectVal
        End Get
    End Property

    Public ReadOnly Property getTheSkyObjectAz() As String
        Get

            On Error GoTo errorX
            Dim ObjectVal As String = "not set"
            If TheSky6ObjectInfo Is Nothing Then
                Return ObjectVal
            End If
            ObjectVal = Astro32.FmtSexa(TheSky6ObjectInfo.Property(TheSky6Library.SkObjectInformationProperty.skObjInfoProp_AZM), True)
            Return ObjectVal
errorX:
            On Error GoTo 0
            Me.Dispose()
            Return ObjectVal
        End Get
    End Property

#End Region

End Class
