' Writes the application's log and its status output. subLog appends a timestamped entry to
' log.txt in the executable's folder and then reads the file back through to the end.
' fcnMostrarEstado adds a status row to a ListView. The three file writers reuse the StreamWriter
' that subEscribirArchivo in the base class stores in fArchivoEscribir; that writer replaces any
' existing file and must be closed before the next writer opens. The grid writers produce a header
' line followed by one comma-terminated line per grid row.
Imports System.IO
Public Class cseLog
    Inherits cseArchivos
    Private objFunciones As New cseFunciones

    Public Sub subLog(ByVal _mensaje As String)
        Try
            ' AppendText creates log.txt if it does not exist yet, and otherwise adds to the end
            ' of it.
            Using _sw As IO.StreamWriter = File.AppendText(My.Application.Info.DirectoryPath & "\log.txt")
                subLog(_mensaje, _sw)
                _sw.Close()
            End Using

            'Call to DumpLog.
            Using _srDumpLog As StreamReader = File.OpenText(My.Application.Info.DirectoryPath & "\log.txt")
                ' subDumpLog reads and discards every line, then closes the reader; nothing is
                ' returned or displayed.
                subDumpLog(_srDumpLog)
            End Using
        Catch ex As Exception
            Throw New Exception("Error en archivo log " & ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' The shared overload does the formatting, so any TextWriter gets the same entry layout. A
    ''' message "fin" gives a line break, then "Log: &lt;long time&gt; &lt;long date&gt;", then "
    ''' :fin" on its own line. Flush pushes the entry to the file before the caller closes the
    ''' writer.
    ''' </summary>
    Public Shared Sub subLog(ByVal _mensaje As String, ByVal _linea As System.IO.TextWriter)
        'Add this line to the log file.
        _linea.Write(ControlChars.CrLf & "Log: ")
        _linea.WriteLine("{0} {1}", DateTime.Now.ToLongTimeString, DateTime.Now.ToLongDateString())
        _linea.WriteLine("   :{0}", _mensaje)
        'Update the underlying file.
        _linea.Flush()

    End Sub

    Public Shared Sub subDumpLog(ByVal _archivoleer As StreamReader)
        Dim _linea As String = _archivoleer.ReadLine
        Do Until _linea Is Nothing
            _linea = _archivoleer.ReadLine
        Loop
        _archivoleer.Close()
    End Sub
    ''' <summary>
    ''' The first column of the new row is a blank, the text goes in the second column, and _Imagen
    ''' is used as the image index. EnsureVisible scrolls the list to the new row. Any error gives
    ''' False instead of throwing.
    ''' </summary>
    Public Function fcnMostrarEstado(ByVal _listview As ListView, ByVal _Texto As String, ByVal _Imagen As Integer) As Boolean
        Try
            _listview.Refresh()
            _listview.Items.Add(New ListViewItem(New String() {" ", _Texto}, _Imagen)).EnsureVisible()
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Function fcnEscribirArchivo(ByVal _nombre_archivo As String, ByVal _estado As String, ByVal _descripcion As String) As Boolean

        Try

            ' Opens the named file through the base class, replacing its contents, and then writes
            ' the state and description as two lines.
            subEscribirArchivo(_nombre_archivo)
            Me.fArchivoEscribir.WriteLine(_estado)
            Me.fArchivoEscribir.WriteLine(_descripcion)
            Return True

        Catch ex As Exception
            Me.fArchivoEscribir.Close()
            Throw New Exception(ex.ToString)
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function

    ''' <summary>
    ''' After the header, each grid row becomes its cell values, each followed by a comma. A cell
    ''' that is Nothing or empty leaves only its comma, so "A", empty, "3" gives "A,,3,".
    ''' </summary>
    Public Function fcnEscribirArchivoIN(ByVal _nombre_archivo As String, ByVal _primerlinea As String, ByVal _dgprincipal As DataGridView) As Boolean

        Dim _cadenaform As String = ""

        Try

            subEscribirArchivo(_nombre_archivo)
            Me.fArchivoEscribir.WriteLine(_primerlinea)

            With _dgprincipal
                ' If the grid shows its new-row placeholder, RowCount includes it, and that row is
                ' written as a line of bare commas.
                For j As Integer = 0 To .RowCount - 1

                    _cadenaform = String.Empty
                    For i As Integer = 0 To .Columns.Count - 1
                        If .Item(i, j).Value Is Nothing Then
                            _cadenaform += ","
                        ElseIf String.IsNullOrEmpty(.Item(i, j).Value.ToString) Then
                            _cadenaform += ","
                        Else
                            _cadenaform += .Item(i, j).Value.ToString & ","
                        End If
                    Next
                    Me.fArchivoEscribir.WriteLine(_cadenaform)
                Next
            End With
            Return True

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function

    Public Function fcnEscribirArchivoEventosBKP(ByVal _nombre_archivo As String, ByVal _primerlinea As String, ByVal _dgprincipal As DataGridView) As Boolean

        Dim _cadenaform As String = ""

        Try

            subEscribirArchivo(_nombre_archivo)
            Me.fArchivoEscribir.WriteLine(_primerlinea)

            With _dgprincipal
                For j As Integer = 0 To .RowCount - 1

                    _cadenaform = String.Empty
                    For i As Integer = 0 To .Columns.Count - 1
                        ' The layout matches fcnEscribirArchivoIN except that column index 1 is
                        ' skipped entirely, leaving no comma for it. Cells "A", "B", "C" give
                        ' "A,C,".
                        If i = 1 Then
                            Continue For
                        Else
                            If .Item(i, j).Value Is Nothing Then
                                _cadenaform += ","
                            ElseIf String.IsNullOrEmpty(.Item(i, j).Value.ToString) Then
                                _cadenaform += ","
                            Else
                                _cadenaform += .Item(i, j).Value.ToString & ","
                            End If
                        End If

                    Next
                    Me.fArchivoEscribir.WriteLine(_cadenaform)
                Next
            End With
            Return True

        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            Me.fArchivoEscribir.Close()
        End Try

    End Function
End Class
