Option Strict On
Option Explicit On

Namespace My
    
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", _
        "9.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "My.Settings Auto-Save Functionality"
#If _MyType = "WindowsForms" Then
    Private Shared addedHandler As Boolean

    Private Shared addedHandlerLockObject As New Object

    <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
    Private Shared Sub AutoSaveSettings(ByVal sender As Global.System.Object, ByVal e As Global.System.EventArgs)
        If My.Application.SaveMySettingsOnExit Then
            My.Settings.Save()
        End If
    End Sub
#End If
#End Region
        
        Public Shared ReadOnly Property [Default]() As MySettings
            Get
                
#If _MyType = "WindowsForms" Then
               If Not addedHandler Then
                    SyncLock addedHandlerLockObject
                        If Not addedHandler Then
                            AddHandler My.Application.Shutdown, AddressOf AutoSaveSettings
                            addedHandler = True
                        End If
                    End SyncLock
                End If
#End If
                Return defaultInstance
            End Get
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Def_USBCardAdress() As Integer
            Get
                Return CType(Me("Def_USBCardAdress"),Integer)
            End Get
            Set
                Me("Def_USBCardAdress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Def_Relays_Role_Number_1_Shutter_On_Off() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_1_Shutter_On_Off"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_1_Shutter_On_Off") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property Def_Relays_Role_Number_2_Shutter_Open_Close() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_2_Shutter_Open_Close"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_2_Shutter_Open_Close") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property Def_Relays_Role_Number_3_Roof_On_Off() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_3_Roof_On_Off"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_3_Roof_On_Off") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property Def_Relays_Role_Number_4_Roof_Open_Close() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_4_Roof_Open_Close"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_4_Roof_Open_Close") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Shutter On/Off")>  _
        Public Property Def_Relays_Name_1() As String
            Get
                Return CType(Me("Def_Relays_Name_1"),String)
            End Get
            Set
                Me("Def_Relays_Name_1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Shutter Open/Close")>  _
        Public Property Def_Relays_Name_2() As String
            Get
                Return CType(Me("Def_Relays_Name_2"),String)
            End Get
            Set
                Me("Def_Relays_Name_2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Roof On/Off")>  _
        Public Property Def_Relays_Name_3() As String
            Get
                Return CType(Me("Def_Relays_Name_3"),String)
            End Get
            Set
                Me("Def_Relays_Name_3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Roof Open/Close")>  _
        Public Property Def_Relays_Name_4() As String
            Get
                Return CType(Me("Def_Relays_Name_4"),String)
            End Get
            Set
                Me("Def_Relays_Name_4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Telescop On/Off")>  _
        Public Property Def_Relays_Name_5() As String
            Get
                Return CType(Me("Def_Relays_Name_5"),String)
            End Get
            Set
                Me("Def_Relays_Name_5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Camera On/Off")>  _
        Public Property Def_Relays_Name_6() As String
            Get
                Return CType(Me("Def_Relays_Name_6"),String)
            End Get
            Set
                Me("Def_Relays_Name_6") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Light On/Off")>  _
        Public Property Def_Relays_Name_7() As String
            Get
                Return CType(Me("Def_Relays_Name_7"),String)
            End Get
            Set
                Me("Def_Relays_Name_7") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Fun On/Off")>  _
        Public Property Def_Relays_Name_8() As String
            Get
                Return CType(Me("Def_Relays_Name_8"),String)
            End Get
            Set
                Me("Def_Relays_Name_8") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Def_Relays_Role_Number_5_Scope_On_Off() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_5_Scope_On_Off"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_5_Scope_On_Off") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("6")>  _
        Public Property Def_Relays_Role_Number_6_CCD_On_Off() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_6_CCD_On_Off"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_6_CCD_On_Off") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Scope At Park")>  _
        Public Property Def_Sensor_Name_1() As String
            Get
                Return CType(Me("Def_Sensor_Name_1"),String)
            End Get
            Set
                Me("Def_Sensor_Name_1") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Shutter Open")>  _
        Public Property Def_Sensor_Name_2() As String
            Get
                Return CType(Me("Def_Sensor_Name_2"),String)
            End Get
            Set
                Me("Def_Sensor_Name_2") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Shutter Close")>  _
        Public Property Def_Sensor_Name_3() As String
            Get
                Return CType(Me("Def_Sensor_Name_3"),String)
            End Get
            Set
                Me("Def_Sensor_Name_3") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Roof Open")>  _
        Public Property Def_Sensor_Name_4() As String
            Get
                Return CType(Me("Def_Sensor_Name_4"),String)
            End Get
            Set
                Me("Def_Sensor_Name_4") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Roof Close")>  _
        Public Property Def_Sensor_Name_5() As String
            Get
                Return CType(Me("Def_Sensor_Name_5"),String)
            End Get
            Set
                Me("Def_Sensor_Name_5") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Def_CounterDebounceTime() As Integer
            Get
                Return CType(Me("Def_CounterDebounceTime"),Integer)
            End Get
            Set
                Me("Def_CounterDebounceTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("7")>  _
        Public Property Def_Relays_Role_Number_7_Light_On_Off() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_7_Light_On_Off"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_7_Light_On_Off") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("8")>  _
        Public Property Def_Relays_Role_Number_8_Fan_On_Off() As Integer
            Get
                Return CType(Me("Def_Relays_Role_Number_8_Fan_On_Off"),Integer)
            End Get
            Set
                Me("Def_Relays_Role_Number_8_Fan_On_Off") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Def_ScopePositionScanInterval() As Integer
            Get
                Return CType(Me("Def_ScopePositionScanInterval"),Integer)
            End Get
            Set
                Me("Def_ScopePositionScanInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Def_FormSizeState() As Integer
            Get
                Return CType(Me("Def_FormSizeState"),Integer)
            End Get
            Set
                Me("Def_FormSizeState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Def_FormTopMostState() As Boolean
            Get
                Return CType(Me("Def_FormTopMostState"),Boolean)
            End Get
            Set
                Me("Def_FormTopMostState") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1 degrees")>  _
        Public Property Def_Precision() As String
            Get
                Return CType(Me("Def_Precision"),String)
            End Get
            Set
                Me("Def_Precision") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property Def_Sensor_Role_Number_1_Scope_At_Park() As Integer
            Get
                Return CType(Me("Def_Sensor_Role_Number_1_Scope_At_Park"),Integer)
            End Get
            Set
                Me("Def_Sensor_Role_Number_1_Scope_At_Park") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("2")>  _
        Public Property Def_Sensor_Role_Number_2_Shutter_Open() As Integer
            Get
                Return CType(Me("Def_Sensor_Role_Number_2_Shutter_Open"),Integer)
            End Get
            Set
                Me("Def_Sensor_Role_Number_2_Shutter_Open") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("3")>  _
        Public Property Def_Sensor_Role_Number_3_Shutter_Close() As Integer
            Get
                Return CType(Me("Def_Sensor_Role_Number_3_Shutter_Close"),Integer)
            End Get
            Set
                Me("Def_Sensor_Role_Number_3_Shutter_Close") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("4")>  _
        Public Property Def_Sensor_Role_Number_4_Roof_Open() As Integer
            Get
                Return CType(Me("Def_Sensor_Role_Number_4_Roof_Open"),Integer)
            End Get
            Set
                Me("Def_Sensor_Role_Number_4_Roof_Open") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Hardware AtPark Sensor")>  _
        Public Property Def_ParkSensorType() As String
            Get
                Return CType(Me("Def_ParkSensorType"),String)
            End Get
            Set
                Me("Def_ParkSensorType") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Def_TelescopeAtPark_Alt() As Double
            Get
                Return CType(Me("Def_TelescopeAtPark_Alt"),Double)
            End Get
            Set
                Me("Def_TelescopeAtPark_Alt") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Def_TelescopeAtPark_Az() As Double
            Get
                Return CType(Me("Def_TelescopeAtPark_Az"),Double)
            End Get
            Set
                Me("Def_TelescopeAtPark_Az") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("60")>  _
        Public Property Def_MaxRoofOpeningTime() As Integer
            Get
                Return CType(Me("Def_MaxRoofOpeningTime"),Integer)
            End Get
            Set
                Me("Def_MaxRoofOpeningTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property Def_MaxShutterOpeningTime() As Integer
            Get
                Return CType(Me("Def_MaxShutterOpeningTime"),Integer)
            End Get
            Set
                Me("Def_MaxShutterOpeningTime") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Def_UseShutter() As Boolean
            Get
                Return CType(Me("Def_UseShutter"),Boolean)
            End Get
            Set
                Me("Def_UseShutter") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Def_Sensor_Role_Number_5_Roof_Close() As Integer
            Get
                Return CType(Me("Def_Sensor_Role_Number_5_Roof_Close"),Integer)
            End Get
            Set
                Me("Def_Sensor_Role_Number_5_Roof_Close") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property Def_Video() As Integer
            Get
                Return CType(Me("Def_Video"),Integer)
            End Get
            Set
                Me("Def_Video") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ftp://ftp.domemaker.example/temp/")>  _
        Public Property FtpAdress() As String
            Get
                Return CType(Me("FtpAdress"),String)
            End Get
            Set
                Me("FtpAdress") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Name")>  _
        Public Property FtpUsername() As String
            Get
                Return CType(Me("FtpUsername"),String)
            End Get
            Set
                Me("FtpUsername") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("Password")>  _
        Public Property FtpPassword() As String
            Get
                Return CType(Me("FtpPassword"),String)
            End Get
            Set
                Me("FtpPassword") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("300")>  _
        Public Property FtpInterval() As Integer
            Get
                Return CType(Me("FtpInterval"),Integer)
            End Get
            Set
                Me("FtpInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempDeskTopFile.jpg")>  _
        Public Property FtpDeskTopScreenFileName() As String
            Get
                Return CType(Me("FtpDeskTopScreenFileName"),String)
            End Get
            Set
                Me("FtpDeskTopScreenFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempWebCamFile.jpg")>  _
        Public Property FtpWebCamFileName() As String
            Get
                Return CType(Me("FtpWebCamFileName"),String)
            End Get
            Set
                Me("FtpWebCamFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempCCDFile.jpg")>  _
        Public Property FtpMaximDLPhotoFilename() As String
            Get
                Return CType(Me("FtpMaximDLPhotoFilename"),String)
            End Get
            Set
                Me("FtpMaximDLPhotoFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempStatusFile.txt")>  _
        Public Property FtpTeleskopePositionFilename() As String
            Get
                Return CType(Me("FtpTeleskopePositionFilename"),String)
            End Get
            Set
                Me("FtpTeleskopePositionFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FtpDeskTopWidth() As Integer
            Get
                Return CType(Me("FtpDeskTopWidth"),Integer)
            End Get
            Set
                Me("FtpDeskTopWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FtpDeskTopHeight() As Integer
            Get
                Return CType(Me("FtpDeskTopHeight"),Integer)
            End Get
            Set
                Me("FtpDeskTopHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property FtpDeskTopQuality() As Integer
            Get
                Return CType(Me("FtpDeskTopQuality"),Integer)
            End Get
            Set
                Me("FtpDeskTopQuality") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FtpWebCamWidth() As Integer
            Get
                Return CType(Me("FtpWebCamWidth"),Integer)
            End Get
            Set
                Me("FtpWebCamWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FtpWebCamHeight() As Integer
            Get
                Return CType(Me("FtpWebCamHeight"),Integer)
            End Get
            Set
                Me("FtpWebCamHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property FtpWebCamQuality() As Integer
            Get
                Return CType(Me("FtpWebCamQuality"),Integer)
            End Get
            Set
                Me("FtpWebCamQuality") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FtpCCDWidth() As Integer
            Get
                Return CType(Me("FtpCCDWidth"),Integer)
            End Get
            Set
                Me("FtpCCDWidth") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("0")>  _
        Public Property FtpCCDHeight() As Integer
            Get
                Return CType(Me("FtpCCDHeight"),Integer)
            End Get
            Set
                Me("FtpCCDHeight") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("100")>  _
        Public Property FtpCCDQuality() As Integer
            Get
                Return CType(Me("FtpCCDQuality"),Integer)
            End Get
            Set
                Me("FtpCCDQuality") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("c:\zip\")>  _
        Public Property TempLocalPath() As String
            Get
                Return CType(Me("TempLocalPath"),String)
            End Get
            Set
                Me("TempLocalPath") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempBmpFile.bmp")>  _
        Public Property MaximBMPFileName() As String
            Get
                Return CType(Me("MaximBMPFileName"),String)
            End Get
            Set
                Me("MaximBMPFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempDeskTopFile.jpg")>  _
        Public Property TempDesktopScreenFilename() As String
            Get
                Return CType(Me("TempDesktopScreenFilename"),String)
            End Get
            Set
                Me("TempDesktopScreenFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempWebCamFile.jpg")>  _
        Public Property TempWebCamFilename() As String
            Get
                Return CType(Me("TempWebCamFilename"),String)
            End Get
            Set
                Me("TempWebCamFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempCCDFile.jpg")>  _
        Public Property TempCCDFilename() As String
            Get
                Return CType(Me("TempCCDFilename"),String)
            End Get
            Set
                Me("TempCCDFilename") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("tempStatusFile.txt")>  _
        Public Property TempStatusFileName() As String
            Get
                Return CType(Me("TempStatusFileName"),String)
            End Get
            Set
                Me("TempStatusFileName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property MonitorInterval() As Integer
            Get
                Return CType(Me("MonitorInterval"),Integer)
            End Get
            Set
                Me("MonitorInterval") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("www.domemaker.example")>  _
        Public Property FtpImageCaption() As String
            Get
                Return CType(Me("FtpImageCaption"),String)
            End Get
            Set
                Me("FtpImageCaption") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property FtpImageCaptionX() As Integer
            Get
                Return CType(Me("FtpImageCaptionX"),Integer)
            End Get
            Set
                Me("FtpImageCaptionX") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("10")>  _
        Public Property FtpImageCaptionY() As Integer
            Get
                Return CType(Me("FtpImageCaptionY"),Integer)
            End Get
            Set
                Me("FtpImageCaptionY") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FtpImageTimeStamp() As Boolean
            Get
                Return CType(Me("FtpImageTimeStamp"),Boolean)
            End Get
            Set
                Me("FtpImageTimeStamp") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property MonitorOnOff() As Boolean
            Get
                Return CType(Me("MonitorOnOff"),Boolean)
            End Get
            Set
                Me("MonitorOnOff") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property FtpOnOff() As Boolean
            Get
                Return CType(Me("FtpOnOff"),Boolean)
            End Get
            Set
                Me("FtpOnOff") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property s_Ftp_Status() As Boolean
            Get
                Return CType(Me("s_Ftp_Status"),Boolean)
            End Get
            Set
                Me("s_Ftp_Status") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property s_Ftp_Desktop() As Boolean
            Get
                Return CType(Me("s_Ftp_Desktop"),Boolean)
            End Get
            Set
                Me("s_Ftp_Desktop") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property s_Ftp_WebCam() As Boolean
            Get
                Return CType(Me("s_Ftp_WebCam"),Boolean)
            End Get
            Set
                Me("s_Ftp_WebCam") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("True")>  _
        Public Property s_Ftp_CCD() As Boolean
            Get
                Return CType(Me("s_Ftp_CCD"),Boolean)
            End Get
            Set
                Me("s_Ftp_CCD") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Def_Sync_Slave() As Boolean
            Get
                Return CType(Me("Def_Sync_Slave"),Boolean)
            End Get
            Set
                Me("Def_Sync_Slave") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ASCOM")>  _
        Public Property Def_Scope_Type() As String
            Get
                Return CType(Me("Def_Scope_Type"),String)
            End Get
            Set
                Me("Def_Scope_Type") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Def_Use_MaxImDl() As Boolean
            Get
                Return CType(Me("Def_Use_MaxImDl"),Boolean)
            End Get
            Set
                Me("Def_Use_MaxImDl") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Def_CCDWakeUpPause() As Integer
            Get
                Return CType(Me("Def_CCDWakeUpPause"),Integer)
            End Get
            Set
                Me("Def_CCDWakeUpPause") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("5")>  _
        Public Property Def_telescopeWakeUpPause() As Integer
            Get
                Return CType(Me("Def_telescopeWakeUpPause"),Integer)
            End Get
            Set
                Me("Def_telescopeWakeUpPause") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("no Card")>  _
        Public Property Def_IoCardName() As String
            Get
                Return CType(Me("Def_IoCardName"),String)
            End Get
            Set
                Me("Def_IoCardName") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("False")>  _
        Public Property Def_RegisterDLL() As Boolean
            Get
                Return CType(Me("Def_RegisterDLL"),Boolean)
            End Get
            Set
                Me("Def_RegisterDLL") = value
            End Set
        End Property
    End Class
End Namespace

Namespace My
    
    <Global.Microsoft.VisualBasic.HideModuleNameAttribute(),  _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
     Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute()>  _
    Friend Module MySettingsProperty
        
        <Global.System.ComponentModel.Design.HelpKeywordAttribute("My.Settings")>  _
        Friend ReadOnly Property Settings() As Global.ASCOM.SolviRa.My.MySettings
            Get
                Return Global.ASCOM.SolviRa.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
