''' <summary>
''' Stateless helpers used by the forms: checking for empty values, checking network availability,
''' turning an "S" flag or a check box into a Boolean, picking a folder, turning strings into SQL
''' literals or defaults, padding text, and filling a ListView with the files of one folder. No
''' member keeps state, so the calls can come in any order. The members that touch the network, a
''' dialog or the disk wrap any exception in a new Exception that carries the full text of the
''' original.
''' </summary>
Public Class cseFunciones


#Region "FUNCIONES GENERALES"
    ''' <summary>
    ''' A value is empty when it is a String that is blank after trimming, an Integer equal to 0, or
    ''' DBNull. Anything else gives False, including a Long or Double 0 and Nothing, because VarType
    ''' reports Nothing as Object.
    ''' </summary>
    Public Function fcnVerificarVacio(ByVal _var As Object) As Boolean

        Dim _vacio As Boolean = False

        If VarType(_var) = VariantType.String Then
            If Trim(_var) = "" Then
                _vacio = True
            End If
        End If

        If VarType(_var) = VariantType.Integer Then
            If CInt(_var) = 0 Then
                _vacio = True
            End If
        End If

        If VarType(_var) = VariantType.Null Then
            If _var Is DBNull.Value Then
                _vacio = True
            End If
        End If

        Return _vacio

    End Function

    Public Function fcnVerificarConexionRed() As Boolean
        Try
            Return My.Computer.Network.IsAvailable
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function


#End Region

#Region "Funciones para CheckBox RadioButton y FileDialogBrowser "

    ''' <summary>
    ''' Only an exact uppercase "S" gives True, so "s", " S" and Nothing all give False.
    ''' </summary>
    Public Function fcnDevolverValordeCheked(ByVal _variable As String) As Boolean

        If _variable = "S" Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function fcnDevolverCheck(ByVal _checkbox As CheckBox) As Boolean

        If _checkbox.Checked = True Then
            Return True
        Else
            Return False
        End If

    End Function

    ''' <summary>
    ''' The chosen path gets a trailing "\" so that a file name can be appended directly: "C:\Datos"
    ''' becomes "C:\Datos\". Cancelling the dialog gives an empty string.
    ''' </summary>
    Public Function fcnDevolverCarpetaSeleccionada(ByVal _folderprincipal As FolderBrowserDialog) As String
        Try
            If _folderprincipal.ShowDialog = Windows.Forms.DialogResult.OK Then
                Return _folderprincipal.SelectedPath & "\"
            End If
            Return ""
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
        End Try
    End Function

#End Region

#Region "Funciones Strings"

    ''' <summary>
    ''' "abc" gives "'abc'", with any quote inside doubled, while empty or Nothing gives the bare
    ''' word Null, ready to drop into a SQL statement.
    ''' </summary>
    Public Function fcnDevolverNull(ByVal _string As String) As String

        If String.IsNullOrEmpty(_string) Then
            Return "Null"
        Else
            Return "'" & _string.Replace("'", "''") & "'"
        End If

    End Function

    ''' <summary>
    ''' Nothing or an empty string gives Nothing. A non-string argument is converted to String on
    ''' the way through, so 5 gives "5".
    ''' </summary>
    Public Function fcnDevolverNothing(ByVal _string As Object) As String

        If String.IsNullOrEmpty(_string) Then
            Return Nothing
        Else
            Return _string
        End If

    End Function

    ''' <summary>
    ''' An empty string or Nothing gives 0. Other text is converted implicitly, so "12" gives 12 and
    ''' non-numeric text throws an InvalidCastException.
    ''' </summary>
    Public Function fcnDevolverCero(ByVal _string As String) As Integer

        If String.IsNullOrEmpty(_string) Then
            Return 0
        Else
            Return _string
        End If

    End Function

    Public Function fcnCompletarCadenaDerecha(ByVal cadena As String, ByVal longitud As Integer, ByVal relleno As Char) As String

        Dim _mascadena As String = New String(cadena)

        ' A string that is already at or beyond the requested length is left unchanged. For
        ' example, "ab" padded to 5 with "0" gives "ab000", while "abcdef" stays as it is.
        Return _mascadena.PadRight(longitud, relleno).ToString

    End Function

    Public Function fcnCompletarCadenaIzq(ByVal cadena As String, ByVal longitud As Integer, ByVal relleno As Char) As String

        Dim _mascadena As String = New String(cadena)

        Return _mascadena.PadLeft(longitud, relleno).ToString

    End Function

    ''' <summary>
    ''' Each occurrence is replaced with a space rather than removed, so "a;b;c" with ";" gives "a b
    ''' c".
    ''' </summary>
    Public Function fcnQuitarCaracter(ByVal cadena As String, ByVal caracter As String) As String
        If InStr(cadena, caracter) Then
            Return Replace(cadena, caracter, " ")
        Else
            Return cadena
        End If

    End Function

#End Region

#Region "Buscar y llenar listview con archivos"
    Public Function fcnBuscarArchivos(ByVal _carpeta As String, ByVal _archivo As String, ByVal _extencion As String, ByVal _listprincipal As ListView) As Boolean
        ' The list is rebuilt from scratch on each call, so items from an earlier search never
        ' remain.
        _listprincipal.Items.Clear()

        Try
            ' Only the top folder is searched, and the file name and extension are joined into one
            ' pattern: "*" and ".xml" give "*.xml".
            For Each _archivos As String In My.Computer.FileSystem.GetFiles( _
             _carpeta, FileIO.SearchOption.SearchTopLevelOnly, _archivo & _extencion)
                Dim _filename As New IO.FileInfo(_archivos)
                Dim item As New ListViewItem(_filename.Name)

                'Agrega Nombre y Fecha
                With item
                    ' The second column shows the creation time, not the last write time.
                    .SubItems.Add(_filename.CreationTime.ToString)
                End With
                _listprincipal.Items.Add(item)
            Next
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function

#End Region

End Class
