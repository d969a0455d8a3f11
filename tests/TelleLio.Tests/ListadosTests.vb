Imports TelleLio

''' <summary>
''' Exercises two ways of listing a folder: listados_DirFiles, which returns plain string arrays of
''' subfolders and of files with a given extension, and FileListBox, a list control that refills its
''' Items whenever its path or filter changes. Each test builds its files in a fresh temporary
''' folder and then checks sorting, extension filtering and the placeholder or empty result for
''' missing folders.
''' </summary>
Public Class ListadosTests

    <Fact>
    Public Sub Listados_DaSubcarpetasArchivosYMarcador()
        Dim carpeta As String = CarpetaTemporal()
        Directory.CreateDirectory(Path.Combine(carpeta, "b"))
        Directory.CreateDirectory(Path.Combine(carpeta, "a"))
        File.WriteAllText(Path.Combine(carpeta, "curva.fvu"), "")
        File.WriteAllText(Path.Combine(carpeta, "otro.txt"), "")
        Dim listado As New listados_DirFiles

        ' "b" is created before "a", yet "a" comes first, so the folder listing is sorted by name.
        Assert.Equal(New String() {"a", "b"}, listado.CargaListaDir(carpeta))
        ' otro.txt is left out because only names ending in the given extension count.
        Assert.Equal(New String() {"curva.fvu"}, listado.CargaListaFiles(carpeta, "fvu"))
        ' A folder without .fvu files, and one that does not exist, give the placeholder.
        Assert.Equal(New String() {"Lista Archivos *.fvu"}, listado.CargaListaFiles(Path.Combine(carpeta, "a"), "fvu"))
        Dim falta As String = Path.Combine(carpeta, "no_existe")
        ' A missing folder gives an empty folder list but, below, still the one-line placeholder
        ' for files.
        Assert.Empty(listado.CargaListaDir(falta))
        Assert.Equal(New String() {"Lista Archivos *.fvu"}, listado.CargaListaFiles(falta, "fvu"))
    End Sub

    <Fact>
    Public Sub FileListBox_ListaElPatronYSigueLaRutaYElFiltro()
        Dim carpeta As String = CarpetaTemporal()
        Dim otra As String = Path.Combine(carpeta, "sub")
        Directory.CreateDirectory(otra)
        File.WriteAllText(Path.Combine(carpeta, "datos.mdb"), "")
        File.WriteAllText(Path.Combine(carpeta, "curva.fvu"), "")
        File.WriteAllText(Path.Combine(otra, "b.mdb"), "")

        ' The constructor takes the bare extension, while the Filter property below takes a full
        ' "*.ext" pattern.
        Dim lista As New FileListBox(carpeta, "mdb")
        Assert.Equal(New Object() {"datos.mdb"}, lista.Items.Cast(Of Object).ToArray)
        lista.Filter = "*.fvu"
        Assert.Equal(New Object() {"curva.fvu"}, lista.Items.Cast(Of Object).ToArray)
        ' Only the path changes here and the "*.fvu" filter stays, so "sub", which holds only
        ' b.mdb, lists nothing.
        lista.path = otra
        Assert.Empty(lista.Items)
        ' Actualiza sets folder and pattern together, so one call lists b.mdb.
        lista.Actualiza(otra, "*.mdb")
        Assert.Equal(New Object() {"b.mdb"}, lista.Items.Cast(Of Object).ToArray)
    End Sub

End Class
