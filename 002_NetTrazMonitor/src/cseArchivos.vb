Imports ICSharpCode.SharpZipLib
Imports System.IO
Imports System.Xml
Imports ICSharpCode.SharpZipLib.Zip
Imports ICSharpCode.SharpZipLib.Checksum
''' <summary>
''' Base for the file helpers. The reader and writer opened here stay in fArchivoAleer and
''' fArchivoEscribir for subclasses to use, and the caller must close them. Every method rethrows
''' failures as a plain Exception whose message is the full ex.ToString, so callers cannot catch
''' specific types such as FileNotFoundException.
''' </summary>
Public Class cseArchivos
    Protected fArchivoAleer As StreamReader
    Protected fArchivoEscribir As StreamWriter
    Protected fArchivoXml As New XmlDataDocument
    Protected myXmlTextWriter As XmlTextWriter
    Public _mje_delaclase As String = ""

#Region "Lectura y creacion de archivos"
    Public Sub subCargarArchivo(ByVal _nombrearchivo As String)
        Try
            ' The reader is kept open in the field. Close it before loading another file, since a
            ' new call only replaces the field.
            Dim _arreader As New StreamReader(_nombrearchivo)
            Me.fArchivoAleer = _arreader
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Sub

    'Devuelve el arh.XML entro de la estructura
    Public Sub subCargarArchivoXML(ByVal _nombrearchivo As String)
        Try
            ' The name is joined to setCarpetaVentasIN with no separator, so the setting must end
            ' in "\". For example "C:\IN\" & "a.xml" gives "C:\IN\a.xml". Load replaces whatever
            ' fArchivoXml held before; the file is closed even when Load fails.
            Using _archivo As New FileStream(My.Settings.setCarpetaVentasIN & _nombrearchivo, FileMode.Open, FileAccess.Read)
                fArchivoXml.Load(_archivo)
            End Using
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Sub

    'Crear un XML en la carpeta de archivos dependiendo de la carpeta
    Public Sub subCrearArchivoXML(ByVal _nombrearchivo As String)
        Try
            ' The file is created or overwritten. Close the writer kept in myXmlTextWriter so its
            ' output is flushed.
            Me.myXmlTextWriter = New XmlTextWriter(_nombrearchivo, System.Text.Encoding.UTF8)
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Sub
    Public Function fcnLeerAtributos(ByVal _xmlnodo As XmlNode, ByVal _nombreatributo As String, ByVal _valorxdefecto As String) As String
        Dim _valor As String = ""
        Try
            ' An absent attribute (GetNamedItem returns Nothing) or an empty value gives the
            ' default.
            _valor = _xmlnodo.Attributes.GetNamedItem(_nombreatributo)?.Value
            If (_valor = "") Then _valor = _valorxdefecto
            Return _valor
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
        End Try
    End Function

    'Hace un recoorido de la estructura del XML y lee los tags solicitado.
    Public Function fcnLeerTag(ByVal _xmlnodo As XmlNodeList, Optional ByVal _nombretag As String = "", Optional ByVal _valorxdefecto As String = "") As List(Of String)
        Dim _InnerTextTag As String = ""
        Dim _listatag As New List(Of String)
        Try
            ' Each child of each node yields "Name,Text" with the text trimmed. For
            ' <r><id>5</id><st> OK </st></r> the result is "id,5" and "st,OK". Commas in the text
            ' are not escaped, so split on the first comma only.
            For i As Integer = 0 To _xmlnodo.Count - 1
                For e As Integer = 0 To _xmlnodo.Item(i).ChildNodes.Count - 1

                    _InnerTextTag = _xmlnodo.Item(i).ChildNodes.Item(0).InnerText.Trim

                    If _nombretag = "" Then
                        _listatag.Add(_xmlnodo.Item(i).ChildNodes.Item(e).Name & "," & _xmlnodo.Item(i).ChildNodes.Item(e).InnerText.Trim)
                        Continue For
                    Else
                        ' The name match is case-sensitive.
                        If _xmlnodo.Item(i).ChildNodes.Item(e).Name = _nombretag Then
                            _listatag.Add(_xmlnodo.Item(i).ChildNodes.Item(e).Name & "," & _xmlnodo.Item(i).ChildNodes.Item(e).InnerText.Trim)
                        End If
                    End If



                Next
            Next
            Return _listatag
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        Finally
        End Try
    End Function

    'Sobre escribe un valor de un atributo en la estructura anterior ejempl:(attr.name con el valor de occ)
    Public Function fcnModificarAtributos(ByVal _xmlnodo As XmlNode, ByVal _nombreatributo As String, _nuevoatributo As String, ByVal _valorxdefecto As String) As Boolean

        Try
            ' Copies the value of attribute _nuevoatributo onto _nombreatributo on the same node.
            ' Both attributes must exist.
            _xmlnodo.Attributes.GetNamedItem(_nombreatributo).Value = _xmlnodo.Attributes.GetNamedItem(_nuevoatributo).Value
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function

    Public Sub subEscribirArchivo(ByVal _nombrearchivo As String)
        Try
            ' Creates or truncates the file. cseLog closes fArchivoEscribir in its Finally blocks.
            Dim _archivo As New StreamWriter(_nombrearchivo)
            Me.fArchivoEscribir = _archivo
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Sub
#End Region


