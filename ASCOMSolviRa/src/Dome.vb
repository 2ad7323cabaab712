Imports System.Runtime.InteropServices
Imports ASCOM.Interface

#Region "Dome Interface"
''' <summary>
''' Roll-off roof exposed as an ASCOM Dome. Only the shutter members do real work. The remaining
''' members throw or report False through their Can* flags.
''' </summary>
<Guid("30C7F90A-9D47-45a2-BD98-C81A9A74713B"), _
ClassInterface(ClassInterfaceType.None)> _
Public Class Dome
    Implements ASCOM.Interface.IDome

    ' The Guid attribute sets the CLSID for ASCOM.SolviRa.Dome
    ' The ClassInterface/None addribute prevents an empty interface called
    ' _Dome from being created and used as the [default] interface

    Private Shared s_csDriverID As String = "ASCOM.SolviRa.Dome"
    Private Shared s_csDriverDescription As String = "SolviRa"

#Region "ASCOM Registration"

    ''' <summary>
    ''' DeviceTypeV is set before Register or Unregister so the driver ID is filed under the Dome
    ''' device type.
    ''' </summary>
    Private Shared Sub RegUnregASCOM(ByVal bRegister As Boolean)

        Dim P As New ASCOM.Helper.Profile()
        P.DeviceTypeV = "Dome"
        If (bRegister) Then
            P.Register(s_csDriverID, s_csDriverDescription)
        Else
            P.Unregister(s_csDriverID)
        End If
        ' Profile is a COM object, so it is released explicitly instead of waiting for collection.
        ' A failed release is ignored because the registration step has already run.
        Try
            System.Runtime.InteropServices.Marshal.ReleaseComObject(P)
        Catch ex As System.Exception
        End Try
        P = Nothing

    End Sub

    ''' <summary>
    ''' Runs when the assembly is registered for COM. T is not used; the driver ID is fixed in
    ''' s_csDriverID.
    ''' </summary>
    <ComRegisterFunction()> _
    Public Shared Sub RegisterASCOM(ByVal T As Type)
        RegUnregASCOM(True)
    End Sub

    <ComUnregisterFunction()> _
    Public Shared Sub UnregisterASCOM(ByVal T As Type)
        RegUnregASCOM(False)
    End Sub

