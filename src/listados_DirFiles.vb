''' <summary>
''' Lists what the form's file browser shows: the subfolders of a folder and its files of one
''' extension, by name only. With no such files the list holds the single placeholder entry
''' "Lista Archivos *.ext", which the callers disable the list on.
''' </summary>
Public Class listados_DirFiles

    Public Function CargaListaDir(ByVal carpeta As String) As String()
        If Not System.IO.Directory.Exists(carpeta) Then Return New String() {}
        Dim nombres As New List(Of String)
        For Each subcarpeta As String In System.IO.Directory.GetDirectories(carpeta)
            nombres.Add(System.IO.Path.GetFileName(subcarpeta))
        Next
        nombres.Sort()
        Return nombres.ToArray
    End Function

    Public Function CargaListaFiles(ByVal carpeta As String, ByVal ext As String) As String()
        Dim nombres As New List(Of String)
        If System.IO.Directory.Exists(carpeta) Then
            For Each archivo As String In System.IO.Directory.GetFiles(carpeta, "*." & ext)
                nombres.Add(System.IO.Path.GetFileName(archivo))
            Next
        End If
        nombres.Sort()
        If nombres.Count = 0 Then nombres.Add("Lista Archivos *." & ext)
        Return nombres.ToArray
    End Function

End Class
