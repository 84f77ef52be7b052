' Lets the user search a web service for inbound product transactions not yet confirmed, then
' confirm or alert the rows they tick in the grid. The partner combo supplies the destination GLN,
' and the date pickers, invoice and delivery-note boxes and state radio buttons supply the search
' filters. Each search builds a new table and binds it to dgPrincipal, so the confirm and alert
' handlers work only on the latest results. Both of those handlers write each web service reply
' into the row's own cells. In their Finally blocks they dump the whole grid to a file, so a file
' is written even when a call throws.
Imports WsConnector.ServiceReference
Imports WsConnector

Imports System.Data
Imports System.Data.Common

Public Class frmRecepcion

    Dim objFunciones As New cseFunciones
    ''' <summary>
    ''' Filled once in the load handler from the database or a CSV file, then searched by the combo
    ''' handler to map the chosen partner code to its GLN.
    ''' </summary>
    Dim dtProveedores As New DataTable
    Dim objSQL As New cseSQL
    Dim objLog As New cseLog

    Private _contador As Integer

    Private Sub btnBuscar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuscar.Click
        Dim P_Direccion As String = My.Settings.setDireccionWS
        Dim P_Usuario_Agente As String = My.Settings.setUsuarioAgente
        Dim P_Pass As String = My.Settings.setPasswordAgente
        Dim P_Usuario_WS As String = My.Settings.setUsuarioWS
        Dim P_Pass_WS As String = My.Settings.setPasswordWS
        ' A new table on every search, so earlier results are dropped rather than added to.
        Dim datos As New dtNoConfirmados
        ' Int64 cannot hold Nothing, so this starts at 0. It stays 0 only if neither radio button
        ' is checked. Otherwise it is the state asked for: 1 for Informada, as the result mapping
        ' below reads it, and 3 for Alertada.
        Dim id_estado As Int64 = Nothing

        ' A search needs a destination GLN and at least one start date, either transaction or
        ' operation; the end dates are optional.
        If txtGLNDestino.Text.Trim = "" Then
            MsgBox("Debe seleccionar un Proveedor..!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf dtFechaTransDesde.Checked = False And dtFechaOpeDesde.Checked = False Then
            MsgBox("Debe establecer las fechas de inicio de busqueda..", MsgBoxStyle.Information)
            Exit Sub
        End If

        lbTotal.Text = "Buscando.."
        Me.Refresh()

        If rbInformada.Checked = True Then
            id_estado = 1
        ElseIf rbAlertada.Checked = True Then
            id_estado = 3
        End If

        Try

            Dim objWS = New ServiceClient(P_Direccion, P_Usuario_WS, P_Pass_WS)

            ' Any date picker left unchecked is sent as Nothing, so that bound is not applied.
            ' Checked dates go as short date strings in the current culture.
            Dim Respuesta As getTransaccionesNoConfirmadasResponse = objWS.getTransaccionesNoConfirmadas(-1, P_Usuario_Agente, P_Pass, Nothing, txtGLNDestino.Text, My.Settings.setGLNorigen, Nothing, -1, If(dtFechaOpeDesde.Checked = True, dtFechaOpeDesde.Value.ToShortDateString, Nothing), If(dtFechaOpeHasta.Checked = True, dtFechaOpeHasta.Value.ToShortDateString, Nothing), If(dtFechaTransDesde.Checked = True, dtFechaTransDesde.Value.ToShortDateString, Nothing), If(dtFechaTransHasta.Checked = True, dtFechaTransHasta.Value.ToShortDateString, Nothing), Nothing, Nothing, objFunciones.fcnDevolverVacioNumericoAnmat(txtNroRemito.Text), objFunciones.fcnDevolverVacioNumericoAnmat(txtNroFactura.Text), id_estado)

            Dim Resultado As transaccionesNoConfirmadasWSResult = Respuesta.[return]
            Dim listas() As transaccionPlainWS = Resultado.list

            ' A Nothing list takes the Else branch. An empty but non-null list skips the loop,
            ' binds an empty table and reports 0 records without changing the buttons.
            If Not listas Is Nothing Then

                For fila As Integer = 0 To listas.Length - 1

                    Dim linea As DataRow = datos.tablaNoConfirmadas.NewRow

                    linea("id_transaccion_global") = listas(fila)._id_transaccion_global
                    linea("id_transaccion") = listas(fila)._id_transaccion
                    linea("f_evento") = listas(fila)._f_evento
                    linea("f_transaccion") = listas(fila)._f_transaccion
                    linea("gtin") = listas(fila)._gtin
                    linea("lote") = listas(fila)._lote
                    linea("nro_serial") = listas(fila)._numero_serial
                    linea("nombre") = listas(fila)._nombre
                    linea("id_detalle_evento") = listas(fila)._id_detalle_evento
                    linea("gln_origen") = listas(fila)._gln_origen
                    linea("razon_social_origen") = listas(fila)._razon_social_origen
                    linea("n_factura") = listas(fila)._n_factura
                    linea("n_remito") = listas(fila)._n_remito
                    linea("f_vencimiento") = listas(fila)._vencimiento

                    ' Any state other than 1 is shown as ALERTADA.
                    If listas(fila)._id_estado = 1 Then
                        linea("estado") = "INFORMADA"
                    Else
                        linea("estado") = "ALERTADA"
                    End If

                    datos.tablaNoConfirmadas.Rows.Add(linea)
                    ' Marks each added row as unchanged, so the bound table holds no pending
                    ' inserts.
                    datos.tablaNoConfirmadas.AcceptChanges()

                    ' Run on every pass, but the effect is the same as running once, provided at
                    ' least one row came back.
                    btnConfirmar.Enabled = True
                    btnAlertar.Enabled = True
                    btnSeleccionar.Enabled = True
                    btnDesSeleccionar.Enabled = True

                Next

                Me.dgPrincipal.DataSource = datos.tablaNoConfirmadas

                lbTotal.Text = "Registros encontrados: " & datos.tablaNoConfirmadas.Rows.Count

            Else

                datos.tablaNoConfirmadas.Rows.Clear()
                Me.dgPrincipal.DataSource = datos.tablaNoConfirmadas

                btnConfirmar.Enabled = False
                btnAlertar.Enabled = False
                btnSeleccionar.Enabled = False
                btnDesSeleccionar.Enabled = False

                lbTotal.Text = "No se encontraron resultados..!"

            End If

        Catch ex As Exception
            ' On any failure the message is shown, and the label keeps reading "Buscando..", so
            ' the grid keeps what it last held.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Confirms each ticked row one by one, and a reply that is not successful does not stop the
    ''' loop. On success the row turns green-yellow and is logged with the associated transaction
    ''' ID. On failure it turns red and is logged with the returned errors.
    ''' </summary>
    Private Sub btnConfirmar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConfirmar.Click
        Dim objValidar As New cseValidar
        Dim objWS_NoConfirmadas As sendConfirmaTransaccResponse
        Dim miLista As New ListView
        Dim fecha As String
        Try

            For Each miRow As DataGridViewRow In dgPrincipal.Rows
                ' A check cell that was never toggled is Nothing, which CBool reads as False, so
                ' that row is skipped.
                If CBool(miRow.Cells("check").Value) Then
                    ' A checked dtFecha sets one confirmation date for every row, formatted
                    ' day/month/four-digit year. Otherwise each row is confirmed with its own
                    ' transaction date as shown in the grid.
                    If dtFecha.Checked = True Then
                        fecha = Format(dtFecha.Value, "dd/MM/yyyy")
                    Else
                        fecha = CStr(miRow.Cells("f_transaccion").Value)
                    End If

                    objWS_NoConfirmadas = objValidar.fcnConfirmarTransaccion(CLng(miRow.Cells("id_transaccion").Value), fecha)

                    ' Written before the result test so both log calls below, and the grid dump in
                    ' Finally, can read the reply from the cells.
                    miRow.Cells("id_transaccion_validada").Value = objWS_NoConfirmadas.[return].id_transac_asociada
                    miRow.Cells("observaciones").Value = objWS_NoConfirmadas.[return].errores

                    If objWS_NoConfirmadas.[return].resultado = True Then

                        objLog.fcnMostrarEstadoConfirmacion(miRow.Cells("gtin").Value.ToString, miRow.Cells("lote").Value.ToString, miRow.Cells("nro_serial").Value.ToString, miRow.Cells("id_transaccion_validada").Value.ToString)

                        miRow.DefaultCellStyle.BackColor = Color.GreenYellow

                        ' The local insert runs only for confirmed rows, each booking its own unit.
                        If My.Settings.SetUsaBaseDeDatos = "S" Then
                            ' Uses the associated ID stored in the row just above, so it must run
                            ' after that cell is set. The empty ListView is passed only to fill
                            ' the parameter.
                            objSQL.insSQLEventosProductos(miRow.Cells("gln_origen").Value.ToString, Nothing, My.Settings.setGLNorigen, My.Settings.setCUITorigen, miRow.Cells("n_factura").Value.ToString, miRow.Cells("n_remito").Value.ToString, Format(Now, "dd/MM/yyyy"), Format(Now, "HH:mm"), "101", CLng(miRow.Cells("id_transaccion_validada").Value), Me._dgPrincipal, miLista, 1, miRow)
                        End If

                    Else
                        objLog.fcnMostrarEstadoConfirmacion(miRow.Cells("gtin").Value.ToString, miRow.Cells("lote").Value.ToString, miRow.Cells("nro_serial").Value.ToString, miRow.Cells("observaciones").Value.ToString)
                        miRow.DefaultCellStyle.BackColor = Color.Red
                    End If
                End If
            Next

        Catch ex As Exception
            ' An exception ends the loop, so ticked rows after the failing one are neither
            ' confirmed nor coloured. Finally still runs afterwards.
            objLog.fcnMostrarEstado(ex.Message)
        Finally
            ' The file name is the events folder plus a name built from the current date and time
            ' to the second, with ".COF" added. Two runs within the same second get the same name.
            objLog.fcnEscribirArchivoNuevosEventos(My.Settings.setCarpetaEventosRTA & objValidar.fcnDevolverNombreArchivoEvento(Nothing, Nothing, Nothing, Format(Now, "dd/MM/yyyy"), Format(Now, "HH:mm:ss")) & ".COF", dgPrincipal)
            MsgBox("Proceso de Confirmación Finalizado..!")
        End Try
    End Sub

    Private Sub btnSalir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalir.Click
        Me.Close()
    End Sub

    Private Sub frmRecepcion_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        Dim objCombo As New cseComboBox

        If My.Settings.SetUsaBaseDeDatos = "S" Then
            ' With the database setting "S" the partners come from a SQL query; with any other
            ' value they come from PROVEEDORES.CSV in the extra files folder.
            dtProveedores = objCombo.fcnCargarProveedores(False, cbxProveedores, Nothing, "Select cod_proveedor, des_proveedor, nro_cuit, gln FROM comaproveedor")
        Else
            dtProveedores = objCombo.fcnCargarProveedores(True, cbxProveedores, My.Settings.SetCarpetaAdicionales + "PROVEEDORES.CSV", Nothing)
        End If
        ' Binding the combo showed its first partner before dtProveedores was set, so its GLN is
        ' filled now.
        cbxProveedores_SelectedValueChanged(Nothing, Nothing)
        ' Unchecked pickers send no operation dates in the search. With dtFecha unchecked,
        ' confirmation uses each row's own date. dtFechaTransDesde is not unchecked here, so it
        ' can meet the start-date check on its own.
        dtFechaOpeDesde.Checked = False
        dtFechaOpeHasta.Checked = False
        dtFecha.Checked = False

        ' Sets the earliest start date to 15 days before now. For example, if today is the 20th of
        ' a month, the earliest day that can be picked is the 5th.
        dtFechaTransDesde.MinDate = (DateAdd(DateInterval.Day, -15, Now))

        dtFechaOpeDesde.MinDate = (DateAdd(DateInterval.Day, -15, Now))

    End Sub

    Private Sub cbxProveedores_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbxProveedores.SelectedValueChanged

        ' Linear scan for the first row whose code matches the selection. With no match the GLN
        ' box keeps its earlier text.
        If dtProveedores.Rows.Count > 0 Then
            For Each LinProv As DataRow In dtProveedores.Rows
                If LinProv("cod_proveedor").ToString = CStr(cbxProveedores.SelectedValue) Then
                    Me.txtGLNDestino.Text = LinProv("gln").ToString
                    Exit For
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Works like confirmation, but it only records the returned transaction code and errors. It
    ''' does not colour rows, log each row or insert into the database, and it writes a file with
    ''' ".ALT" added.
    ''' </summary>
    Private Sub btnAlertar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAlertar.Click
        Dim objValidar As New cseValidar

        Try

            For Each gRow As DataGridViewRow In dgPrincipal.Rows
                If CBool(gRow.Cells("check").Value) Then
                    Dim WsResult As WsConnector.ServiceReference.webServiceResult = objValidar.fcnAlertarTransaccion(CLng(gRow.Cells("id_transaccion").Value))
                    gRow.Cells("id_transaccion_validada").Value = WsResult.codigoTransaccion
                    gRow.Cells("observaciones").Value = WsResult.errores
                End If
            Next

        Catch ex As Exception
            MsgBox(ex.Message)
        Finally
            objLog.fcnEscribirArchivoNuevosEventos(My.Settings.setCarpetaEventosRTA & objValidar.fcnDevolverNombreArchivoEvento(Nothing, Nothing, Nothing, Format(Now, "dd/MM/yyyy"), Format(Now, "HH:mm:ss")) & ".ALT", dgPrincipal)
            MsgBox("Proceso de Alertas Finalizado..!")
        End Try

    End Sub

    Private Sub dtFechaTransDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaTransDesde.ValueChanged
        ' Keeps the end date from going before the start date. If the current end date is earlier,
        ' the picker raises it to the new minimum.
        dtFechaTransHasta.MinDate = dtFechaTransDesde.Value
    End Sub

    Private Sub dtFechaOpeDesde_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtFechaOpeDesde.ValueChanged
        dtFechaOpeHasta.MinDate = dtFechaOpeDesde.Value
    End Sub

    Private Sub btnSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeleccionar.Click
        ' Ticks the check cell of every grid row; btnDesSeleccionar below clears them the same
        ' way.
        If dgPrincipal.RowCount > 0 Then
            For Each gtdBusqueda As DataGridViewRow In dgPrincipal.Rows
                gtdBusqueda.Cells("check").Value = True
            Next
        End If
    End Sub

    Private Sub btnDesSeleccionar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDesSeleccionar.Click
        If dgPrincipal.RowCount > 0 Then
            For Each gtdBusqueda As DataGridViewRow In dgPrincipal.Rows
                gtdBusqueda.Cells("check").Value = False
            Next
        End If
    End Sub

End Class