#End Region

    ''' <summary>
    ''' Delegates to MyRoof. This class keeps no roof state of its own.
    ''' </summary>
    Public Sub AbortSlew() Implements ASCOM.Interface.IDome.AbortSlew
        MyRoof.AbortSlew()
    End Sub

    Public ReadOnly Property Altitude() As Double Implements ASCOM.Interface.IDome.Altitude
        Get
            ' False marks the getter as the unsupported accessor; the Slaved setter passes True.
            Throw New PropertyNotImplementedException("Altitude", False)
        End Get
    End Property

    Public ReadOnly Property AtHome() As Boolean Implements ASCOM.Interface.IDome.AtHome
        Get
            Throw New PropertyNotImplementedException("AtHome", False)
        End Get
    End Property

    Public ReadOnly Property AtPark() As Boolean Implements ASCOM.Interface.IDome.AtPark
        Get
            Throw New PropertyNotImplementedException("AtPark", False)
        End Get
    End Property

    Public ReadOnly Property Azimuth() As Double Implements ASCOM.Interface.IDome.Azimuth
        Get
            Throw New PropertyNotImplementedException("Azimuth", False)
        End Get
    End Property

    Public ReadOnly Property CanFindHome() As Boolean Implements ASCOM.Interface.IDome.CanFindHome
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanPark() As Boolean Implements ASCOM.Interface.IDome.CanPark
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSetAltitude() As Boolean Implements ASCOM.Interface.IDome.CanSetAltitude
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSetAzimuth() As Boolean Implements ASCOM.Interface.IDome.CanSetAzimuth
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSetPark() As Boolean Implements ASCOM.Interface.IDome.CanSetPark
        Get
            Return False
        End Get
    End Property

    ''' <summary>
    ''' The only capability reported as True. Clients read these flags to decide which members to
    ''' call.
    ''' </summary>
    Public ReadOnly Property CanSetShutter() As Boolean Implements ASCOM.Interface.IDome.CanSetShutter
        Get
            Return True
        End Get
    End Property

    Public ReadOnly Property CanSlave() As Boolean Implements ASCOM.Interface.IDome.CanSlave
        Get
            Return False
        End Get
    End Property

    Public ReadOnly Property CanSyncAzimuth() As Boolean Implements ASCOM.Interface.IDome.CanSyncAzimuth
        Get
            Return False
        End Get
    End Property

    Public Sub CloseShutter() Implements ASCOM.Interface.IDome.CloseShutter
        ' The requested action is recorded on MyRoof before the close routine starts. OpenShutter
        ' follows the same order.
        MyRoof.Action = MiveViaCard.TAction.RoofClose
        MyRoof.Action_RoofClose()
    End Sub

    Public Sub CommandBlind(ByVal Command As String) Implements ASCOM.Interface.IDome.CommandBlind
        Throw New MethodNotImplementedException("CommandBlind")
    End Sub

    Public Function CommandBool(ByVal Command As String) As Boolean Implements ASCOM.Interface.IDome.CommandBool
        Throw New MethodNotImplementedException("CommandBool")
    End Function

    Public Function CommandString(ByVal Command As String) As String Implements ASCOM.Interface.IDome.CommandString
        Throw New MethodNotImplementedException("CommandString")
    End Function

    Public Property Connected() As Boolean Implements ASCOM.Interface.IDome.Connected
        Get
            Return MyRoof.RoofIsConnected
        End Get
        Set(ByVal Value As Boolean)
            ' Builds the monitor form on first use and clears RoofIsConnected. Setting False while
            ' no form exists therefore creates one and closes it at once.
            If MyRoof.objMonitor Is Nothing Then
                MyRoof.objMonitor = New Monitor
                MyRoof.RoofIsConnected = False
            End If
            If Value = True Then
                ' Only shows the form. RoofIsConnected is not set to True here.
                MyRoof.objMonitor.Show()
            Else
                MyRoof.objMonitor.Close()
                ' Dropping the reference makes the next connect build a fresh Monitor, not reuse a
                ' closed form.
                MyRoof.objMonitor = Nothing
                MyRoof.RoofIsConnected = False
            End If
        End Set
    End Property

    Public ReadOnly Property Description() As String Implements ASCOM.Interface.IDome.Description
        Get
            Return "MiveVia USB Driver for RollOffRoof observatory"
        End Get
    End Property

    Public ReadOnly Property DriverInfo() As String Implements ASCOM.Interface.IDome.DriverInfo
        Get
            Return "MiveVia RollOfRoof Driver for MiveViaUSB and Vellman K8055 Card - ver: 1.1"
        End Get
    End Property

    Public Sub FindHome() Implements ASCOM.Interface.IDome.FindHome
        Throw New MethodNotImplementedException("FindHome")
    End Sub

    Public ReadOnly Property InterfaceVersion() As Short Implements ASCOM.Interface.IDome.InterfaceVersion
        Get
            Return 1
        End Get
    End Property

    Public ReadOnly Property Name() As String Implements ASCOM.Interface.IDome.Name
        Get
            Return "MiveVia RollOfRoof"
        End Get
    End Property

    Public Sub OpenShutter() Implements ASCOM.Interface.IDome.OpenShutter
        MyRoof.Action = MiveViaCard.TAction.RoofOpen
        MyRoof.Action_RoofOpen()
    End Sub

    Public Sub Park() Implements ASCOM.Interface.IDome.Park
        Throw New MethodNotImplementedException("Park")
    End Sub

    Public Sub SetPark() Implements ASCOM.Interface.IDome.SetPark
        Throw New MethodNotImplementedException("SetPark")
    End Sub

    Public Sub SetupDialog() Implements ASCOM.Interface.IDome.SetupDialog
        ' A new Config form on every call, shown modally, so the call blocks until the dialog
        ' closes.
        Dim setupForm As New Config
        setupForm.ShowDialog()
    End Sub

    Public ReadOnly Property ShutterStatus() As ASCOM.Interface.ShutterState Implements ASCOM.Interface.IDome.ShutterStatus
        Get
            Return MyRoof.GetShutterStatus
        End Get
    End Property

    Public Property Slaved() As Boolean Implements ASCOM.Interface.IDome.Slaved
        Get
            Return MyRoof.Slaved()
        End Get
        Set(ByVal Value As Boolean)
            Throw New PropertyNotImplementedException("Slaved", True)
        End Set
    End Property

    Public Sub SlewToAltitude(ByVal Altitude As Double) Implements ASCOM.Interface.IDome.SlewToAltitude
        Throw New MethodNotImplementedException("SlewToAltitude")
    End Sub

    Public Sub SlewToAzimuth(ByVal Azimuth As Double) Implements ASCOM.Interface.IDome.SlewToAzimuth
        Throw New MethodNotImplementedException("SlewToAzimuth")
    End Sub

    Public ReadOnly Property Slewing() As Boolean Implements ASCOM.Interface.IDome.Slewing
        Get
            Return MyRoof.Slewing()
        End Get
    End Property

    Public Sub SyncToAzimuth(ByVal Azimuth As Double) Implements ASCOM.Interface.IDome.SyncToAzimuth
        Throw New MethodNotImplementedException("SyncToAzimuth")
    End Sub

End Class
#End Region
