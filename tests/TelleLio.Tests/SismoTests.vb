Imports TelleLio

''' <summary>
''' Checks the earthquake path of the main form: choosing a building type from the database and a
''' code level yields a capacity curve, from which physical and human vulnerability curves are
''' derived. The tests then edit capacity values, the Miranda factors, the share of trapped people
''' and the intensity measure, and check that each edit recomputes the curves shown. Values come
''' from the form's text boxes and from the curve's result tables.
''' </summary>
Public Class SismoTests

    <Fact>
    Public Sub SismoDesdeLaBase_PideElNivelYCalculaCapacidadMirandaYHumana()
        Using f As Formulario = AbreFormulario()
            f.ComboAmenaza.SelectedIndex = 0
            f.ComboCurvas2.SelectedItem = "MR_3P"
            ' Without a code level nothing is computed yet.
            Assert.True(f.GroupBoxSismo.Visible)
            Assert.Equal("", f.TextBox_Capa_Say.Text)
            ' Picking the code level is the step that computes the capacity curve.
            f.ComboCodeLevel.SelectedIndex = 0
            Dim curva As CurvaVul = CurvaDe(f)
            Assert.Equal(CurvaVul.Tipo_Curva.Capacidad, curva.TipoCurva)
            ' The yield point's Sa is Cs·gamma: 0.3·1.5.
            Assert.Equal(0.45, CDbl(f.TextBox_Capa_Say.Text), 4)
            Assert.Same(curva.result("curva_capacidad"), f.GraficaCapa.ChartData)
            Assert.Same(curva.result("curva_capa_vulnerabilidad_fis"), f.GraficaVul.ChartData)
            ' The vulnerability chart box sits at 531 here and at 529 after returning from the
            ' human view; both positions are fixed by the test.
            Assert.Equal(531, f.GroupBox_grafica_vul.Left)
            ' Default Miranda factors for this building; the next test shows b1 and b2 follow the
            ' storey count while b3 does not.
            Assert.Equal(New String() {"1.22", "1.26", "1.326"}, {f.TextBox_Miranda_b1.Text, f.TextBox_Miranda_b2.Text, f.TextBox_Miranda_b3.Text})
            ' Default share of trapped people, shown as a whole number.
            Assert.Equal("15", f.TextBox_Sismo_Atrapados.Text)
            Assert.Equal(CurvaVul.Tipo_Intensidad.Desplazamiento_maximo, f.ComboBox_Intensidad.SelectedIndex)
            f.ToolStripButton_Vul_Hum.PerformClick()
            Assert.True(f.GroupBox_Sismo_hum.Visible And Not f.GroupBoxSismo.Visible)
            Assert.Same(curva.result("curva_capa_vulnerabilidad_hum"), f.GraficaVul.ChartData)
            f.ToolStripButton_Vul_Fis.PerformClick()
            Assert.True(f.GroupBoxSismo.Visible And Not f.GroupBox_Sismo_hum.Visible)
            Assert.Equal(529, f.GroupBox_grafica_vul.Left)
        End Using
    End Sub

    <Fact>
    Public Sub EdicionDeCapacidad_RecalculaLasCurvas()
        Using f As Formulario = AbreFormulario()
            EligeCurva(f, 0, "MR_3P")
            ' Cs 0.4 gives Sa = 0.4·1.5 = 0.6, and pressing update must keep it.
            Escribe(f.TextBox_Capa_Cs, "0.4")
            Assert.Equal(0.6, CDbl(f.TextBox_Capa_Say.Text), 4)
            Pulsa(f.Button_actualizar_Capa)
            Assert.Equal(0.6, CDbl(f.TextBox_Capa_Say.Text), 4)
            ' Index 1 keeps the displacement in cm instead of dividing it by the height.
            Dim sdPorAltura As Double = CDbl(f.TextBox_Capa_Sdy.Text)
            f.ComboBox_Capa_und.SelectedIndex = 1
            ' The cm value is 7.5 times the per-height value for this curve.
            Assert.Equal(sdPorAltura * 7.5, CDbl(f.TextBox_Capa_Sdy.Text), 3)
            Dim antes(,) As Single = CurvaDe(f).result("curva_capa_vulnerabilidad_fis")
            Desplaza(f.HScrollBar_Capa_Curvp, 20)
            ' The curvature bar works in tenths: 20 gives 2.
            Assert.Equal("2", f.TextBox_Capa_Curvp.Text)
            Dim despues(,) As Single = CurvaDe(f).result("curva_capa_vulnerabilidad_fis")
            Assert.NotEqual(antes(3, 1), despues(3, 1))
            ' Restoring the original brings Cs back to 0.3, so Say returns to 0.45.
            Pulsa(f.Button_actualiza_Capa_a_Orig)
            Assert.Equal(0.45, CDbl(f.TextBox_Capa_Say.Text), 4)
        End Using
    End Sub

    <Fact>
    Public Sub MirandaHumanosEIntensidad_RecalculanYConvierten()
        Using f As Formulario = AbreFormulario()
            EligeCurva(f, 0, "MR_3P")
            Escribe(f.TextBox_Miranda_Npisos, "6")
            ' With 6 storeys b1 and b2 change while b3 stays 1.326; writing 3 again restores the
            ' earlier factors.
            Assert.Equal(New String() {"1.268", "1.463", "1.326"}, {f.TextBox_Miranda_b1.Text, f.TextBox_Miranda_b2.Text, f.TextBox_Miranda_b3.Text})
            Escribe(f.TextBox_Miranda_Npisos, "3")

            Desplaza(f.HScrollBar_Hum_Sismo_atrapados, 50)
            Dim curva As CurvaVul = CurvaDe(f)
            ' The bar is in hundredths and the parameter is stored as a fraction: 50 gives 0.5.
            Assert.Equal(0.5, curva.parametros("param_sismo_hum")("atrapados"))
            Dim hum(,) As Single = curva.result("curva_capa_vulnerabilidad_hum")
            ' Loss tends to colapse·atrapados·victimas = 1·0.5·0.1 at large displacement.
            Assert.Equal(0.05, hum(UBound(hum), 1), 3)

            Dim fis(,) As Single = curva.result("curva_capa_vulnerabilidad_fis")
            Dim sd As Single = fis(10, 0)
            f.ComboBox_Intensidad.SelectedIndex = CurvaVul.Tipo_Intensidad.Sd_inelastico
            ' Switching to inelastic Sd divides each intensity by b1 = 1.22.
            Assert.Equal(sd / 1.22, CurvaDe(f).result("curva_capa_vulnerabilidad_fis")(10, 0), 4)
            ' Through the inelastic Sa and back to the displacement it started from.
            f.ComboBox_Intensidad.SelectedIndex = CurvaVul.Tipo_Intensidad.Sa_inelastico
            f.ComboBox_Intensidad.SelectedIndex = CurvaVul.Tipo_Intensidad.Desplazamiento_maximo
            ' Converting through Sa and back returns the starting displacement to 3 decimals.
            Assert.Equal(sd, CurvaDe(f).result("curva_capa_vulnerabilidad_fis")(10, 0), 3)
            Assert.Equal(CurvaVul.Tipo_unidad.cm, f.ComboBox_Unidad.SelectedIndex)
            f.ComboBox_Unidad.SelectedIndex = CurvaVul.Tipo_unidad.m
            ' The unit combo writes straight to the curve's unidades.
            Assert.Equal(CurvaVul.Tipo_unidad.m, CurvaDe(f).unidades)
        End Using
    End Sub

End Class
