''' <summary>
''' Data holder for one traceability event. Every property stores and returns its value unchanged,
''' with no validation, trimming or format check. All properties are strings except codigo_alfabeta,
''' so unset strings read as Nothing while codigo_alfabeta reads as 0.
''' </summary>
Public Class csePropiedades

    ''' <summary>
    ''' f_evento and h_evento hold the date and time as free text. Nothing here ties them to
    ''' fh_evento, which is set on its own.
    ''' </summary>
    Private _f_evento As String
    ''' <summary>
    ''' The getter returns the backing field as it stands, and the setter only assigns it. Setting a
    ''' property raises no event and updates no other property.
    ''' </summary>
    Public Property f_evento() As String
        Get
            ' csePropiedades is a class, so every variable that refers to the same instance sees a
            ' change made through any one of them. The class defines no copy method of its own, so
            ' a separate copy has to be built by reassigning each property.
            Return _f_evento
        End Get
        Set(ByVal Value As String)
            ' Nothing is accepted here, and a later read returns Nothing. Calling a member such as
            ' Length on that value throws NullReferenceException, while VB's & operator treats it
            ' as an empty string.
            _f_evento = Value
        End Set

    End Property
    Private _h_evento As String
    ''' <summary>
    ''' Because the time is text, "9:05" and "09:05" are unequal under string equality even though
    ''' they name the same moment.
    ''' </summary>
    Public Property h_evento() As String
        Get
            Return _h_evento
        End Get
        Set(ByVal Value As String)
            ' No locking surrounds these fields, so two threads writing the same instance leave
            ' whichever assignment ran last.
            _h_evento = Value
        End Set

    End Property
    Private _gln_origen As String
    ''' <summary>
    ''' Kept as text, so a value such as "0012345" keeps its leading zeros. A numeric type would
    ''' have reduced it to 12345.
    ''' </summary>
    Public Property gln_origen() As String
        Get
            Return _gln_origen
        End Get
        Set(ByVal Value As String)
            _gln_origen = Value
        End Set

    End Property
    Private _cuit_origen As String
    ''' <summary>
    ''' Punctuation is stored as given, so a value written with hyphens and the same digits without
    ''' them are different strings.
    ''' </summary>
    Public Property cuit_origen() As String
        Get
            Return _cuit_origen
        End Get
        Set(ByVal Value As String)
            _cuit_origen = Value
        End Set

    End Property
    Private _gln_destino As String
    ''' <summary>
    ''' Origin and destination are separate fields. Nothing compares them, so both may hold the same
    ''' value.
    ''' </summary>
    Public Property gln_destino() As String
        Get
            Return _gln_destino
        End Get
        Set(ByVal Value As String)
            _gln_destino = Value
        End Set

    End Property
    Private _cuit_destino As String
    Public Property cuit_destino() As String
        Get
            Return _cuit_destino
        End Get
        Set(ByVal Value As String)
            _cuit_destino = Value
        End Set

    End Property
    Private _n_remito As String
    ''' <summary>
    ''' n_remito and n_factura are independent. Either may be set, both, or neither, and an unset
    ''' one reads as Nothing.
    ''' </summary>
    Public Property n_remito() As String
        Get
            Return _n_remito
        End Get
        Set(ByVal Value As String)
            _n_remito = Value
        End Set

    End Property
    Private _n_factura As String
    Public Property n_factura() As String
        Get
            Return _n_factura
        End Get
        Set(ByVal Value As String)
            _n_factura = Value
        End Set

    End Property
    Private _vencimiento As String
    ''' <summary>
    ''' As text, expiry values sort by character, not by date. Under binary comparison "2/1" sorts
    ''' after "10/1" because the character "2" comes after "1".
    ''' </summary>
    Public Property vencimiento() As String
        Get
            Return _vencimiento
        End Get
        Set(ByVal Value As String)
            _vencimiento = Value
        End Set

    End Property
    ''' <summary>
    ''' gtin, lote and numero_serial are kept as text with no length or GTIN check-digit validation.
    ''' </summary>
    Private _gtin As String
    Public Property gtin() As String
        Get
            Return _gtin
        End Get
        Set(ByVal Value As String)
            _gtin = Value
        End Set

    End Property
    Private _lote As String
    ''' <summary>
    ''' Under VB's default Option Compare Binary, equality is case sensitive, so "a1" and "A1" count
    ''' as different lots.
    ''' </summary>
    Public Property lote() As String
        Get
            Return _lote
        End Get
        Set(ByVal Value As String)
            _lote = Value
        End Set

    End Property
    Private _numero_serial As String
    Public Property numero_serial() As String
        Get
            Return _numero_serial
        End Get
        Set(ByVal Value As String)
            _numero_serial = Value
        End Set

    End Property
    Private _id_evento As String
    ''' <summary>
    ''' The id is a string, so "7" and "07" are distinct ids, although both would convert to the
    ''' number 7.
    ''' </summary>
    Public Property id_evento() As String
        Get
            Return _id_evento
        End Get
        Set(ByVal Value As String)
            _id_evento = Value
        End Set

    End Property
    Private _apellido As String
    ''' <summary>
    ''' apellido and nombres are stored apart. Joining them with &amp; when one is Nothing yields
    ''' just the other part.
    ''' </summary>
    Public Property apellido() As String
        Get
            Return _apellido
        End Get
        Set(ByVal Value As String)
            _apellido = Value
        End Set

    End Property
    Private _nombres As String
    Public Property nombres() As String
        Get
            Return _nombres
        End Get
        Set(ByVal Value As String)
            _nombres = Value
        End Set

    End Property
    ''' <summary>
    ''' n_documento, tipo_documento and sexo are strings, so any value is accepted as given, leading
    ''' zeros included.
    ''' </summary>
    Private _n_documento As String
    Public Property n_documento() As String
        Get
            Return _n_documento
        End Get
        Set(ByVal Value As String)
            _n_documento = Value
        End Set

    End Property
    Private _sexo As String
    ''' <summary>
    ''' Any string is accepted, with no fixed set of allowed codes.
    ''' </summary>
    Public Property sexo() As String
        Get
            Return _sexo
        End Get
        Set(ByVal Value As String)
            _sexo = Value
        End Set

    End Property
    Private _tipo_documento As String
    Public Property tipo_documento() As String
        Get
            Return _tipo_documento
        End Get
        Set(ByVal Value As String)
            _tipo_documento = Value
        End Set

    End Property
    Private _direccion As String
    ''' <summary>
    ''' The address is split over direccion, numero, piso, dpto, localidad, n_postal and provincia.
    ''' Each is set and read on its own, with nothing requiring the parts to agree.
    ''' </summary>
    Public Property direccion() As String
        Get
            Return _direccion
        End Get
        Set(ByVal Value As String)
            _direccion = Value
        End Set

    End Property
    Private _localidad As String
    Public Property localidad() As String
        Get
            Return _localidad
        End Get
        Set(ByVal Value As String)
            _localidad = Value
        End Set

    End Property
    ''' <summary>
    ''' numero, piso, dpto and n_postal are strings, so letters and leading zeros are kept as
    ''' entered.
    ''' </summary>
    Private _numero As String
    Public Property numero() As String
        Get
            Return _numero
        End Get
        Set(ByVal Value As String)
            _numero = Value
        End Set

    End Property
    Private _piso As String
    Public Property piso() As String
        Get
            Return _piso
        End Get
        Set(ByVal Value As String)
            _piso = Value
        End Set

    End Property
    Private _dpto As String
    Public Property dpto() As String
        Get
            Return _dpto
        End Get
        Set(ByVal Value As String)
            _dpto = Value
        End Set

    End Property
    Private _n_postal As String
    Public Property n_postal() As String
        Get
            Return _n_postal
        End Get
        Set(ByVal Value As String)
            _n_postal = Value
        End Set

    End Property
    Private _telefono As String
    ''' <summary>
    ''' Characters such as "+", spaces or parentheses are kept as given.
    ''' </summary>
    Public Property telefono() As String
        Get
            Return _telefono
        End Get
        Set(ByVal Value As String)
            _telefono = Value
        End Set

    End Property
    ''' <summary>
    ''' desde_numero_serial and hasta_numero_serial are independent. Nothing checks that both are
    ''' set or that the first comes before the second.
    ''' </summary>
    Private _desde_numero_serial As String
    Public Property desde_numero_serial() As String
        Get
            Return _desde_numero_serial
        End Get
        Set(ByVal Value As String)
            _desde_numero_serial = Value
        End Set

    End Property
    Private _hasta_numero_serial As String
    ''' <summary>
    ''' Compared as strings, "9" sorts after "10", so numeric ordering of the range needs a
    ''' conversion by the caller.
    ''' </summary>
    Public Property hasta_numero_serial() As String
        Get
            Return _hasta_numero_serial
        End Get
        Set(ByVal Value As String)
            _hasta_numero_serial = Value
        End Set

    End Property
    Private _fh_evento As String
    ''' <summary>
    ''' Reading fh_evento returns only what was last assigned to it, or Nothing if it was never set,
    ''' whatever f_evento and h_evento hold.
    ''' </summary>
    Public Property fh_evento() As String
        Get
            Return _fh_evento
        End Get
        Set(ByVal Value As String)
            _fh_evento = Value
        End Set

    End Property
    Private _tipo_ticket As String
    ''' <summary>
    ''' Any string is accepted, and no set of ticket kinds is enforced.
    ''' </summary>
    Public Property tipo_ticket() As String
        Get
            Return _tipo_ticket
        End Get
        Set(ByVal Value As String)
            _tipo_ticket = Value
        End Set

    End Property
    Private _provincia As String
    Public Property provincia() As String
        Get
            Return _provincia
        End Get
        Set(ByVal Value As String)
            _provincia = Value
        End Set

    End Property
    ''' <summary>
    ''' As an Integer, an unset code cannot be told apart from an explicit 0.
    ''' </summary>
    Private _codigo_alfabeta As Integer
    ''' <summary>
    ''' The range is -2,147,483,648 to 2,147,483,647. A larger value such as CInt("3000000000")
    ''' raises OverflowException during conversion, before the setter runs.
    ''' </summary>
    Public Property codigo_alfabeta() As Integer
        Get
            Return _codigo_alfabeta
        End Get
        Set(ByVal Value As Integer)
            _codigo_alfabeta = Value
        End Set

    End Property
    ''' <summary>
    ''' Only the name is stored here. No file is opened or checked.
    ''' </summary>
    Private _nombre_archivo As String
    Public Property nombre_archivo() As String
        Get
            Return _nombre_archivo
        End Get
        Set(ByVal Value As String)
            _nombre_archivo = Value
        End Set

    End Property
    Private _cod_obrasocial As String
    ''' <summary>
    ''' Stored as text like the other codes, so leading zeros and letters are kept.
    ''' </summary>
    Public Property cod_obrasocial() As String
        Get
            Return _cod_obrasocial
        End Get
        Set(ByVal Value As String)
            _cod_obrasocial = Value
        End Set

    End Property
    Private _descripcion As String
    Public Property descripcion() As String
        Get
            Return _descripcion
        End Get
        Set(ByVal Value As String)
            _descripcion = Value
        End Set

    End Property
    Private _id_trazabilidad As String
    Public Property id_trazabilidad() As String
        Get
            Return _id_trazabilidad
        End Get
        Set(ByVal Value As String)
            _id_trazabilidad = Value
        End Set

    End Property
    Private _estado As String
    ''' <summary>
    ''' Any value can be assigned in any order. The class keeps no list of allowed states or
    ''' transitions between them.
    ''' </summary>
    Public Property estado() As String
        Get
            Return _estado
        End Get
        Set(ByVal Value As String)
            _estado = Value
        End Set

    End Property
    Private _cod_proveedor As String
    ''' <summary>
    ''' Like every string property here, this one starts as Nothing and stays so until the caller
    ''' assigns it.
    ''' </summary>
    Public Property cod_proveedor() As String
        Get
            Return _cod_proveedor
        End Get
        Set(ByVal Value As String)
            _cod_proveedor = Value
        End Set

    End Property
End Class
