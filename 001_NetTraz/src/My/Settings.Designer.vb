Option Strict On
Option Explicit On


Namespace My
    
    <Global.System.Runtime.CompilerServices.CompilerGeneratedAttribute(),  _
     Global.System.CodeDom.Compiler.GeneratedCodeAttribute("Microsoft.VisualStudio.Editors.SettingsDesigner.SettingsSingleFileGenerator", "10.0.0.0"),  _
     Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)>  _
    Partial Friend NotInheritable Class MySettings
        Inherits Global.System.Configuration.ApplicationSettingsBase
        
        Private Shared defaultInstance As MySettings = CType(Global.System.Configuration.ApplicationSettingsBase.Synchronized(New MySettings()),MySettings)
        
#Region "Funcionalidad para autoguardar My.Settings"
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
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property setDireccionWS() As String
            Get
                Return CType(Me("setDireccionWS"),String)
            End Get
            Set
                Me("setDireccionWS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("testwservice")>  _
        Public Property setUsuarioWS() As String
            Get
                Return CType(Me("setUsuarioWS"),String)
            End Get
            Set
                Me("setUsuarioWS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("YOUR_WS_PASSWORD")>  _
        Public Property setPasswordWS() As String
            Get
                Return CType(Me("setPasswordWS"),String)
            End Get
            Set
                Me("setPasswordWS") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9999999999956")>  _
        Public Property setUsuarioAgente() As String
            Get
                Return CType(Me("setUsuarioAgente"),String)
            End Get
            Set
                Me("setUsuarioAgente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("1")>  _
        Public Property setPasswordAgente() As String
            Get
                Return CType(Me("setPasswordAgente"),String)
            End Get
            Set
                Me("setPasswordAgente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property setCarpetaVentasIN() As String
            Get
                Return CType(Me("setCarpetaVentasIN"),String)
            End Get
            Set
                Me("setCarpetaVentasIN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property setCarpetaVentasBKP() As String
            Get
                Return CType(Me("setCarpetaVentasBKP"),String)
            End Get
            Set
                Me("setCarpetaVentasBKP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property setCarpetaCertificado() As String
            Get
                Return CType(Me("setCarpetaCertificado"),String)
            End Get
            Set
                Me("setCarpetaCertificado") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ServerType=0;User=SYSDBA;Password=YOUR_DB_PASSWORD;Size=8192;Dialect=3;Pooling=TRUE;databa"& _ 
            "se=127.0.0.1:c:\net\eltenor\data\fwdat.fdb")>  _
        Public Property setConexionDAT() As String
            Get
                Return CType(Me("setConexionDAT"),String)
            End Get
            Set
                Me("setConexionDAT") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("ServerType=0;User=SYSDBA;Password=YOUR_DB_PASSWORD;Size=8192;Dialect=3;Pooling=TRUE;databa"& _ 
            "se=127.0.0.1:c:\net\eltenor\data\fwcfg.fdb")>  _
        Public Property setConexionCFG() As String
            Get
                Return CType(Me("setConexionCFG"),String)
            End Get
            Set
                Me("setConexionCFG") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("FWDAT")>  _
        Public Property setConexionDBDSN() As String
            Get
                Return CType(Me("setConexionDBDSN"),String)
            End Get
            Set
                Me("setConexionDBDSN") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("9999999999956")>  _
        Public Property setGLNorigen() As String
            Get
                Return CType(Me("setGLNorigen"),String)
            End Get
            Set
                Me("setGLNorigen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("20000000001")>  _
        Public Property setCUITorigen() As String
            Get
                Return CType(Me("setCUITorigen"),String)
            End Get
            Set
                Me("setCUITorigen") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property setMarcaEjecucion() As String
            Get
                Return CType(Me("setMarcaEjecucion"),String)
            End Get
            Set
                Me("setMarcaEjecucion") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property setCarpetaVentasRTA() As String
            Get
                Return CType(Me("setCarpetaVentasRTA"),String)
            End Get
            Set
                Me("setCarpetaVentasRTA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property setCarpetaEventosRTA() As String
            Get
                Return CType(Me("setCarpetaEventosRTA"),String)
            End Get
            Set
                Me("setCarpetaEventosRTA") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property SetCarpetaEventosBKP() As String
            Get
                Return CType(Me("SetCarpetaEventosBKP"),String)
            End Get
            Set
                Me("SetCarpetaEventosBKP") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property SetCarpetaAdicionales() As String
            Get
                Return CType(Me("SetCarpetaAdicionales"),String)
            End Get
            Set
                Me("SetCarpetaAdicionales") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SetCodigoCliente() As String
            Get
                Return CType(Me("SetCodigoCliente"),String)
            End Get
            Set
                Me("SetCodigoCliente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("")>  _
        Public Property SetNombreCliente() As String
            Get
                Return CType(Me("SetNombreCliente"),String)
            End Get
            Set
                Me("SetNombreCliente") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("C:\")>  _
        Public Property SetCarpetaVentasRDO() As String
            Get
                Return CType(Me("SetCarpetaVentasRDO"),String)
            End Get
            Set
                Me("SetCarpetaVentasRDO") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property SetUsaBaseDeDatos() As String
            Get
                Return CType(Me("SetUsaBaseDeDatos"),String)
            End Get
            Set
                Me("SetUsaBaseDeDatos") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property SetUsuarioCorrientes() As String
            Get
                Return CType(Me("SetUsuarioCorrientes"),String)
            End Get
            Set
                Me("SetUsuarioCorrientes") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property SetEsTerminal() As String
            Get
                Return CType(Me("SetEsTerminal"),String)
            End Get
            Set
                Me("SetEsTerminal") = value
            End Set
        End Property
        
        <Global.System.Configuration.UserScopedSettingAttribute(),  _
         Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.Configuration.DefaultSettingValueAttribute("N")>  _
        Public Property SetEsSoloValidador() As String
            Get
                Return CType(Me("SetEsSoloValidador"),String)
            End Get
            Set
                Me("SetEsSoloValidador") = value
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
        Friend ReadOnly Property Settings() As Global.NetTraz.My.MySettings
            Get
                Return Global.NetTraz.My.MySettings.Default
            End Get
        End Property
    End Module
End Namespace
