' Opens and tests database connections. fcnTipoConexionDB routes a type name to a function that
' opens the class's long-lived Firebird connection, which subclasses can reach, while the two
' Probar methods open a short-lived ODBC or Firebird connection only to test a connection string.
' A successful test raises Conectado with the database name, and the connection is closed in
' Finally either way.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports FirebirdSql.Data.FirebirdClient
Imports FirebirdSql.Data.Firebird
Public Class cseConexionesDB

#Region "CONEXIONES"

    Protected _conexion As New FirebirdSql.Data.FirebirdClient.FbConnection


#End Region

#Region "Delegados"

    Public Event Conectado(ByVal DataBase As String)

#End Region

    Public Function fcnTipoConexionDB(ByVal _tipo As String, ByVal _bd As String, Optional ByVal _usuario As String = "", Optional ByVal _clave As String = "") As Boolean

        ' Only the "Firebird" branch returns a value, so "SQL", "MySQL" or any other value leaves
        ' the function with the Boolean default False.
        Select Case _tipo
            Case "Firebird"
                Return fcnConectarDBFirebird(_bd, _usuario, _clave)
            Case "SQL"


            Case "MySQL"


        End Select

    End Function

#Region "CONEXIONES FIREBIRD"

    Public Function fcnConectarDBFirebird(ByVal _bd As String, Optional ByVal _usuario As String = "", Optional ByVal _clave As String = "") As Boolean

        Try

            Try
                ' User and password are inserted as given. ServerType=0 asks for a normal server
                ' connection rather than an embedded one, with SQL dialect 3 and pooling on.
                _conexion.ConnectionString = "ServerType=0;User=" + _usuario + ";Password=" + _clave + ";Dialect=3;Pooling=TRUE;database=" + _bd

                If _conexion.State = ConnectionState.Open Then
                Else
                    _conexion.Open()
                End If

                Return True

            Catch _FbError As FirebirdSql.Data.FirebirdClient.FbException
                Throw New System.Exception(_FbError.ToString)
            Catch _Exc As Exception
                Throw New System.Exception(_Exc.ToString)
            End Try

        Finally

        End Try

    End Function

#End Region

#Region "Conecciones ODBC"

    Public Sub ProbarConexionODBC(ByVal _stringconexion As String)

        Dim _conexionODBC As New Odbc.OdbcConnection

        _conexionODBC.ConnectionString = _stringconexion

        Try
            _conexionODBC.Open()
            RaiseEvent Conectado(_conexionODBC.Database)
        Catch _SqlServerError As SqlException
            Throw New System.Exception(_SqlServerError.ToString)
        Catch _Exc As Exception
            Throw New System.Exception(_Exc.ToString)
        Finally
            _conexionODBC.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The textbox turns green when the string opens and red when it fails, before the rethrow, so
    ''' the form shows the result even if the caller handles the error.
    ''' </summary>
    Public Sub ProbarConexionFirebird(ByVal _stringconexion As String, ByVal _textbox As TextBox)
        Dim _conexion As New FirebirdSql.Data.FirebirdClient.FbConnection

        _conexion.ConnectionString = _stringconexion
        Try
            _conexion.Open()
            RaiseEvent Conectado(_conexion.Database)


            _textbox.BackColor = Color.GreenYellow

        Catch _SqlServerError As SqlException
            _textbox.BackColor = Color.Red
            Throw New System.Exception(_SqlServerError.ToString)
        Catch _Exc As Exception
            _textbox.BackColor = Color.Red
            Throw New System.Exception(_Exc.ToString)
        Finally
            _conexion.Close()
        End Try
    End Sub

#End Region

End Class
