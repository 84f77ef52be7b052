''' <summary>
''' Lets the user edit the database connection string kept in the setConexionDAT setting. Loading
''' shows the saved value, and Probar tests the typed text and writes the outcome to the status
''' list. Guardar stores the trimmed text in the setting without testing it first.
''' </summary>
Public Class frmBaseDatos
    Private objConexiones As New cseConexionesDB
    Private objLog As New cseLog

    Private Sub frmBaseDatos_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtConexion.Text = My.Settings.setConexionDAT
    End Sub

    ''' <summary>
    ''' ProbarConexionFirebird turns the box green or red; a failure is also shown in the list.
    ''' </summary>
    Private Sub btnProbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnProbar.Click
        Try
            objConexiones.ProbarConexionFirebird(txtConexion.Text.Trim, txtConexion)
            objLog.fcnMostrarEstado(listEstado, "Conexión correcta.", 0)
        Catch ex As Exception
            objLog.fcnMostrarEstado(listEstado, ex.Message, 1)
        End Try
    End Sub

    Private Sub btnGuardar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGuardar.Click
        ' Even a string that just failed Probar is stored here; nothing checks it again.
        My.Settings.setConexionDAT = txtConexion.Text.Trim
        objLog.fcnMostrarEstado(listEstado, "Cambios Guardados", 0)
    End Sub

End Class
