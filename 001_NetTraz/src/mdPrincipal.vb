Module mdPrincipal

    ''' <summary>
    ''' The product list that frmEventos loads once and filters for the product picker.
    ''' </summary>
    Public dtProductosPublica As New DataTable

End Module
