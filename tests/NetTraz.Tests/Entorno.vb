Imports FirebirdSql.Data.FirebirdClient

''' <summary>
''' Test helpers: fresh folders with NetTraz's settings pointed at them and at the stand-in and the
''' database that `run.sh test` starts, a closer for message boxes, and calls to private handlers.
''' </summary>
Friend Module Entorno

    ''' <summary>
    ''' The GLN the settings make this program's own, as agent user and as origin.
    ''' </summary>
    Public Const Farmacia As String = "9999999999956"
    ''' <summary>
    ''' The partner's GLN; it is written to PROVEEDORES.CSV and to supplier 1 in the database.
    ''' </summary>
    Public Const Socio As String = "7799999999991"
    ''' <summary>
    ''' The object behind the program's My.Settings, so values set here are the ones the screens
    ''' read.
    ''' </summary>
    Public ReadOnly Ajustes As NetTraz.My.MySettings = NetTraz.My.MySettings.Default
    ''' <summary>
    ''' NETTRAZ_TEST_WS, when set, replaces the local address.
    ''' </summary>
    Public ReadOnly Servicio As String = If(Environment.GetEnvironmentVariable("NETTRAZ_TEST_WS"), "https://localhost:8443/WebService")

    ''' <summary>
    ''' Creates a unique temp root with one subfolder per folder setting and points every folder
    ''' setting at it. It also sets the service account, agent and origin identity and the feature
    ''' flags, and returns the root with a trailing slash. Test classes call it from a field
    ''' initializer, and xUnit builds a new instance per test, so each test gets its own folders.
    ''' </summary>
    Public Function fcnPrepararCarpetas(Optional ByVal _base As Boolean = False) As String
        Dim _raiz As String = Path.Combine(Path.GetTempPath(), "nettraz-" & Guid.NewGuid.ToString("N")) & "/"
        For Each _carpeta As String In New String() {"IN", "RTA", "BKP", "RDO", "EVRTA", "EVBKP", "ADIC"}
            Directory.CreateDirectory(_raiz & _carpeta)
        Next
        With Ajustes
            .setCarpetaVentasIN = _raiz & "IN/" : .setCarpetaVentasRTA = _raiz & "RTA/" : .setCarpetaVentasBKP = _raiz & "BKP/"
            .SetCarpetaVentasRDO = _raiz & "RDO/" : .setCarpetaEventosRTA = _raiz & "EVRTA/" : .SetCarpetaEventosBKP = _raiz & "EVBKP/"
            .SetCarpetaAdicionales = _raiz & "ADIC/"
            .setDireccionWS = Servicio : .setUsuarioWS = "testwservice" : .setPasswordWS = "testwservicepass"
            .setUsuarioAgente = Farmacia : .setPasswordAgente = "1" : .setGLNorigen = Farmacia : .setCUITorigen = "20000000001"
            ' _base only switches SetUsaBaseDeDatos; the connection string is set either way.
            .SetUsaBaseDeDatos = If(_base, "S", "N") : .setConexionDAT = Environment.GetEnvironmentVariable("NETTRAZ_TEST_DB")
            .SetEsTerminal = "N" : .SetEsSoloValidador = "N" : .SetUsuarioCorrientes = "N"
        End With
        ' EVENTOS.CSV comes from the program's data folder, five levels above the test assembly's
        ' folder.
        File.Copy(Path.Combine(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location), "../../../../../001_NetTraz/data/EVENTOS.CSV"), _raiz & "ADIC/EVENTOS.CSV")
        File.WriteAllText(_raiz & "ADIC/PROVEEDORES.CSV", "1,DROGUERIA DE PRUEBA,30000000007," & Socio & vbLf)
        ' Replaces the shared product list, so rows loaded in an earlier test do not carry over.
        NetTraz.mdPrincipal.dtProductosPublica = New DataTable
        Return _raiz
    End Function

    Public Function fcnSerial() As String
        ' "S" plus the first 12 hex digits of a new GUID, 13 characters, so each call gives a
        ' serial of its own.
        Return "S" & Guid.NewGuid.ToString("N").Substring(0, 12)
    End Function

    ''' <summary>
    ''' A two-line sale file: a header with the current date and time, voucher type FA, the invoice,
    ''' customer PEREZ JUAN with _documento and the ",M,D," fields some tests replace, then one unit
    ''' line for product 1234 with the serial, expiry, GTIN and lot L001.
    ''' </summary>
    Public Function fcnVenta(ByVal _serial As String, Optional ByVal _factura As String = "1001", Optional ByVal _documento As String = "20111222") As String
        Return Format(Now, "dd/MM/yyyy HH:mm") & ",FA," & _factura & ",0,OS1,555,PEREZ,JUAN,4444,M,D," & _documento & ",CALLE 1,1A,CABA,BA" & vbLf &
            "1234," & _serial & ",31/12/2030,07791234567890,L001" & vbLf
    End Function

    ''' <summary>
    ''' Calls a private instance handler by name with (Nothing, argument), using EventArgs.Empty
    ''' when none is given. A misspelt name makes GetMethod return Nothing, and the Invoke then
    ''' throws NullReferenceException.
    ''' </summary>
    Public Sub subInvocar(ByVal _objeto As Object, ByVal _metodo As String, Optional ByVal _argumento As EventArgs = Nothing)
        _objeto.GetType().GetMethod(_metodo, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(_objeto, New Object() {Nothing, If(_argumento, EventArgs.Empty)})
    End Sub

    Public Function fcnConsultar(ByVal _sql As String, ParamArray _valores() As Object) As Object
        Using _conexion As New FbConnection(Ajustes.setConexionDAT)
            _conexion.Open()
            Dim _comando As New FbCommand(_sql, _conexion)
            For _i As Integer = 0 To _valores.Length - 1
                _comando.Parameters.AddWithValue("@p" & _i, _valores(_i))
            Next
            Return _comando.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Closes every message box that the screen opens while it lives, and counts them; with a
    ''' Respuesta, answers each with it instead.
    ''' </summary>
    Public Class cseCerrarMensajes
        Implements IDisposable
        ''' <summary>
        ''' Counts every box closed or answered while the closer lives.
        ''' </summary>
        Public Cerrados As Integer
        Public Respuesta As DialogResult = DialogResult.None
        ''' <summary>
        ''' A Windows Forms timer, so its ticks run on the UI thread while a message box's modal
        ''' loop pumps messages; it starts on creation.
        ''' </summary>
        Private WithEvents _reloj As New Timer With {.Interval = 100, .Enabled = True}

        Private Sub _reloj_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles _reloj.Tick
            ' ToList copies OpenForms first, because closing a form while enumerating the live
            ' collection would change it.
            For Each _forma As Form In Application.OpenForms.Cast(Of Form).ToList()
                If _forma.GetType().Name.Contains("MessageBox") Then
                    ' On a modal form, setting DialogResult closes it, and that result is what the
                    ' screen's MessageBox call returns.
                    If Respuesta = DialogResult.None Then _forma.Close() Else _forma.DialogResult = Respuesta
                    Cerrados += 1
                End If
            Next
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            ' Disposing stops the ticks, and boxes opened afterwards stay open.
            _reloj.Dispose()
        End Sub
    End Class

End Module