#Region "Operaciones en archivos"
    Public Function fcnCopiarArchivo(ByVal _origen As String, ByVal _destino As String, ByVal _sobreescribir As Boolean) As Boolean
        Try
            ' With _sobreescribir False, an existing destination raises an exception.
            System.IO.File.Copy(_origen, _destino, _sobreescribir)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function
    Public Function fcnRenombrarArchivo(ByVal _origen As String, ByVal _nuevo_nombre As String) As Boolean
        Try
            ' A missing source is not an error and still returns True. RenameFile takes only the
            ' new name, not a path.
            If File.Exists(_origen) Then
                My.Computer.FileSystem.RenameFile(_origen, _nuevo_nombre)
            End If
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function

    Public Function fcnMoverArchivo(ByVal _origen As String, ByVal _destino As String, ByVal _reemplazar As Boolean) As Boolean
        Try
            ' File.Move fails when the destination exists, so it is deleted first. The delete and
            ' the move are two separate steps.
            If _reemplazar Then
                If IO.File.Exists(_destino) Then
                    IO.File.Delete(_destino)
                End If
            End If

            File.Move(_origen, _destino)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function

    Public Function fcnEliminarArchivo(ByVal _origen As String) As Boolean
        Try
            ' A missing file does not throw, but a missing folder does.
            System.IO.File.Delete(_origen)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function

    Public Function fcnListarArchivos(ByVal _carpeta As String, ByVal _extension As String, ByVal _incluirsubdirectorios As Boolean) As List(Of String)
        Dim _listadearchivos As New List(Of String)

        Try
            If _incluirsubdirectorios Then
                ' _extension is a wildcard such as "*.txt". Full paths are returned.
                For Each _archivo As String In My.Computer.FileSystem.GetFiles(_carpeta, FileIO.SearchOption.SearchAllSubDirectories, _extension)
                    _listadearchivos.Add(_archivo)
                Next
            Else
                For Each _archivo As String In My.Computer.FileSystem.GetFiles(_carpeta, FileIO.SearchOption.SearchTopLevelOnly, _extension)
                    _listadearchivos.Add(_archivo)
                Next
            End If
            Return _listadearchivos
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function

    Public Function fcnVerificarSiExisteArchivo(ByVal _carpetayarchivo As String) As Boolean
        Try
            Return My.Computer.FileSystem.FileExists(_carpetayarchivo)
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Function
#End Region

