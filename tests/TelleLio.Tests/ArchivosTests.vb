Imports TelleLio

''' <summary>
''' These tests save curves to .fvu files and reopen them through the file browser. Each test uses
''' its own new temporary folder, so the list shows only the files that the test wrote.
''' </summary>
Public Class ArchivosTests

    <Fact>
    Public Sub GuardarYAbrir_CurvasDeLaBaseConSusDatos()
        Dim carpeta As String = CarpetaTemporal()
        Using f As Formulario = AbreFormulario()
            ' Before any curve there is nothing to save.
            Guarda(f, Path.Combine(carpeta, "vacia.fvu"))
            Assert.False(File.Exists(Path.Combine(carpeta, "vacia.fvu")))
            ' Hazard index 0 is the earthquake curve. EligeCurva also picks code level index 0 for
            ' it.
            EligeCurva(f, 0, "MR_3P")
            f.Nombre_Curva.Text = "Muro de prueba"
            f.Creador.Text = "Ana"
            f.Proyecto.Text = "Barrio"
            ' One file is saved for each of the hazard indices 0, 1, 2, 3 and 5, each from a
            ' database system.
            Guarda(f, Path.Combine(carpeta, "sismo.fvu"))
            EligeCurva(f, 1, "PCR_6P")
            Guarda(f, Path.Combine(carpeta, "inunda.fvu"))
            EligeCurva(f, 2, "AD_1P")
            Guarda(f, Path.Combine(carpeta, "viento.fvu"))
            EligeCurva(f, 3, "MR_3P")
            Guarda(f, Path.Combine(carpeta, "flujo.fvu"))
            EligeCurva(f, 5, "PCR_6P")
            Guarda(f, Path.Combine(carpeta, "desliza.fvu"))

            ' The wind panel: 0.5 at the typed mean velocity, here the 11th point, with air at 1.2.
            Abre(f, carpeta, "viento.fvu")
            ' The list is sorted by name rather than by save order. vacia.fvu is absent because
            ' nothing was written for it.
            Assert.Equal(New Object() {"desliza.fvu", "flujo.fvu", "inunda.fvu", "sismo.fvu", "viento.fvu"}, f.ListBox7.Items.Cast(Of Object).ToArray)
            Assert.True(f.GroupBox_Viento_fis.Visible And f.GroupBox_vul_fis.Visible)
            ' The step is read from the reopened wind curve and reused below, so typing 10 · paso
            ' as the mean velocity puts the half-damage point at index 10.
            Dim paso As Single = CurvaDe(f).delta
            Escribe(f.TextBox_Viento_g, (10 * paso).ToString)
            Assert.Equal(0.5, CurvaDe(f).result("vul_fis_viento_flujo")(10, 1), 3)
            ' The file gave no unit: the shared combos take the wind curve's, and then keep the user's.
            Assert.Equal({CInt(CurvaVul.Tipo_Intensidad.Velocidad_maxima), CurvaVul.Tipo_unidad.m_s}, {f.ComboBox_Intensidad.SelectedIndex, f.ComboBox_Unidad.SelectedIndex})
            Assert.Equal(CurvaVul.Tipo_unidad.m_s, CurvaDe(f).unidades)
            ' After the user picks km/h, moving the curvature bar redraws the curve without
            ' resetting the unit combo. Position 50 gives a desv of 5.0.
            f.ComboBox_Unidad.SelectedIndex = CurvaVul.Tipo_unidad.km_h
            Desplaza(f.HScrollBar_Viento_Curv, 50)
            Assert.Equal(CurvaVul.Tipo_unidad.km_h, f.ComboBox_Unidad.SelectedIndex)
            Assert.Equal(5.0, CurvaDe(f).parametros("param_viento_flujo")("desv"))

            ' Reopening the earthquake file shows the earthquake group and the file-information
            ' group. It restores the capacity value, checked to 4 decimals, and the three text
            ' fields typed before saving.
            Abre(f, carpeta, "sismo.fvu")
            Assert.True(f.GroupBoxSismo.Visible And f.GroupBox_Arch_fvu.Visible)
            Assert.Equal(0.45, CDbl(f.TextBox_Capa_Say.Text), 4)
            Assert.Equal(New String() {"Muro de prueba", "Ana", "Barrio"}, {f.Nombre_Curva.Text, f.Creador.Text, f.Proyecto.Text})

            ' A flood curve from the database is saved with curve type and unit -1.
            Abre(f, carpeta, "inunda.fvu")
            Assert.Equal(-1, CurvaDe(f).TipoCurva)
            Assert.True(f.GroupBox_Inunda_fis.Visible)
            ' The database flood curve for PCR_6P, at the default 30 points, reopens with a step
            ' of 6 · 3 / 30 = 0.6.
            Assert.Equal("0.6", f.TextBox_delta.Text)

            Abre(f, carpeta, "flujo.fvu")
            Assert.True(f.GroupBox_Flujos_fis.Visible)
            ' A flow of density 100 reaches the mean at a velocity 1.2/100 of the typed one.
            Escribe(f.TextBox_Flujo_g, (10 * paso * 100 / 1.2).ToString)
            Assert.Equal(0.5, CurvaDe(f).result("vul_fis_viento_flujo")(10, 1), 3)

            Abre(f, carpeta, "desliza.fvu")
            Assert.Equal(CurvaVul.Tipo_Amenaza.Deslizamiento, CurvaDe(f).TipoAmenaza)
            ' Assert.Same checks that the chart holds the curve's own array, not a copy of it.
            Assert.Same(CurvaDe(f).result("curva_vulnerabilidad_fis"), f.GraficaVul.ChartData)
        End Using
    End Sub

    ''' <summary>
    ''' A flood curve made in graph mode, rather than from a database system, must reopen with the
    ''' same parameters and points.
    ''' </summary>
    <Fact>
    Public Sub GuardarYAbrir_InundacionHechaEnGrafica()
        Dim carpeta As String = CarpetaTemporal()
        Using f As Formulario = AbreFormulario()
            f.ToolStripButton_grafica.PerformClick()
            f.ComboAmenaza.SelectedIndex = 1
            Escribe(f.TextBox_delta, "0.2")
            Desplaza(f.HScrollBar_vul_miu_fis, 60)
            Dim claves As String() = {"media_fis", "desviacion_fis", "daño_fis_max", "media_hum", "desviacion_hum", "daño_hum_max"}
            ' The six parameters are copied as Singles before saving, so the later edits cannot
            ' alter the expected values.
            Dim parametros As Single() = claves.Select(Function(c) CSng(CurvaDe(f).parametros("param_vul")(c))).ToArray
            Dim fis(,) As Single = CurvaDe(f).result("curva_vulnerabilidad_fis")
            Guarda(f, Path.Combine(carpeta, "inunda_grafica.fvu"))
            ' The step is changed and graph mode is pressed again after saving. Equal values after
            ' reopening therefore prove that they came from the file.
            Escribe(f.TextBox_delta, "0.1")
            f.ToolStripButton_grafica.PerformClick()

            Abre(f, carpeta, "inunda_grafica.fvu")
            Assert.Equal(parametros, claves.Select(Function(c) CSng(CurvaDe(f).parametros("param_vul")(c))))
            Assert.Equal(fis, CurvaDe(f).result("curva_vulnerabilidad_fis"))
            Assert.Same(CurvaDe(f).result("curva_vulnerabilidad_fis"), f.GraficaVul.ChartData)
            ' The file reopens in the generic vulnerability panel, not in the flood panel.
            Assert.True(f.GroupBox_vul_fis.Visible And Not f.GroupBox_Inunda_fis.Visible)
            ' The next edit keeps the opened curve's step.
            Desplaza(f.HScrollBar_vul_max_fis, 80)
            ' The step is the saved 0.2, not the 0.1 typed after saving.
            Assert.Equal(0.2!, CurvaDe(f).delta)
        End Using
    End Sub

    <Fact>
    Public Sub NavegarCarpetas_UnidadCarpetaYSubirNivel()
        Dim carpeta As String = CarpetaTemporal()
        Using f As Formulario = AbreFormulario()
            ' Abrir shows the folder browser, starting at the program's folder.
            f.ToolStripButton_abrir.PerformClick()
            ' Up one level from the program's folder, which Mono writes with "/".
            f.Button_SubeNivel.PerformClick()
            ' The parent folder's listing contains the program's folder by name.
            Assert.Contains(Path.GetFileName(CarpetaPrograma), f.ListBox8.Items.Cast(Of String))
            ' Choosing a drive shows it exactly as Environment.GetLogicalDrives returns it.
            f.ComboBox3.SelectedIndex = 0
            Assert.Equal(Environment.GetLogicalDrives()(0), f.TextBoxDir.Text)
            ' Up from the root stays at the root, however often it is pressed.
            f.Button_SubeNivel.PerformClick()
            f.Button_SubeNivel.PerformClick()
            ' After going up, the path is written with backslashes.
            Assert.Equal(Environment.GetLogicalDrives()(0).Replace("/", "\"), f.TextBoxDir.Text)
            ' Enter in the folder box lists that folder. Here that is the temporary folder's
            ' parent, so the test folder appears among the subfolders.
            Escribe(f.TextBoxDir, Path.GetDirectoryName(carpeta))
            f.ListBox8.SelectedItem = Path.GetFileName(carpeta)
            Pulsa(f.ListBox8)
            ' Clicking a subfolder appends its name and a trailing backslash.
            Assert.True(f.TextBoxDir.Text.EndsWith(Path.GetFileName(carpeta) & "\"))
            ' The new folder has no .fvu files, so the list holds only its placeholder and is
            ' disabled.
            Assert.False(f.ListBox7.Enabled)
            f.Button_SubeNivel.PerformClick()
            Assert.Contains(Path.GetFileName(carpeta), f.ListBox8.Items.Cast(Of String))
        End Using
    End Sub

End Class
