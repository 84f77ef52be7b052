' Reads transaction result files through the StreamReader that subCargarArchivo in the base class
' stores in fArchivoAleer. fcnCargarLog returns a whole file as text. fcnBuscarEstadoTransaccion
' folds a result file into one line and shows it in a ListView through cseLog, with an icon chosen
' by the first line.
Imports System.IO
Public Class csePrincipal
    Inherits cseArchivos
    Private objLog As cseLog
    Private _file As IO.FileInfo

    Public Function fcnCargarLog(ByVal _path As String) As String
        Dim _line As String = ""
        Try
            ' A missing file gives an empty string rather than an error. Every line gets a line
            ' break appended, so the text ends with one.
            If IO.File.Exists(_path) Then
                subCargarArchivo(_path)
                Do While Not Me.fArchivoAleer.EndOfStream
                    _line += Me.fArchivoAleer.ReadLine & ControlChars.NewLine
                Loop
                Me.fArchivoAleer.Close()
            End If
            Return _line
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally

        End Try
    End Function

    Public Function fcnBuscarEstadoTransaccion(ByVal _path As String, ByVal _listEstado As ListView) As Boolean
        Dim _linea As String = ""
        Dim _c As Integer
        _file = New FileInfo(_path)

        ' The starting icon index of 2 survives only when the file is empty, because the loop then
        ' never runs.
        _c = 2
        Dim _numero_linea As Integer = 1
        objLog = New cseLog

        subCargarArchivo(_path)
        Try
            Do While Not Me.fArchivoAleer.EndOfStream
                ' Lines are joined with single spaces. Lines "APROBADO,1" and "OK" give
                ' "APROBADO,1 OK", while a single line keeps a leading space, giving "
                ' APROBADO,1".
                _linea = _linea.Trim & " " & Me.fArchivoAleer.ReadLine
                If _numero_linea = 1 Then
                    ' Only the first field of the first line chooses the icon: exactly "APROBADO"
                    ' gives index 0, and anything else gives 1.
                    If Split(_linea.Trim, ",")(0) = "APROBADO" Then
                        _c = 0
                    Else
                        _c = 1
                    End If
                Else

                End If

                _numero_linea += 1
            Loop
            objLog.fcnMostrarEstado(_listEstado, "[" & _file.Name & "] " & _linea, _c)
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
            Me.fArchivoAleer.Close()
        End Try
        Return True
    End Function

End Class
