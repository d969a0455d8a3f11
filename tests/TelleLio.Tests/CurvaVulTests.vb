Imports TelleLio

''' <summary>
''' These tests call CurvaVul's calculations and the binary file format directly, without the form.
''' </summary>
Public Class CurvaVulTests

    ''' <summary>
    ''' One shared loader, reading the database in the program's folder, serves every test.
    ''' </summary>
    Private Shared ReadOnly carga As New CargaParametros With {.directorio = CarpetaPrograma, .archivo = "BD_parametros.mdb"}

    <Fact>
    Public Sub ArchivoBinario_DevuelveLaCurvaDeCapacidad()
        ' This is a capacity curve for earthquake at code level A, with 10 points and a step of
        ' 0.5.
        Dim curva As New CurvaVul With {.IdCurva = "MR_3P", .code = "A", .TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo, .TipoCurva = CurvaVul.Tipo_Curva.Capacidad, .NoPuntos = 10, .delta = 0.5}
        carga.carga_datos_curva(curva)
        carga.carga_parametros_capacidad(curva)
        carga.carga_parametros_sismo_hum(curva)
        ' Cal_Capacidad runs after the three loaders that fill its data.
        curva.Cal_Capacidad()
        Dim ruta As String = Path.Combine(CarpetaTemporal(), "capa.bin")
        Dim binario As New ArchivosBinarios
        binario.Escribe_Archivo(curva, ruta)

        Dim leida As New CurvaVul
        ' A fresh CurvaVul is read back from the file.
        binario.Lee_Archivo(leida, ruta)
        Assert.Equal({CurvaVul.Tipo_Amenaza.Sismo, 10, "MR_3P", "A"}, New Object() {leida.TipoAmenaza, leida.NoPuntos, leida.IdCurva, leida.code})
        Assert.Equal(0.25, leida.parametros("param_capa")("Da_p"), 6)
        Assert.Equal(0.15, leida.parametros("param_sismo_hum")("atrapados"), 6)
        ' The curve written under "curva_capa_vulnerabilidad_fis" is read back under the key
        ' "Curv_Vul_Fis".
        Dim fis(,) As Single = curva.result("curva_capa_vulnerabilidad_fis"), leidos(,) As Single = leida.result("Curv_Vul_Fis")
        For i = 0 To 9
            ' Only columns 0, 1 and 3 are compared.
            Assert.Equal({fis(i, 0), fis(i, 1), fis(i, 3)}, {leidos(i, 0), leidos(i, 1), leidos(i, 3)})
        Next
    End Sub

    <Fact>
    Public Sub ArchivoBinario_DevuelveFlujoYDañoMaterial()
        Dim binario As New ArchivosBinarios, carpeta As String = CarpetaTemporal()
        ' The flow curve is given no TipoCurva and only its wind-and-flow parameters.
        Dim flujo As New CurvaVul With {.IdCurva = "MR_3P", .TipoAmenaza = CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos, .NoPuntos = 10, .delta = 10}
        carga.carga_parametros_Viento_Flujo(flujo)
        flujo.Cal_viento_flujo()
        binario.Escribe_Archivo(flujo, Path.Combine(carpeta, "flujo.bin"))
        Dim leida As New CurvaVul
        binario.Lee_Archivo(leida, Path.Combine(carpeta, "flujo.bin"))
        ' A flow curve also reads back under "Curv_Vul_Fis", with equal values at the last point.
        Assert.Equal(flujo.result("vul_fis_viento_flujo")(9, 1), leida.result("Curv_Vul_Fis")(9, 1))

        ' The reader fills the damage of the four states at indices 1 to 4.
        Dim daño As New CurvaVul With {.IdCurva = "MR_3P", .TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo, .TipoCurva = CurvaVul.Tipo_Curva.Daño, .NoPuntos = 1}
        carga.carga_parametros_sismo_hum(daño)
        ' There are five Sd thresholds and five damage values: index 0 for no damage, then the
        ' four damage states.
        daño.parametros.Add(New Double() {0, 1, 2, 4, 8}, "MatSdDaño")
        daño.parametros.Add(New Double() {0, 0.1, 0.3, 0.6, 1}, "MatDaño")
        daño.result.Add(New Single(0, 3) {}, "curva_daño_vulnerabilidad_fis")
        daño.result.Add(New Single(0, 3) {}, "curva_daño_vulnerabilidad_hum")
        binario.Escribe_Archivo(daño, Path.Combine(carpeta, "daño.bin"))
        binario.Lee_Archivo(leida, Path.Combine(carpeta, "daño.bin"))
        ' The damage values return with Single precision, so 0.1 reads back as 0.1! widened to
        ' Double, not as 0.1.
        Assert.Equal(New Double() {0, 0.1!, 0.3!, 0.6!, 1}, leida.parametros("MatDaño"))
    End Sub

    <Fact>
    Public Sub LlamadasPublicas_VientoYCenizaConLaMitadEnLaMedia()
        Dim viento As New CurvaVul With {.IdCurva = "MR_3P", .TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento, .NoPuntos = 20, .delta = 10}
        carga.carga_parametros_Viento_Flujo(viento)
        viento.Cal_viento_flujo()
        ' Int_med_viento 120 with air at 1.2: half the damage at the 13th point.
        Assert.Equal(0.5, viento.result("vul_fis_viento_flujo")(12, 1), 4)
        ' Cal_viento_flujo sets the intensity to maximum velocity.
        Assert.Equal(CurvaVul.Tipo_Intensidad.Velocidad_maxima, viento.intensidad)

        ' The tephra parameters are built by hand, so no database is needed. Eleven points at a
        ' step of 0.1 run from 0 to 1.
        Dim ceniza As New CurvaVul With {.NoPuntos = 11, .delta = 0.1}
        Dim param_ceniza As New Collection
        param_ceniza.Add(0.5, "int_daño_medio")
        param_ceniza.Add(3, "desv")
        param_ceniza.Add(0.8, "int_daño_medio_hum")
        param_ceniza.Add(2, "desv_hum")
        ceniza.parametros.Add(param_ceniza, "param_ceniza")
        ceniza.Cal_tephra()
        ' A mean of 0.5 at a step of 0.1 puts half damage at index 5. The human mean of 0.8 puts
        ' it at index 8.
        Assert.Equal(0.5, ceniza.result("vul_fis_tephra")(5, 1), 3)
        Assert.Equal(0.5, ceniza.result("vul_hum_tephra")(8, 1), 3)
        ' The human deviation follows the human loss: its peak, 0.1, at a loss of 0.5.
        Assert.Equal(0.1, ceniza.result("vul_hum_tephra")(8, 3), 4)
        ' Cal_tephra sets the intensity to thickness.
        Assert.Equal(CurvaVul.Tipo_Intensidad.Espesor, ceniza.intensidad)
    End Sub

    <Fact>
    Public Sub Vulnerabilidad2_LognormalConLosParametrosDeLaBase()
        ' Vulnerabilidad_2 builds the lognormal curves from the database's beta values, with 10
        ' points at a step of 0.5.
        Dim curva As New CurvaVul With {.IdCurva = "MR_3P", .TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_2, .NoPuntos = 10, .delta = 0.5}
        carga.carga_parametros_vulnerabilidad(curva)
        curva.Calc_Vulnerabilidad()
        ' Half at beta_fis 3 (7th point) and at beta_hum 3.5 (8th point).
        Assert.Equal(0.5, curva.result("curva_vulnerabilidad_fis")(6, 1), 3)
        Assert.Equal(0.5, curva.result("curva_vulnerabilidad_hum")(7, 1), 3)
    End Sub

    <Fact>
    Public Sub NormSDist_EsLaNormalEstandar()
        ' NormSDist is the standard normal distribution function: Φ(0) = 0.5 and Φ(2) ≈ 0.97725.
        Dim excel As Object = CreateObject("Excel.Application")
        Assert.Equal(0.5, excel.NormSDist(0), 10)
        Assert.Equal(0.97725, excel.NormSDist(2), 5)
    End Sub

End Class
