Imports TelleLio

''' <summary>
''' Drives the main form through each of its modes (curve by parameters, by points, weighting of
''' saved curves, and the about box) and checks the CurvaVul that the form holds after each step.
''' Changes are made as a user would, through scroll bars, text boxes, grid edits and buttons, and
''' most tests save the curve to a .fvu file, switch mode and reopen it. The round trip shows that
''' the file keeps what the form shows. The charts are checked with Assert.Same, so they must show
''' the curve's own result arrays.
''' </summary>
Public Class ModosTests

    <Fact>
    Public Sub Grafica_CurvaPorParametrosQueSeGuardaYSeAbreDibujada()
        Dim carpeta As String = CarpetaTemporal()
        Using f As Formulario = AbreFormulario()
            f.ToolStripButton_grafica.PerformClick()
            ' Index 0 of the hazard combo is the earthquake curve, and index 1 is flooding, as the
            ' puntos test shows.
            f.ComboAmenaza.SelectedIndex = 0
            ' The mean bar works in hundredths: 60 becomes the 0.6 read back after reopening.
            Desplaza(f.HScrollBar_vul_miu_fis, 60)
            Escribe(f.TextBox_vul_beta_fis, "4")
            Dim curva As CurvaVul = CurvaDe(f)
            Assert.Equal(CurvaVul.Tipo_Curva.Vulnerabilidad_1, curva.TipoCurva)
            ' Half of the maximum, 100 %, at the mean 0.6: the 7th point.
            Assert.Equal(0.5, curva.result("curva_vulnerabilidad_fis")(6, 1), 3)
            ' Same, not Equal: the chart is handed the curve's own array.
            Assert.Same(curva.result("curva_vulnerabilidad_fis"), f.GraficaVul.ChartData)
            f.ToolStripButton_Vul_Hum.PerformClick()
            Assert.True(f.GroupBox_vul_hum.Visible And Not f.GroupBox_vul_fis.Visible)
            Assert.Same(curva.result("curva_vulnerabilidad_hum"), f.GraficaVul.ChartData)
            f.ToolStripButton_Vul_Fis.PerformClick()
            ' The file is written while the physical view is shown; pressing the mode button again
            ' before opening makes the reopened values come from the file.
            Guarda(f, Path.Combine(carpeta, "grafica.fvu"))
            f.ToolStripButton_grafica.PerformClick()

            Abre(f, carpeta, "grafica.fvu")
            Assert.Equal("0.6", f.TextBox_vul_miu_fis.Text)
            Assert.Same(CurvaDe(f).result("curva_vulnerabilidad_fis"), f.GraficaVul.ChartData)
            Assert.Equal(0.5, CurvaDe(f).result("curva_vulnerabilidad_fis")(6, 1), 3)
        End Using
    End Sub

    <Fact>
    Public Sub Grafica_InundacionSinParametrosDeInundacionCambiaSusPuntos()
        Using f As Formulario = AbreFormulario()
            f.ToolStripButton_grafica.PerformClick()
            f.ComboAmenaza.SelectedIndex = 1
            Desplaza(f.HScrollBar_vul_miu_fis, 60)
            Escribe(f.TextBox_NoPuntos, "20")
            ' With 20 points the result table has rows 0 to 19, even though no flood parameters
            ' were set.
            Assert.Equal(19, UBound(CurvaDe(f).result("curva_vulnerabilidad_fis")))
        End Using
    End Sub

    <Fact>
    Public Sub Puntos_TablaAjustesYArchivoDeInundacion()
        Dim carpeta As String = CarpetaTemporal()
        Using f As Formulario = AbreFormulario()
            f.ToolStripButton_puntos.PerformClick()
            f.ComboAmenaza.SelectedIndex = 1
            Assert.Equal(CurvaVul.Tipo_Curva.Por_puntos, CurvaDe(f).TipoCurva)
            Assert.True(f.GroupBox_vul_puntos.Visible And f.GroupBox_Ajusta.Visible)
            ' 5 rows with an intensity step of 0.5, so the table covers intensities 0, 0.5, 1.0,
            ' 1.5 and 2.0.
            Escribe(f.TextBox_vul_puntos_NoPuntos, "5")
            Escribe(f.TextBox_vul_puntos_deltaInt, "0.5")
            Dim fis(,) As Single = CurvaDe(f).result("Curv_Vul_Fis")
            ' Row 2 of a new table: intensity 2·0.5, damage 1/5, deviation half of that.
            Assert.Equal({1.0!, 0.2!, 0.1!}, {fis(2, 0), fis(2, 1), fis(2, 3)})
            ' Grid edits reach the curve only when Enter is pressed in the grid.
            f.DataGridView_vul_puntos_fis.Rows(0).Cells(0).Value = 0.2
            f.DataGridView_vul_puntos_fis.Rows(2).Cells(1).Value = 0.6
            Invoca(f.DataGridView_vul_puntos_fis, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(0.6!, CurvaDe(f).result("Curv_Vul_Fis")(2, 1))
            ' Tab 1 holds the human table; editing it also moves the chart to Curv_Vul_Hum.
            f.TabControl_Vul_puntos.SelectedIndex = 1
            f.DataGridView_vul_puntos_hum.Rows(2).Cells(1).Value = 0.3
            Invoca(f.DataGridView_vul_puntos_hum, "OnKeyDown", New KeyEventArgs(Keys.Enter))
            Assert.Equal(0.3!, CurvaDe(f).result("Curv_Vul_Hum")(2, 1))
            Assert.Same(CurvaDe(f).result("Curv_Vul_Hum"), f.GraficaVul.ChartData)
            f.TabControl_Vul_puntos.SelectedIndex = 0

            ' Picks point 3 for the adjusting bars; the damage bar then works in thousandths, so
            ' 700 gives 0.7.
            Desplaza(f.HScrollBar_Ajuste_punto, 3)
            ' The intensity bar works in hundredths from the first point's 0.2.
            Assert.Equal(20, f.HScrollBar_Ajusta_int.Minimum)
            Desplaza(f.VScrollBar_Ajusta_daño, 700)
            Assert.Equal(0.7!, CurvaDe(f).result("Curv_Vul_Fis")(3, 1))
            ' The adjustment is written back into the grid as well as the curve.
            Assert.Equal("0.7", f.DataGridView_vul_puntos_fis.Rows(3).Cells(1).Value.ToString)
            f.Button_Ajuste_desv.PerformClick()
            Dim ajustada(,) As Single = CurvaDe(f).result("Curv_Vul_Fis")
            ' Each deviation comes from its point's damage relative to the last point's damage:
            ' for row 2 that is 0.6 / damage of row 4, passed through Cal_Sigma with the physical
            ' sigma parameter.
            Assert.Equal(CurvaDe(f).Cal_Sigma(0.6 / ajustada(4, 1), CurvaDe(f).Param_Sigma_fis), ajustada(2, 3))
            ' Turning the check box on and back off must hide the adjusting group.
            f.CheckBox_Ajusta.Checked = True
            f.CheckBox_Ajusta.Checked = False
            Assert.False(f.GroupBox_Ajusta.Visible)

            Guarda(f, Path.Combine(carpeta, "puntos.fvu"))
            f.ToolStripButton_puntos.PerformClick()
            Abre(f, carpeta, "puntos.fvu")
            ' The hazard type, the row count and the adjusted 0.7 all survive the save and reopen.
            Assert.Equal(CurvaVul.Tipo_Amenaza.Inundacion, CurvaDe(f).TipoAmenaza)
            Assert.Equal(5, f.DataGridView_vul_puntos_fis.Rows.Count)
            Assert.Equal("0.7", f.DataGridView_vul_puntos_fis.Rows(3).Cells(1).Value.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Ponderar_SumaPonderadaOMensajeSiNoCoinciden()
        Dim carpeta As String = CarpetaTemporal()
        Using f As Formulario = AbreFormulario()
            ' Ponderar clears the code level that an earthquake curve left chosen.
            EligeCurva(f, 0, "MR_3P")
            ' a.fvu and b.fvu share hazard index 2, while c.fvu uses index 1; this is the case
            ' that produces the intensity mismatch message below.
            EligeCurva(f, 2, "AD_1P")
            Guarda(f, Path.Combine(carpeta, "a.fvu"))
            EligeCurva(f, 2, "PCR_6P")
            Guarda(f, Path.Combine(carpeta, "b.fvu"))
            EligeCurva(f, 1, "MR_3P")
            Guarda(f, Path.Combine(carpeta, "c.fvu"))

            f.ToolStripButton_pondera.PerformClick()
            Escribe(f.TextBoxDir, carpeta)
            ' Calcular, accepting the name it asks for the weighted curve.
            Dim calcula As Action = Sub() ConDialogo(Sub() f.Button_Pond_Calc.PerformClick(), Function(d)
                                                                                                d.AcceptButton.PerformClick()
                                                                                                Return d.Text
                                                                                            End Function)
            ' With fewer than two files there is nothing to weigh.
            Dim antes As CurvaVul = CurvaDe(f)
            calcula()
            ' No new curve was made, so the form still holds the very same object.
            Assert.Same(antes, CurvaDe(f))
            For Each archivo As String In {"a.fvu", "b.fvu", "c.fvu"}
                ' Choosing a file and clicking this list adds it to the list of files to weigh.
                f.ListBox7.SelectedItem = archivo
                Pulsa(f.ListBox7)
            Next
            Assert.Equal(3, f.ListBox_Archivos.Items.Count)
            Dim mensaje As String = ConDialogo(Sub() f.Button_Pond_Calc.PerformClick(),
                                               Function(d)
                                                   ' Mono's message box draws its text, kept in this field.
                                                   Dim texto As String = d.GetType.GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(d)
                                                   d.Close()
                                                   Return texto
                                               End Function)
            ' c.fvu does not share the intensity of the other two, so Calcular shows a message
            ' instead of weighing.
            Assert.Contains("no tiene la misma intensidad", mensaje)

            ' Index 2 is c.fvu, the third file added, so only the two files that agree remain.
            f.ListBox_Archivos.SelectedIndex = 2
            f.Button_Elimina_ArchPond.PerformClick()
            For i = 0 To 1
                f.ListBox_Archivos.SelectedIndex = i
                f.TextBox_Pond_Fact.Text = "0.5"
                ' A weight is committed when the text box loses focus, not when its text is set.
                Invoca(f.TextBox_Pond_Fact, "OnLostFocus", EventArgs.Empty)
            Next
            calcula()
            Dim ponderada As CurvaVul = CurvaDe(f)
            Dim b(,) As Single = ponderada.result("Curv_Vul_Fis")
            Assert.Same(b, f.GraficaVul.ChartData)
            Dim ca As New CurvaVul, cb As New CurvaVul
            Call New ArchivosASCII().Lee_archivo(ca, Path.Combine(carpeta, "a.fvu"))
            Call New ArchivosASCII().Lee_archivo(cb, Path.Combine(carpeta, "b.fvu"))
            ' At point 10 the weighted damage is 0.5·a + 0.5·b, read straight from the files, to 4
            ' decimals.
            Assert.Equal(0.5 * ca.result("Curv_Vul_Fis")(10, 1) + 0.5 * cb.result("Curv_Vul_Fis")(10, 1), b(10, 1), 4)
            Assert.Equal(CurvaVul.Tipo_Curva.Por_puntos, ponderada.TipoCurva)
            ' The human view is showing while saving, yet the physical table is what is read back;
            ' it matches to 3 decimals.
            f.ToolStripButton_Vul_Hum.PerformClick()
            Guarda(f, Path.Combine(carpeta, "ponderada.fvu"))
            Dim leida As New CurvaVul
            Call New ArchivosASCII().Lee_archivo(leida, Path.Combine(carpeta, "ponderada.fvu"))
            Assert.Equal(b(10, 1), leida.result("Curv_Vul_Fis")(10, 1), 3)
        End Using
    End Sub

    <Fact>
    Public Sub AcercaDe_MuestraElAcuerdoDeLicencia()
        Using f As Formulario = AbreFormulario()
            Dim texto As String = ConDialogo(Sub() Pulsa(f.ToolStripLabel_Acerca_de),
                                             Function(d)
                                                 ' The dialog is the license dialog; its OK button
                                                 ' closes it before its text is returned.
                                                 Dim acuerdo As Dialog1 = d
                                                 acuerdo.OK_Button.PerformClick()
                                                 Return acuerdo.RichTextBox1.Text
                                             End Function)
            Assert.Contains("ACUERDO DE LICENCIA", texto)
        End Using
    End Sub

End Class
