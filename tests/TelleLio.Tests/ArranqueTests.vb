Imports TelleLio
Imports Microsoft.Win32

''' <summary>
''' These tests check the form's state right after start-up and the database loader used on its own.
''' </summary>
Public Class ArranqueTests

    <Fact>
    Public Sub Arranque_CargaSistemasUnidadesCarpetasYRegistro()
        Using f As Formulario = AbreFormulario()
            ' The system combo lists the database's systems, in this order.
            Assert.Equal(New Object() {"AD_1P", "MR_3P", "PCR_6P"}, f.ComboCurvas2.Items.Cast(Of Object).ToArray)
            Assert.Equal(Environment.GetLogicalDrives.Length, f.ComboBox3.Items.Count)
            ' The browser starts in the program's folder, the current directory set by
            ' AbreFormulario, with a trailing backslash.
            Assert.Equal(CarpetaPrograma & "\", f.TextBoxDir.Text)
            ' No .fvu files are there, so the list holds only the placeholder entry and is
            ' disabled.
            Assert.Equal(New Object() {"Lista Archivos *.fvu"}, f.ListBox7.Items.Cast(Of Object).ToArray)
            Assert.False(f.ListBox7.Enabled)
            ' Start-up writes a Path value under the program's key in HKEY_CURRENT_USER. That
            ' value begins with the current directory.
            Dim clave As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\WELTEZO\TelleLio")
            Assert.StartsWith(Directory.GetCurrentDirectory, clave.GetValue("Path"))
        End Using
    End Sub

    <Fact>
    Public Sub Recursos_CombosConSusElementosEnElOrdenDeLosEnum()
        Using f As Formulario = AbreFormulario()
            ' The hazard combo has one item fewer than Tipo_Amenaza, and each item sits at its
            ' enum value minus one.
            Assert.Equal([Enum].GetValues(GetType(CurvaVul.Tipo_Amenaza)).Length - 1, f.ComboAmenaza.Items.Count)
            Assert.Equal("Inundación", f.ComboAmenaza.Items(CurvaVul.Tipo_Amenaza.Inundacion - 1))
            Assert.Equal("Deslizamiento", f.ComboAmenaza.Items(CurvaVul.Tipo_Amenaza.Deslizamiento - 1))
            ' The intensity and unit combos have one item per enum value, indexed directly by that
            ' value.
            Assert.Equal([Enum].GetValues(GetType(CurvaVul.Tipo_Intensidad)).Length, f.ComboBox_Intensidad.Items.Count)
            Assert.Equal("Sd inelástico", f.ComboBox_Intensidad.Items(CurvaVul.Tipo_Intensidad.Sd_inelastico))
            Assert.Equal("Profundidad de agua", f.ComboBox_Intensidad.Items(CurvaVul.Tipo_Intensidad.Profundidad_Agua))
            Assert.Equal([Enum].GetValues(GetType(CurvaVul.Tipo_unidad)).Length, f.ComboBox_Unidad.Items.Count)
            Assert.Equal("km/h", f.ComboBox_Unidad.Items(CurvaVul.Tipo_unidad.km_h))
            Assert.Equal("cm", f.ComboBox_Unidad.Items(CurvaVul.Tipo_unidad.cm))
            ' There are four code levels, whose first letters are A, M, B and N in that order.
            Assert.Equal(New Object() {"A", "M", "B", "N"}, f.ComboCodeLevel.Items.Cast(Of String).Select(Function(n) n.Substring(0, 1)).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub CargaParametros_LlevaLaFilaElegidaALaCurva()
        ' The loader reads BD_parametros.mdb from the program's folder.
        Dim carga As New CargaParametros With {.directorio = CarpetaPrograma, .archivo = "BD_parametros.mdb"}
        Dim curva As New CurvaVul With {.IdCurva = "MR_3P", .code = "M", .TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento}
        ' carga_datos_curva fills the name, description and date from the system's row.
        carga.carga_datos_curva(curva)
        Assert.Equal("MR_3P", curva.NombreCurva)
        Assert.StartsWith("Mampostería reforzada Relacion Altura:Baja", curva.descripcion)
        Assert.Equal(New Date(2009, 6, 30), curva.fecha)
        ' Each loader fills its own collection inside curva.parametros, keyed as shown, and its
        ' numbers come back as Singles.
        carga.carga_parametros_capacidad(curva)
        Assert.Equal(0.25!, curva.parametros("param_capa")("Cs"))
        Assert.Equal(0.25!, curva.parametros("param_capa")("Da_p"))
        carga.carga_parametros_vulnerabilidad(curva)
        Assert.Equal(0.9!, curva.parametros("param_vul")("media_hum"))
        carga.carga_param_miranda(curva)
        Assert.Equal(2.5!, curva.parametros("param_miranda")("m"))
        carga.carga_parametros_inundacion(curva)
        Assert.Equal(0.6!, curva.parametros("param_inunda")("Int_daño"))
        carga.carga_parametros_sismo_hum(curva)
        Assert.Equal(0.15!, curva.parametros("param_sismo_hum")("atrapados"))
        carga.carga_parametros_Viento_Flujo(curva)
        Assert.Equal(120.0!, curva.parametros("param_viento_flujo")("int_daño_medio"))
        carga.carga_parametros_tephra(curva)
        Assert.Equal(2.5!, curva.parametros("param_ceniza")("desv"))
        ' A code with a quote in it is still read as one value, and an unknown one finds no row.
        curva.IdCurva = "X"" OR ""1""=""1"
        ' The doubled quotes stay part of one compared value, so no row matches. Reading the
        ' missing row then throws IndexOutOfRangeException.
        Assert.Throws(Of IndexOutOfRangeException)(Sub() carga.carga_datos_curva(curva))
    End Sub

End Class
