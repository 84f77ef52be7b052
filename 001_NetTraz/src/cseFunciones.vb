' Stateless helpers used by the forms: they turn empty input into SQL Null, -1, 0 or Nothing,
' quote SQL text, pad strings, reshape date text, list files in a folder, and read checkbox and
' network state. The class has no fields, so the calls can be made in any order.
Imports System.IO
Public Class cseFunciones

    ''' <summary>
    ''' Returns True only for a blank or whitespace String, an Integer 0, or DBNull. A Long 0, a
    ''' Double 0 or Nothing all give False, because VarType does not report them as String, Integer
    ''' or Null.
    ''' </summary>
    Public Function fcnVerificarVacio(ByVal _var As Object) As Boolean

        Dim oVar As Boolean = False

        If VarType(_var) = VariantType.String Then
            If Trim(_var) = "" Then oVar = True
        End If
        If VarType(_var) = VariantType.Integer Then
            If CInt(_var) = 0 Then oVar = True
        End If
        If VarType(_var) = VariantType.Null Then
            If _var Is DBNull.Value Then oVar = True
        End If

        Return oVar

    End Function

    Public Function fcnVerificarConexionRed() As Boolean

        Try

            Return My.Computer.Network.IsAvailable

        Catch ex As Exception
            Throw New System.Exception(ex.ToString)
        End Try


    End Function

    Public Function fcnDevolverValordeCheked(ByVal _variable As String) As Boolean

        If _variable = "S" Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function fcnDevolverCheck(ByVal _checkbox As CheckBox) As Boolean

        If _checkbox.Checked Then
            Return True
        Else
            Return False
        End If

    End Function

    Public Function fcnDevolverCarpetaSeleccionada(ByVal _folderprincipal As FolderBrowserDialog) As String

        Try
            If _folderprincipal.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return _folderprincipal.SelectedPath + "\"
            Else
                Return ""
            End If

        Catch ex As Exception
            Throw New System.Exception(ex.ToString)
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Builds a SQL literal: "O'Hara" becomes 'O''Hara' with the quote doubled, and Nothing or ""
    ''' becomes the unquoted keyword Null.
    ''' </summary>
    Public Function fcnDevolverNull(ByVal _string As String) As String
        If String.IsNullOrEmpty(_string) Then
            Return "Null"
        Else
            Return "'" + _string.Replace("'", "''") + "'"
        End If

    End Function

    ''' <summary>
    ''' Blank or whitespace text gives -1 as the empty marker. Other text goes through CLng, which
    ''' rounds "12.6" to 13 and throws on non-numeric input.
    ''' </summary>
    Public Function fcnDevolverVacioNumericoAnmat(ByVal _string As String) As Long
        If String.IsNullOrEmpty(_string) Then
            Return -1
        Else
            If _string.Trim = "" Then Return -1
            Return CLng(_string)
        End If

    End Function

    Public Function fcnDevolverNothing(ByVal _string As Object) As String
        If String.IsNullOrEmpty(CStr(_string)) Then
            Return Nothing
        Else
            Return CStr(_string)
        End If

    End Function

    ''' <summary>
    ''' Unlike fcnDevolverVacioNumericoAnmat, this does not trim, so only Nothing or "" gives 0, and
    ''' whitespace goes on to CLng.
    ''' </summary>
    Public Function fcnDevolverCero(ByVal _string As String) As Long
        If String.IsNullOrEmpty(_string) Then
            Return 0
        Else
            Return CLng(_string)
        End If

    End Function

    Public Function fcnCompletarCadenaDerecha(ByVal cadena As String, ByVal longitud As Integer, ByVal relleno As Char) As String
        'ej:  fcnCompletarCadenaDerecha(_codigo_remito, 10, "0")

        Dim cad As New String(cadena)
        Return cad.PadRight(longitud, relleno).ToString

    End Function

    Public Function fcnCompletarCadenaIzq(ByVal cadena As String, ByVal longitud As Integer, ByVal relleno As Char) As String
        'ej:  fcnCompletarCadenaIzq(_codigo_remito, 10, "0")

        Dim cad As New String(cadena)
        ' Padding only reaches the given length: ("123", 6, "0") gives "000123", and a longer
        ' input comes back unchanged.
        Return cad.PadLeft(longitud, relleno).ToString

    End Function

    ''' <summary>
    ''' Each occurrence is replaced by a space rather than removed: ("12-34", "-") gives "12 34".
    ''' </summary>
    Public Function fcnQuitarCaracter(ByVal cadena As String, ByVal caracter As String) As String

        If InStr(cadena, caracter) Then
            Return Replace(cadena, caracter, " ")
        Else
            Return cadena
        End If

    End Function

    Public Function fcnBuscarArchivos(ByVal _carpeta As String, ByVal _archivo As String, ByVal _extencion As String, ByVal _listprincipal As ListView) As Boolean
        _listprincipal.Items.Clear()

        Try
            ' The search pattern is _archivo followed by _extencion, so "*" and ".txt" give
            ' "*.txt". Subfolders are not searched.
            For Each fi As String In My.Computer.FileSystem.GetFiles(_carpeta, FileIO.SearchOption.SearchTopLevelOnly, _archivo + _extencion)

                Dim oFileInfo As New FileInfo(fi)
                Dim _lista As New ListViewItem(oFileInfo.Name)
                With _lista
                    .SubItems.Add(oFileInfo.CreationTime.ToString)
                End With

                _listprincipal.Items.Add(_lista)
            Next

            Return True

        Catch ex As Exception
            Throw New System.Exception(ex.ToString)
        End Try

    End Function


    Public Function fcnDevolverFechaDDMMAA(ByVal oFecha As String) As String

        If String.IsNullOrEmpty(oFecha) Then
            Return Nothing
        Else
            Return oFecha
        End If

    End Function

    Public Function fcnDevolverFechaDDMMYYYY(ByVal oFecha As String) As String

        ' Mid is 1-based, and the three 2-character groups come out in reverse order: "241231"
        ' gives "31/12/24".
        Return Mid(oFecha, 5, 2) + "/" + Mid(oFecha, 3, 2) + "/" + Mid(oFecha, 1, 2)


    End Function

End Class