#Region "Metodos de compresion y descompresión de archivos"
    'Comprimir Archivos mediante la DLL de SharpZipLib
    'Carpeta contenedora, Filtro, Nombre del archivo comprimido, Indica que se debe colocar el nombre automático.
    Public Sub subComprimir(ByVal _carpeta As String, ByVal _filtro As String, ByVal zipFic As String, Optional ByVal _nombreautomatico As Boolean = True)
        Dim _contenido_archivos As String() = New String(0) {}
        Try
            If _carpeta = "" Then
                ' With no folder, _filtro is taken as one file path, not a pattern.
                _contenido_archivos(0) = _filtro
            Else
                _contenido_archivos = IO.Directory.GetFiles(_carpeta, _filtro)
            End If

            ' This overload defaults to an automatic name, so zipFic is treated as a folder.
            subComprimir(_contenido_archivos, zipFic, _nombreautomatico)
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try
    End Sub

    'Comprimir Archivos mediante la DLL de SharpZipLib
    'Comprimir Archivos a ZIP, se espera una lista de archivo para poder comprimir.
    'Si no se pasa el nombre de archivo por el 2do parametro se debe indicar la opcion de 3er parametro que el nombre sea automatico.
    Public Sub subComprimir(ByVal _archivos As String(), zipFic As String, Optional ByVal _nombreautomatico As Boolean = False)
        Dim crc As New Crc32
        Dim zipArchivoLista As String
        Dim SalidaArch As ZipOutputStream
        Dim Buffer As Byte()
        Dim ZipCont As ZipEntry
        Dim inFileStream As FileStream
        Dim fi As FileInfo
        Dim zipFicNom As String

        If zipFic = "" Then
            zipFic = "."
            _nombreautomatico = True
        End If

        If _nombreautomatico Then
            ' Appends "\ZIP" plus a 12-digit yyMMddHHmmss stamp. Two calls in the same second give
            ' the same name, and File.Create overwrites.
            zipFic = zipFic & "\ZIP" & Date.Now.ToString("yyMMddHHmmss") & ".zip"
        End If
        SalidaArch = New ZipOutputStream(File.Create(zipFic))
        ' Compression level on the 0–9 scale.
        SalidaArch.SetLevel(6)
        For Each zipArchivoLista In _archivos
            inFileStream = File.OpenRead(zipArchivoLista)
            ' The whole file is read into memory, so Int32 limits it to under 2 GB. A zero-byte
            ' file gives ReDim Buffer(-1), an empty array, so empty entries still work.
            ReDim Buffer(Convert.ToInt32(inFileStream.Length - 1))
            inFileStream.Read(Buffer, 0, Buffer.Length)
            ' Only the file name is stored, so folder structure is flattened and same-named files
            ' become duplicate entries.
            zipFicNom = Path.GetFileName(zipArchivoLista)
            ZipCont = New ZipEntry(zipFicNom)
            fi = New FileInfo(zipArchivoLista)
            ZipCont.DateTime = fi.LastWriteTime
            ZipCont.Size = inFileStream.Length
            inFileStream.Close()
            ' Size and CRC are set before PutNextEntry so the entry header carries them.
            crc.Reset()
            crc.Update(Buffer)
            ZipCont.Crc = crc.Value
            SalidaArch.PutNextEntry(ZipCont)
            SalidaArch.Write(Buffer, 0, Buffer.Length)
        Next
        ' Finish writes the central directory. Close also closes the file.
        SalidaArch.Finish()
        SalidaArch.Close()
    End Sub

    'Dado un archivo .ZIP se descomprime en la ruta especificada
    Public Function fcnDescomprimir(ByVal _carpeta As String, Optional ByVal _carpetayarchivozip As String = "", Optional ByVal _eliminar As Boolean = False, Optional ByVal _renombrar As Boolean = False) As String
        ' A path not ending in ".zip" is treated as a folder, and its first *.zip is used; an empty
        ' one is the working directory. This happens before the Try, so its errors are not wrapped.
        If _carpetayarchivozip = "" Then _carpetayarchivozip = ".\"
        If Not _carpetayarchivozip.ToLower.EndsWith(".zip") Then
            _carpetayarchivozip = IO.Directory.GetFiles(_carpetayarchivozip, "*.zip")(0)
        End If

        ' _carpeta is joined with no separator and must end in "\". ".\" is relative to the
        ' working directory.
        If _carpeta = "" Then _carpeta = ".\"

        Dim _zip As New ZipInputStream(File.OpenRead(_carpetayarchivozip))
        Dim _entrada As ZipEntry
        Dim _ficheroNom As String = ""
        Dim buffer As Byte()
        Dim salida As FileStream
        Dim tamorigen As Integer
        Try
            Do
                _entrada = _zip.GetNextEntry()
                If Not _entrada Is Nothing Then

                    ' GetFileName drops folders inside the archive, so every entry lands directly
                    ' in _carpeta, and a later entry with the same name overwrites an earlier one.
                    _ficheroNom = _carpeta & IO.Path.GetFileName(_entrada.Name)
                    Try
                        salida = File.Create(_ficheroNom)
                    Catch ex2 As System.IO.DirectoryNotFoundException
                        ' Only a missing folder is handled: it is created and the create is
                        ' retried.
                        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(_ficheroNom))
                        salida = File.Create(_ficheroNom)
                    End Try

                    ReDim buffer(2048)
                    Do
                        ' Read returns 0 at the end of the current entry.
                        tamorigen = _zip.Read(buffer, 0, buffer.Length)
                        If tamorigen > 0 Then
                            salida.Write(buffer, 0, tamorigen)
                        Else
                            Exit Do
                        End If
                    Loop
                    salida.Close()
                Else
                    Exit Do
                End If

            Loop
            _zip.Close()

            If _renombrar = True Then
                ' The zip is kept and copied, for example "a.zip" to "a.zip.DESC". This runs
                ' before the delete, so with both flags set only the .DESC copy remains.
                fcnCopiarArchivo(_carpetayarchivozip, _carpetayarchivozip & ".DESC", True)
            End If

            If _eliminar = True Then
                fcnEliminarArchivo(_carpetayarchivozip)
            End If

            ' The path of the last entry written. An archive with no entries returns "".
            Return _ficheroNom
        Catch ex As Exception
            ' The archive and the file being written are closed before the error goes on.
            _zip.Close()
            If salida IsNot Nothing Then salida.Close()
            Throw New Exception(ex.ToString)
        End Try
    End Function

    'Medoto que devuelve un Array de Zipentry, que contiene archivos y carpetas existentes en un zip.
    Public Function fcnContenido(ByVal zipFic As String) As ZipEntry()
        ' An archive with no entries returns Nothing, not an empty array. The array grows by one
        ' for each entry.
        Dim Conten As New ZipInputStream(File.OpenRead(zipFic))
        Dim contentArray As ZipEntry() = Nothing
        Dim cont As Integer = -1
        Dim Entrada As ZipEntry
        Try
            Entrada = Conten.GetNextEntry()
            Do While Not IsNothing(Entrada)
                cont += 1
                ReDim Preserve contentArray(cont)
                contentArray(cont) = Entrada
                Entrada = Conten.GetNextEntry()
            Loop
        Finally
            ' Also when a corrupt archive makes GetNextEntry throw.
            Conten.Close()
        End Try
        Return contentArray
    End Function
#End Region

#Region "Descargar Archivos WEB"
    Public Function fcnDescargarArchivo(ByVal _CarpetaDestino As String, ByVal _URLDireccion As String, ByVal _URLUsuario As String, ByVal _URLClave As String) As Boolean
        Try
            ' The second argument is the full destination file path. An existing file there raises
            ' an exception.
            My.Computer.Network.DownloadFile(_URLDireccion, _CarpetaDestino, _URLUsuario, _URLClave)
            Return True
        Catch ex As Exception
            Throw New Exception(ex.ToString)
        End Try

    End Function
#End Region

End Class
