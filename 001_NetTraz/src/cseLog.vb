' Writes timestamped messages to log.txt in the application folder, optionally also showing them
' in a ListView, and exports DataGridView rows as comma-terminated text lines through the
' inherited subEscribirArchivo and fArchivoEscribir. Each log call checks the file size first,
' hands an oversized file to fcnRenombrarArchivo, appends the entry with the shared TextWriter
' overload, and then reads the file through once. Each export function opens the writer, writes
' its lines and closes it in Finally, so each export reopens the file itself. The fcnMostrarEstado
' variants turn failures into False, while the export functions rethrow them.
Imports System.IO

Public Class cseLog
    Inherits cseArchivos

    Private objFunciones As New cseFunciones

    Dim objInfoArchivo As System.IO.FileInfo
    Private objArchivos As cseArchivos

    ''' <summary>
    ''' The size check and the rename call sit outside the Try, so a failure there reaches the
    ''' caller unwrapped. The new name is the current date as yyyyMMdd plus "_log.txt". That format
    ''' has no slashes, so the Replace leaves it unchanged.
    ''' </summary>
    Sub subLog(ByVal _mensaje As String)

        If System.IO.File.Exists(My.Application.Info.DirectoryPath & "\log.txt") Then
            objInfoArchivo = New System.IO.FileInfo(My.Application.Info.DirectoryPath & "\log.txt")

            objArchivos = New cseArchivos

            ' The 300000 is in bytes. A 299999-byte file is appended to once more, and the
            ' hand-off happens on the next call after it passes the limit.
            If objInfoArchivo.Length >= 300000 Then
                objArchivos.fcnRenombrarArchivo(My.Application.Info.DirectoryPath & "\log.txt", Replace(Now.Date.ToString("yyyyMMdd"), "/", "") & "_log.txt")
            End If
        End If

        Try

            ' AppendText creates log.txt if it is missing, so the first call needs no existing
            ' file.
            Using w As StreamWriter = File.AppendText(My.Application.Info.DirectoryPath & "\log.txt")

                subLog(_mensaje, w)

                w.Close()

            End Using


            'Leer el archivo de log
            Using r As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\log.txt")

                ' The reread only proves the file can be opened and read. Nothing read is kept.
                subDumpLog(r)
            End Using

        Catch e As Exception
            ' The original exception text, stack included, goes into the new message. The caller
            ' then sees a plain Exception.
            Throw New Exception("Error en archivo log " & e.ToString())
        End Try

    End Sub

    ''' <summary>
    ''' Each entry is a line break, then "Log: " with the long time and long date, then the message
    ''' on its own line after "   :". Flush pushes it to the writer before the caller closes it.
    ''' </summary>
    Shared Sub subLog(ByVal _mensaje As String, ByVal _linea As TextWriter)

        ' Agrega el texto en el archivo log.
        _linea.Write(vbCrLf & "Log: ")
        _linea.WriteLine("{0} {1}", DateTime.Now.ToLongTimeString(), _
        DateTime.Now.ToLongDateString())
        ' Agrega el detalle, el mensaje.
        _linea.WriteLine("   :{0}", _mensaje)
        ' Controlar si al escribir en el archivo, se hace 
        ' definitivamente? o se mantiene en memoria.
        _linea.Flush()
    End Sub

    ''' <summary>
    ''' Reads until ReadLine returns Nothing, then closes the reader. The Using block around the
    ''' call disposes it again afterwards.
    ''' </summary>
    Shared Sub subDumpLog(ByVal _archivoleer As StreamReader)
        Dim linea As String
        linea = _archivoleer.ReadLine
        Do While linea IsNot Nothing
            linea = _archivoleer.ReadLine
        Loop
        _archivoleer.Close()

    End Sub

    ''' <summary>
    ''' Any exception from subLog becomes False, and its message is lost to the caller.
    ''' </summary>
    Function fcnMostrarEstado(ByVal _Texto As String) As Boolean
        Try

            Me.subLog(_Texto)


            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Function fcnMostrarEstado(ByVal _listview As ListView, ByVal _Texto As String, ByVal _Imagen As Integer) As Boolean
        Try

            _listview.Refresh()
            ' The item has a blank first column and the text in the second, with _Imagen as the
            ' image index. EnsureVisible scrolls the list to the new row.
            _listview.Items.Add(New ListViewItem(New String() {" ", _Texto}, _Imagen)).EnsureVisible()

            Me.subLog(_Texto)


            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Dim mTextoConfirmacion As String
    ''' <summary>
    ''' mTextoConfirmacion is a class field, so it keeps the last confirmation text between calls.
    ''' </summary>
    Function fcnMostrarEstadoConfirmacion(ByVal _Gtin As String, ByVal _Lote As String, ByVal _nro_serial As String, ByVal _id_transaccion_asociada As String) As Boolean
        Try
            mTextoConfirmacion = "GTIN: " & _Gtin & " LOTE: " & _Lote & " NRO. SERIAL: " & _nro_serial & " ID TRANSACCIÓN ASOCIADA: " & _id_transaccion_asociada

            Me.subLog(mTextoConfirmacion)

            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' On success the file holds two lines, _estado then _descripcion. On failure Close runs in
    ''' both Catch and Finally before the rethrow.
    ''' </summary>
    Function fcnEscribirArchivo(ByVal _nombre_archivo As String, ByVal _estado As String, ByVal _descripcion As String) As Boolean
        Try

            Me.subEscribirArchivo(_nombre_archivo)

            Me.fArchivoEscribir.WriteLine(_estado)
            Me.fArchivoEscribir.WriteLine(_descripcion)

            Return True

        Catch ex As Exception
            Me.fArchivoEscribir.Close()
            Throw New Exception(ex.ToString())
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function


    Function fcnEscribirArchivoNuevosEventos(ByVal _nombre_archivo As String, ByVal _dgprincipal As DataGridView) As Boolean

        Dim linea As String = Nothing

        Try
            Me.subEscribirArchivo(_nombre_archivo)

            For Each row As DataGridViewRow In _dgprincipal.Rows

                ' CBool of an empty cell gives False, so unchecked rows and rows with no check
                ' value are both skipped.
                Dim _ligado As Boolean = CBool(row.Cells("check").Value)

                If _ligado = True Then

                    ' Eleven fields in fixed order, each followed by a comma, with no header line.
                    ' The free-text ones, the partner's name and observaciones, go through
                    ' fcnCampoCSV, so a comma inside them adds no field. A cell whose Value is
                    ' Nothing throws here and ends the export.
                    linea = row.Cells("n_factura").Value.ToString() & "," & row.Cells("n_remito").Value.ToString() & "," & row.Cells("gln_origen").Value.ToString() & "," & fcnCampoCSV(row.Cells("razon_social_origen").Value.ToString()) & "," & row.Cells("f_transaccion").Value.ToString() & "," & row.Cells("gtin").Value.ToString() & "," & row.Cells("lote").Value.ToString() & "," & row.Cells("nro_serial").Value.ToString() & "," & row.Cells("id_transaccion").Value.ToString() & "," & row.Cells("id_transaccion_validada").Value.ToString() & "," & fcnCampoCSV(row.Cells("observaciones").Value.ToString()) & ","

                    Me.fArchivoEscribir.WriteLine(linea)
                End If

            Next

            Return True

        Catch ex As Exception
            Me.fArchivoEscribir.Close()
            Throw New Exception(ex.ToString())
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function

    ''' <summary>
    ''' A value holding a comma or a quote goes between quotes, its quotes doubled, so it stays one
    ''' CSV field; any other value is returned as it is.
    ''' </summary>
    Private Function fcnCampoCSV(ByVal _valor As String) As String
        ' For example, ab,"c" becomes "ab,""c""" with the outer quotes added and the inner quotes
        ' doubled.
        If _valor.Contains(",") Or _valor.Contains("""") Then Return """" & _valor.Replace("""", """""") & """"
        Return _valor
    End Function

    ''' <summary>
    ''' Writes _primerlinea, then one line per grid row with every column's value followed by a
    ''' comma. A Nothing or empty cell gives a bare comma, so values A, Nothing and "" give "A,,,".
    ''' With AllowUserToAddRows on, RowCount includes the new-row placeholder, which comes out as
    ''' commas only.
    ''' </summary>
    Public Function fcnEscribirArchivoIN(ByVal _nombre_archivo As String, ByVal _primerlinea As String, ByVal _dgprincipal As DataGridView) As Boolean

        Dim Fila As String = ""

        Try
            subEscribirArchivo(_nombre_archivo)

            Me.fArchivoEscribir.WriteLine(_primerlinea)

            With _dgprincipal
                For i As Integer = 0 To .RowCount - 1
                    Fila = String.Empty
                    For k As Integer = 0 To .Columns.Count - 1
                        If .Item(k, i).Value Is Nothing Then
                            Fila &= ","
                        Else
                            If String.IsNullOrEmpty(.Item(k, i).Value.ToString) Then
                                Fila &= ","
                            Else
                                Fila &= .Item(k, i).Value.ToString() & ","
                            End If
                        End If
                    Next
                    Me.fArchivoEscribir.WriteLine(Fila)
                Next
            End With

            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString())
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function

    ''' <summary>
    ''' Same layout as fcnEscribirArchivoIN, except that column index 1 is left out entirely. Four
    ''' columns holding A, B, C and D give "A,C,D,".
    ''' </summary>
    Public Function fcnEscribirArchivoEventosBKP(ByVal _nombre_archivo As String, ByVal _primerlinea As String, ByVal _dgprincipal As DataGridView) As Boolean

        Dim Fila As String = ""

        Try
            subEscribirArchivo(_nombre_archivo)

            Me.fArchivoEscribir.WriteLine(_primerlinea)

            With _dgprincipal
                For i As Integer = 0 To .RowCount - 1
                    Fila = String.Empty
                    For k As Integer = 0 To .Columns.Count - 1
                        ' The empty Then branch is what drops column 1, adding neither a value nor
                        ' a comma for it.
                        If k = 1 Then
                        Else
                            If .Item(k, i).Value Is Nothing Then
                                Fila &= ","
                            Else
                                If String.IsNullOrEmpty(.Item(k, i).Value.ToString) Then
                                    Fila &= ","
                                Else
                                    Fila &= .Item(k, i).Value.ToString() & ","
                                End If
                            End If
                        End If
                    Next
                    Me.fArchivoEscribir.WriteLine(Fila)
                Next
            End With

            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString())
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function
End Class
