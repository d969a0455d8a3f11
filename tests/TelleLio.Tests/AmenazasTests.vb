Imports TelleLio

''' <summary>
''' These tests drive the flood panel and the generic vulnerability panel through the form's
''' controls, then read the resulting curve back through CurvaDe.
''' </summary>
Public Class AmenazasTests

    ''' <summary>
    ''' Returns the largest value of one column over every row of the curve. It starts from 0, so a
    ''' column with only negative values yields 0.
    ''' </summary>
    Private Shared Function Maximo(ByVal curva(,) As Single, ByVal columna As Integer) As Single
        Dim m As Single = 0
        For i = 0 To UBound(curva)
            m = Math.Max(m, curva(i, columna))
        Next
        Return m
    End Function

    <Fact>
    Public Sub Inundacion_PasoPorPisosYEdiciones()
        Using f As Formulario = AbreFormulario()
            EligeCurva(f, 1, "MR_3P")
            Dim curva As CurvaVul = CurvaDe(f)
            ' Step = storeys · storey height / points = 3 · 2.5 / 30.
            Assert.Equal("0.25", f.TextBox_delta.Text)
            Assert.True(f.GroupBox_Inunda_fis.Visible)
            Assert.Same(curva.result("vul_fis_inundacion"), f.GraficaVul.ChartData)
            Assert.Equal(CurvaVul.Tipo_unidad.m, curva.unidades)
            ' With two storeys the step becomes 2 · 2.5 / 30 = 0.1667, which the box shows rounded
            ' as "0.167".
            Escribe(f.TextBox_Inund_Npisos, "2")
            Assert.Equal("0.167", f.TextBox_delta.Text)
            Dim antes As Single = Maximo(curva.result("vul_fis_inundacion"), 1)
            ' Bar position 50 stores a daño_fis_max of 0.5. The whole damage column then scales
            ' with it, so its peak halves; the check is to 4 decimals.
            Desplaza(f.HScrollBar_Inunda_fis_max, 50)
            Assert.Equal(0.5, curva.parametros("param_inunda")("daño_fis_max"))
            Assert.Equal(antes / 2, Maximo(curva.result("vul_fis_inundacion"), 1), 4)
            ' Index 1 of the flood unit combo maps to the curve's cm unit.
            f.Combo_Inunda_unid.SelectedIndex = 1
            Assert.Equal(CurvaVul.Tipo_unidad.cm, curva.unidades)
            ' The human-loss button switches both the visible group and the chart's data to the
            ' human flood curve.
            Pulsa(f.ToolStripButton_Vul_Hum)
            Assert.True(f.GroupBox_Inunda_hum.Visible)
            Assert.Same(curva.result("vul_hum_inundacion"), f.GraficaVul.ChartData)
        End Using
    End Sub

    <Fact>
    Public Sub OtrasAmenazas_MitadDelMaximoEnLaMedia()
        Using f As Formulario = AbreFormulario()
            EligeCurva(f, 2, "MR_3P")
            Dim curva As CurvaVul = CurvaDe(f)
            Assert.Equal(CurvaVul.Tipo_Curva.Vulnerabilidad_1, curva.TipoCurva)
            Assert.True(f.GroupBox_vul_fis.Visible)
            ' miu_fis 0.4 is the mean: the 5th point (0.4001) is half of the maximum, 100 %.
            Assert.Equal(0.5, CurvaDe(f).result("curva_vulnerabilidad_fis")(4, 1), 3)
            ' Bar position 80 lifts the maximum to 0.8, so the mean point holds half of it, 0.4.
            Desplaza(f.HScrollBar_vul_max_fis, 80)
            Assert.Equal(0.4, CurvaDe(f).result("curva_vulnerabilidad_fis")(4, 1), 3)
            ' With the step at 0.1, a mean of 0.8 moves the half-maximum point to index 8, where x
            ' is 0.8001.
            Escribe(f.TextBox_vul_miu_fis, "0.8")
            Assert.Equal(0.4, CurvaDe(f).result("curva_vulnerabilidad_fis")(8, 1), 3)
            ' The typed deviation is stored as a Single, 2.0!.
            Escribe(f.TextBox_vul_beta_fis, "2")
            Assert.Equal(2.0!, CurvaDe(f).parametros("param_vul")("desviacion_fis"))
            ' Index 5 of ComboAmenaza is Deslizamiento, because each item sits at its enum value
            ' minus one. Choosing the system afterwards reloads the curve, so the earlier edits no
            ' longer give 0.4.
            f.ComboAmenaza.SelectedIndex = 5
            f.ComboCurvas2.SelectedItem = "PCR_6P"
            Assert.Equal(CurvaVul.Tipo_Amenaza.Deslizamiento, CurvaDe(f).TipoAmenaza)
            Assert.Equal(0.5, CurvaDe(f).result("curva_vulnerabilidad_fis")(5, 1), 3)
        End Using
    End Sub

    <Fact>
    Public Sub PuntosPasoYSigma_RecalculanLaCurvaMostrada()
        Using f As Formulario = AbreFormulario()
            ' Before any curve the values are only stored.
            Escribe(f.TextBox_NoPuntos, "30")
            EligeCurva(f, 2, "MR_3P")
            ' Twenty points give rows 0 to 19.
            Escribe(f.TextBox_NoPuntos, "20")
            Assert.Equal(19, UBound(CurvaDe(f).result("curva_vulnerabilidad_fis")))
            ' The step is applied when the box loses focus, not only when Enter is pressed. Point
            ' 1 then sits at 0.2 + 0.0001.
            f.TextBox_delta.Text = "0.2"
            Invoca(f.TextBox_delta, "OnLostFocus", EventArgs.Empty)
            Assert.Equal(0.2001, CurvaDe(f).result("curva_vulnerabilidad_fis")(1, 0), 4)
            ' The maximum sigma caps column 3, so its largest value is 0.2.
            Escribe(f.TextBox_SigmaMax, "0.2")
            Assert.Equal(0.2, Maximo(CurvaDe(f).result("curva_vulnerabilidad_fis"), 3), 2)
            ' A flood curve takes its step from the building: 6 · 3 / 15.
            EligeCurva(f, 1, "PCR_6P")
            ' With 15 points the step is 6 · 3 / 15 = 1.2, and the flood curve has rows 0 to 14.
            Escribe(f.TextBox_NoPuntos, "15")
            Assert.Equal("1.2", f.TextBox_delta.Text)
            Assert.Equal(14, UBound(CurvaDe(f).result("vul_fis_inundacion")))
        End Using
    End Sub

End Class
