' Provides a ListBox that lists the bare names of the files in a folder matching a wildcard
' pattern. It reloads whenever the folder or pattern property changes.
Imports System.Windows.Forms

Public Class FileListBox
    Inherits ListBox
    Private directorio As String
    Private extension As String
    Public Sub New(ByVal dir As String, ByVal ext As String)
        directorio = dir
        ' The constructor turns an extension into a pattern, so an ext of txt becomes *.txt.
        extension = "*." & ext
        CargaLista()

    End Sub
    Private Sub CargaLista()
        Dim archivo As String
        Items.Clear()
        ' Reads the pattern through the Filter property, which returns the stored extension field.
        For Each archivo In System.IO.Directory.GetFiles(directorio, Filter)
            Items.Add(System.IO.Path.GetFileName(archivo))
        Next archivo
    End Sub
    ''' <summary>
    ''' Lists dir with ext used exactly as given, and leaves the stored folder and pattern
    ''' unchanged. A later path or Filter change therefore reloads from the old values.
    ''' </summary>
    Sub Actualiza(ByVal dir As String, ByVal ext As String)
        Dim archivo As String
        Items.Clear()
        For Each archivo In System.IO.Directory.GetFiles(dir, ext)
            Items.Add(System.IO.Path.GetFileName(archivo))
        Next archivo
    End Sub
    Public Property path() As String
        Get
            Return directorio
        End Get
        Set(ByVal nuevoPath As String)
            directorio = nuevoPath
            CargaLista()
        End Set
    End Property
    Public Property Filter() As String
        Get
            Return extension
        End Get
        Set(ByVal nuevofil As String)
            ' Unlike the constructor, this stores the value as the whole pattern, so callers pass
            ' *.txt rather than txt.
            extension = nuevofil
            CargaLista()
        End Set
    End Property
End Class 'FileListBox
