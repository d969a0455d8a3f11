' Toolbar and button handlers for the vulnerability-curve form: they switch between chart and
' point entry, toggle the physical and human views, save the current curve, combine weighted curve
' files and move up one folder level. They all share the form's curva object: its TipoCurva,
' TipoAmenaza and result entries decide which group boxes are shown and which series goes to
' GraficaVul. Button_Puntos_Grafica_Click sets curva.TipoCurva, which Button_Vul_Fisica_Click
' later reads to pick a branch, so the mode must be chosen before the view is toggled. Weighting
' reads file paths and factors back out of the text of the ListBox_Archivos entries.
Partial Public Class Formulario

    Private Sub Button_Puntos_Grafica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_puntos.Click, ToolStripButton_grafica.Click
        ' The chart and points buttons exclude each other: checking one disables the other, and
        ' unchecking it enables the other again. sender.name is late-bound and is read from the
        ' control that raised the event.
        If sender.name = "ToolStripButton_grafica" Then
            ToolStripButton_grafica.Checked = Not ToolStripButton_grafica.Checked
            ToolStripButton_puntos.Enabled = Not ToolStripButton_grafica.Checked
            ' The second curve combo is usable only while the mode is on and a hazard is selected
            ' in ComboAmenaza.
            ComboCurvas2.Enabled = ToolStripButton_grafica.Checked And ComboAmenaza.SelectedIndex >= 0
        Else
            ToolStripButton_puntos.Checked = Not ToolStripButton_puntos.Checked
            ToolStripButton_grafica.Enabled = Not ToolStripButton_puntos.Checked

            ComboCurvas2.Enabled = ToolStripButton_puntos.Checked And ComboAmenaza.SelectedIndex >= 0
        End If
        ' Vulnerabilidad_1 sends Button_Vul_Fisica_Click to the chart branch and Por_puntos to the
        ' points-tab branch.
        curva.TipoCurva = IIf(ToolStripButton_grafica.Checked, CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Por_puntos)
        ' Opening and weighting are available only when neither entry mode is active.
        ToolStripButton_abrir.Enabled = Not (ToolStripButton_puntos.Checked Or ToolStripButton_grafica.Checked)
        ToolStripButton_pondera.Enabled = Not (ToolStripButton_puntos.Checked Or ToolStripButton_grafica.Checked)


        GroupBoxVul.Visible = ToolStripButton_grafica.Checked Or ToolStripButton_puntos.Checked
        GroupBoxSismo.Visible = False
        GroupBox_Inunda_fis.Visible = False
        GroupBox_Inunda_hum.Visible = False
        GroupBox_Tephra_fis.Visible = False
        GroupBox_Tephra_hum.Visible = False
        GroupBox_Viento_fis.Visible = False
        GroupBox_Flujos_fis.Visible = False
        GroupBox_FlujoViento_hum.Visible = False

        ' This box shows whenever chart mode is off, including when both modes are off.
        GroupBox_vul_puntos.Visible = Not ToolStripButton_grafica.Checked

        GroupBox_Ajusta.Visible = ToolStripButton_puntos.Checked

        GroupBox_Ajusta.Left = IIf(ToolStripButton_puntos.Checked, 844, 954)
        GroupBox_vul_fis.Visible = ToolStripButton_Vul_Fis.Checked And ToolStripButton_grafica.Checked
        GroupBox_vul_hum.Visible = ToolStripButton_Vul_Hum.Checked And ToolStripButton_grafica.Checked

        GroupBox_grafica_vul.Visible = ToolStripButton_grafica.Checked Or ToolStripButton_puntos.Checked
        GroupBox_grafica_vul.Left = 431
        If ToolStripButton_grafica.Checked Then
            ' With chart mode just switched on, this calls the scroll handler directly and passes
            ' the current value of HScrollBar_vul_miu_fis as if a small increment had happened.
            HScrollBar_vul_miu_fis_Scroll(HScrollBar_vul_beta_hum, New ScrollEventArgs(ScrollEventType.SmallIncrement, HScrollBar_vul_miu_fis.Value))
        End If


    End Sub


    Private Sub Button_Guardar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_guardar.Click
        Dim archivo As New ArchivosASCII
        Dim arc_pred As String
        ' Before any curve is computed there is nothing to write.
        If curva.result.Count = 0 Then Exit Sub
        ' The proposed name is the first letter of the hazard, "_", the curve name and the units
        ' in brackets, e.g. Sismo with name "muro" gives "S_muro(" followed by the units and ")".
        arc_pred = curva.TipoAmenaza.ToString().Substring(0, 1) & "_" & curva.NombreCurva & "(" & curva.unidades.ToString & ")"

        SaveFileDialog1.Filter = "Funciones de vulnerabilidad (*.fvu)|*.fvu"
        SaveFileDialog1.DefaultExt = "fvu"
        SaveFileDialog1.FileName = arc_pred
        SaveFileDialog1.InitialDirectory = TextBoxDir.Text
        SaveFileDialog1.ShowDialog()
        ' The dialog result isn't read. A cancelled dialog leaves FileName as the bare proposed
        ' name, so nothing is written. An accepted one returns a full path, which differs from it.
        If Not SaveFileDialog1.FileName = arc_pred Then
            archivo.Escribe_archivo(curva, SaveFileDialog1.FileName)
        End If

    End Sub

    Private Sub Button_Pond_Calc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Pond_Calc.Click
        ' Both arrays hold one slot per list entry. An empty list gives zero-length arrays,
        ' because the upper bound is -1.
        Dim factor(Me.ListBox_Archivos.Items.Count - 1) As Single
        Dim archivos(ListBox_Archivos.Items.Count - 1) As String
        Dim item_actual As String
        For i = 0 To UBound(archivos)
            item_actual = Me.ListBox_Archivos.Items(i)
            ' Each entry reads "factor,file,folder". The text after the second comma is joined to
            ' the text between the first and second commas, so "0.5,a.fvu,C:\d\" gives
            ' "C:\d\a.fvu".
            archivos(i) = item_actual.Substring(item_actual.IndexOf(",", item_actual.IndexOf(",") + 1) + 1) & item_actual.Substring(item_actual.IndexOf(",") + 1, item_actual.IndexOf(",", item_actual.IndexOf(",") + 1) - item_actual.IndexOf(",") - 1)
            ' The text before the first comma goes into a Single by implicit conversion. Text that
            ' isn't a number throws here.
            factor(i) = item_actual.Substring(0, item_actual.IndexOf(","))
        Next
        ' When the curves don't match the result is Nothing: curva and the chart keep what they had.
        Dim ponderada As CurvaVul = curva.Cal_Vul_Ponderada(archivos, factor)
        If Not IsNothing(ponderada) Then
            curva = ponderada
            ' After weighting, the chart shows the "Curv_Vul_Fis" series of the new curve.
            GraficaVul.ChartData = curva.result.Item("Curv_Vul_Fis")
        End If

    End Sub

    Private Sub Button_SubeNivel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_SubeNivel.Click
        ' Under Mono the program's folder is written with "/", which the lines below don't split at.
        TextBoxDir.Text = TextBoxDir.Text.Replace("/", "\")
        ' A root such as "C:\" (or an empty box) has no level above it and is kept as it is.
        If InStr(TextBoxDir.Text.TrimEnd("\"c), "\") = 0 Then Exit Sub
        ' Drops the last character (the trailing backslash), then keeps text up to the previous
        ' backslash, e.g. "C:\a\b\" gives "C:\a\".
        TextBoxDir.Text = Microsoft.VisualBasic.Left(TextBoxDir.Text, InStrRev(Microsoft.VisualBasic.Left(TextBoxDir.Text, Microsoft.VisualBasic.Len(TextBoxDir.Text) - 1), "\", , CompareMethod.Text))
        ' Once the path is shortened, the folder and .fvu file lists are rebuilt for the new
        ' folder.
        ListBox8.Items.Clear()
        ListBox8.Items.AddRange(listado.CargaListaDir(TextBoxDir.Text))
        ListBox7.Items.Clear()
        ListBox7.Items.AddRange(listado.CargaListaFiles(TextBoxDir.Text, "fvu"))

        ' The file list is disabled when its first item is the text "Lista Archivos *.fvu" rather
        ' than a file name.
        ListBox7.Enabled = ListBox7.Items(0) <> "Lista Archivos *.fvu"
    End Sub

    Private Sub Button_Elimina_ArchPond_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Elimina_ArchPond.Click
        If ListBox_Archivos.SelectedIndex < 0 Then
            Exit Sub
        Else
            ListBox_Archivos.Items.RemoveAt(ListBox_Archivos.SelectedIndex)
            ' Whatever entry gets selected, the factor and file boxes are emptied and the factor
            ' box is locked until another entry is picked.
            ListBox_Archivos.SelectedIndex = IIf(ListBox_Archivos.SelectedIndex < 0, -1, 0)
            TextBox_Pond_Fact.Text = ""
            TextBox_Pond_Archio.Text = ""
            TextBox_Pond_Fact.Enabled = False
        End If
    End Sub

    Private Sub Button_Vul_Fisica_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_Vul_Fis.Click, ToolStripButton_Vul_Hum.Click
        ' The physical and human buttons act as a radio pair. The clicked one becomes checked and
        ' disabled, and the other becomes unchecked and enabled.
        ToolStripButton_Vul_Fis.Checked = sender.name = "ToolStripButton_Vul_Fis"
        ToolStripButton_Vul_Fis.Enabled = sender.name <> "ToolStripButton_Vul_Fis"
        ToolStripButton_Vul_Hum.Checked = sender.name <> "ToolStripButton_Vul_Fis"
        ToolStripButton_Vul_Hum.Enabled = sender.name = "ToolStripButton_Vul_Fis"

        ' The earthquake physical panel needs four things at once: hazard Sismo, the physical
        ' view, no weighting and a curve type other than Por_puntos.
        GroupBoxSismo.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo And ToolStripButton_Vul_Fis.Checked And Not ToolStripButton_pondera.Checked And Not curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos
        ' The general box is hidden only for the physical view of an earthquake curve.
        GroupBoxVul.Visible = Not ToolStripButton_Vul_Fis.Checked Or Not curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo
        GroupBox_Inunda_fis.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Inundacion And ToolStripButton_Vul_Fis.Checked And Not curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos


        GroupBox_vul_fis.Visible = ToolStripButton_Vul_Fis.Checked And curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1

        GroupBox_Sismo_hum.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo And Not ToolStripButton_Vul_Fis.Checked And Not ToolStripButton_pondera.Checked And Not curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos
        GroupBox_Inunda_hum.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Inundacion And Not ToolStripButton_Vul_Fis.Checked And Not curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos

        GroupBox_vul_hum.Visible = ToolStripButton_Vul_Hum.Checked And curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1

        ' The chart moves right only for a physical Capacidad curve while weighting is off.
        GroupBox_grafica_vul.Left = IIf(curva.TipoCurva = CurvaVul.Tipo_Curva.Capacidad And ToolStripButton_Vul_Fis.Checked And Not ToolStripButton_pondera.Checked, 529, 449)
        ' The result key is chosen by curve type first. Any type other than the two Vulnerabilidad
        ' types and Por_puntos is then split by hazard.
        Select Case curva.TipoCurva
            Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Vulnerabilidad_2
                ' IIf evaluates both of its arguments, so the physical and the human entries are
                ' both read from curva.result whichever view is active.
                GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result.Item("curva_vulnerabilidad_fis"), curva.result.Item("curva_vulnerabilidad_hum"))
            Case CurvaVul.Tipo_Curva.Por_puntos
                ' In points mode no chart data is set. Tab 0 holds the physical points and tab 1
                ' the human ones.
                TabControl_Vul_puntos.SelectedIndex = IIf(ToolStripButton_Vul_Fis.Checked, 0, 1)
            Case Else
                Select Case curva.TipoAmenaza
                    Case CurvaVul.Tipo_Amenaza.Sismo
                        GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result.Item("curva_capa_vulnerabilidad_fis"), curva.result.Item("curva_capa_vulnerabilidad_hum"))
                    Case CurvaVul.Tipo_Amenaza.Inundacion
                        GroupBoxSismo.Visible = False
                        GroupBoxVul.Visible = True
                        GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result.Item("vul_fis_inundacion"), curva.result.Item("vul_hum_inundacion"))
                        ' Items 3 and 4 of the physical or human sigma parameters fill the SigmaE
                        ' and SigmaMax boxes.
                        TextBox_SigmaE.Text = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis(3), curva.Param_Sigma_hum(3))
                        TextBox_SigmaMax.Text = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis(4), curva.Param_Sigma_hum(4))
                    Case CurvaVul.Tipo_Amenaza.Viento
                        GroupBoxSismo.Visible = False
                        GroupBoxVul.Visible = True
                        GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result.Item("vul_fis_viento_flujo"), curva.result.Item("vul_hum_viento_flujo"))
                        TextBox_SigmaE.Text = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis(3), curva.Param_Sigma_hum(3))
                        TextBox_SigmaMax.Text = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis(4), curva.Param_Sigma_hum(4))
                End Select
        End Select
        ' Vul_Fis is enabled only when the human button was clicked. The human view therefore gets
        ' an auto-scaled victims axis, and the physical view a fixed 0 to 1 damage axis.
        If ToolStripButton_Vul_Fis.Enabled Then
            GraficaVul.Plot.Axis(VtChartLib6.VtChAxisId.VtChAxisIdY).ValueScale.Auto = True
            GraficaVul.Plot.Axis(VtChartLib6.VtChAxisId.VtChAxisIdY).AxisTitle.Text = "Vítimas [%ocupación]"
        Else
            GraficaVul.Plot.Axis(VtChartLib6.VtChAxisId.VtChAxisIdY).ValueScale.Auto = False
            GraficaVul.Plot.Axis(VtChartLib6.VtChAxisId.VtChAxisIdY).ValueScale.Minimum = 0
            GraficaVul.Plot.Axis(VtChartLib6.VtChAxisId.VtChAxisIdY).ValueScale.Maximum = 1
            GraficaVul.Plot.Axis(VtChartLib6.VtChAxisId.VtChAxisIdY).AxisTitle.Text = "Daño [%]"
        End If
        ' These relabel data-grid columns 1 and 3 as the expected value and the deviation.
        GraficaVul.DataGrid.ColumnLabel(1, 1) = "Valor esperado"
        GraficaVul.DataGrid.ColumnLabel(3, 1) = "Desviación"

    End Sub

    Private Sub ToolStripLabel_Acerca_de_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripLabel_Acerca_de.Click
        My.Forms.Dialog1.ShowDialog()
    End Sub

    Private Sub ToolStripButton_ayuda_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton_ayuda.Click
        ' This opens the help file named by hp.HelpNamespace at topic id "2000".
        Help.ShowHelp(Me, hp.HelpNamespace, HelpNavigator.TopicId, "2000")
    End Sub


End Class
