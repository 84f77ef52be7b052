Imports System.Configuration
''' <summary>
''' Keeps My.Settings as "name=value" lines in &lt;program&gt;.ajustes beside the program. Mono's own
''' settings provider neither reads user-scoped values from the program's config nor writes the
''' saved ones back, so without it nothing that the configuration screen saves survives a restart.
''' A setting missing from the file keeps its default value.
''' </summary>
Public Class cseAjustesProvider
    Inherits SettingsProvider

    Public Overrides Property ApplicationName As String = My.Application.Info.AssemblyName

    Private ReadOnly Property Archivo As String
        Get
            Return IO.Path.Combine(My.Application.Info.DirectoryPath, My.Application.Info.AssemblyName & ".ajustes")
        End Get
    End Property

    Public Overrides Sub Initialize(ByVal name As String, ByVal config As Specialized.NameValueCollection)
        MyBase.Initialize("cseAjustesProvider", config)
    End Sub

    Public Overrides Function GetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyCollection) As SettingsPropertyValueCollection
        Dim _guardados As New Dictionary(Of String, String)
        If IO.File.Exists(Archivo) Then
            For Each _linea As String In IO.File.ReadAllLines(Archivo)
                If InStr(_linea, "=") > 0 Then _guardados(Split(_linea, "=")(0)) = Mid(_linea, InStr(_linea, "=") + 1)
            Next
        End If
        Dim _valores As New SettingsPropertyValueCollection
        For Each _propiedad As SettingsProperty In collection
            Dim _valor As New SettingsPropertyValue(_propiedad)
            If _guardados.ContainsKey(_propiedad.Name) Then _valor.SerializedValue = _guardados(_propiedad.Name)
            _valor.IsDirty = False
            _valores.Add(_valor)
        Next
        Return _valores
    End Function

    Public Overrides Sub SetPropertyValues(ByVal context As SettingsContext, ByVal collection As SettingsPropertyValueCollection)
        Dim _lineas As New List(Of String)
        For Each _valor As SettingsPropertyValue In collection
            _lineas.Add(_valor.Name & "=" & CStr(_valor.PropertyValue))
        Next
        IO.File.WriteAllLines(Archivo, _lineas)
    End Sub

End Class
