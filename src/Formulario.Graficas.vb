' Shows the results of the vulnerability calculations on the shared curva object and switches the
' form between its toolbar modes. Each hazard routine first runs its calculation on curva, then
' sends either the physical or the human result series to the GraficaVul chart, depending on
' ToolStripButton_Vul_Fis. Most of these routines then copy curva's parameter collection back into
' text boxes and into scroll bars that hold the same values as scaled integers. The open and
' weighting toolbar handlers each toggle their own mode, disable the other modes, hide the
' parameter panels, replace curva with a fresh CurvaVul and blank both charts.
Partial Public Class Formulario

    ''' <summary>
    ''' Handles the generic vulnerability curve, where physical and human parameters live side by
    ''' side in the "param_vul" collection.
    ''' </summary>
    Private Sub Vulnerabilidad()

        ' Runs first because the chart series, the point count and every parameter copied below
        ' are all read from curva after this call.
        curva.Calc_Vulnerabilidad()
        ' The boxes show the curve's own points and step (an opened curve brings its own), since
        ' the next edit copies them back into the curve.
        TextBox_NoPuntos.Text = curva.NoPuntos
        TextBox_delta.Text = curva.delta
        ' IIf evaluates both arguments, so both result keys must exist even though only one is
        ' shown; a missing key makes Collection.Item throw.
        GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result.Item("curva_vulnerabilidad_fis"), curva.result.Item("curva_vulnerabilidad_hum"))
        GroupBox_grafica_vul.Visible = True
        GraficaVul.DataGrid.ColumnLabel(1, 1) = "Valor esperado"
        GraficaVul.DataGrid.ColumnLabel(3, 1) = "Desviación"

        ' A ScrollBar throws if Value is set outside Minimum..Maximum, so the maxima are widened
        ' before the values are assigned further down. For example, a media_fis of 2.5 scales to
        ' 250, and the maximum becomes 260.
        If HScrollBar_vul_miu_fis.Maximum < curva.parametros.Item("param_vul").Item("media_fis") * 100 Then HScrollBar_vul_miu_fis.Maximum = curva.parametros.Item("param_vul").Item("media_fis") * 100 + 10
        If HScrollBar_vul_beta_fis.Maximum < curva.parametros.Item("param_vul").Item("desviacion_fis") * 10 Then HScrollBar_vul_beta_fis.Maximum = curva.parametros.Item("param_vul").Item("desviacion_fis") * 100 + 10

        If HScrollBar_vul_miu_hum.Maximum < curva.parametros.Item("param_vul").Item("media_hum") * 100 Then HScrollBar_vul_miu_hum.Maximum = curva.parametros.Item("param_vul").Item("media_hum") * 100 + 10
        If HScrollBar_vul_beta_hum.Maximum < curva.parametros.Item("param_vul").Item("desviacion_hum") * 10 Then HScrollBar_vul_beta_hum.Maximum = curva.parametros.Item("param_vul").Item("desviacion_hum") * 100 + 10

        TextBox_vul_max_fis.Text = curva.parametros.Item("param_vul").item("daño_fis_max")
        HScrollBar_vul_max_fis.Value = curva.parametros.Item("param_vul").Item("daño_fis_max")
        TextBox_vul_miu_fis.Text = curva.parametros.Item("param_vul").item("media_fis")
        ' Scroll bars hold integers, so the mean is stored times 100 and the deviation times 10.
        ' For example, media_fis 0.35 becomes 35, and desviacion_fis 0.6 becomes 6.
        HScrollBar_vul_miu_fis.Value = curva.parametros.Item("param_vul").Item("media_fis") * 100
        TextBox_vul_beta_fis.Text = curva.parametros.Item("param_vul").item("desviacion_fis")
        HScrollBar_vul_beta_fis.Value = curva.parametros.Item("param_vul").Item("desviacion_fis") * 10

        TextBox_vul_max_hum.Text = curva.parametros.Item("param_vul").item("daño_hum_max")
        HScrollBar_vul_max_hum.Value = curva.parametros.Item("param_vul").Item("daño_hum_max")
        TextBox_vul_miu_hum.Text = curva.parametros.Item("param_vul").item("media_hum")
        HScrollBar_vul_miu_hum.Value = curva.parametros.Item("param_vul").Item("media_hum") * 100
        TextBox_vul_beta_hum.Text = curva.parametros.Item("param_vul").item("desviacion_hum")
        HScrollBar_vul_beta_hum.Value = curva.parametros.Item("param_vul").Item("desviacion_hum") * 10

    End Sub

    ''' <summary>
    ''' Handles the flood curve, whose parameters sit in the "param_inunda" collection.
    ''' </summary>
    Private Sub inundacion()

        curva.Cal_Inundacion()
        ' No selection (-1+6) and index 0 (0+5) both give unit 5, and index 1 gives 6.
        curva.unidades = Combo_Inunda_unid.SelectedIndex + IIf(Combo_Inunda_unid.SelectedIndex = -1, 6, 5)
        TextBox_delta.Text = Math.Round(curva.delta, 3)
        ' Two separate If lines are used here instead of IIf, so only the series that is actually
        ' shown has to exist in result.
        If ToolStripButton_Vul_Fis.Checked Then GraficaVul.ChartData = curva.result.Item("vul_fis_inundacion")
        If Not ToolStripButton_Vul_Fis.Checked Then GraficaVul.ChartData = curva.result.Item("vul_hum_inundacion")
        GraficaVul.DataGrid.ColumnLabel(1, 1) = "Valor esperado"
        GraficaVul.DataGrid.ColumnLabel(3, 1) = "Desviación"
        GroupBox_grafica_vul.Visible = True

        ' The shared combos are seeded from the curve only on first display, and any selection
        ' already made is left alone.
        If ComboBox_Unidad.SelectedIndex = -1 Then
            ComboBox_Unidad.SelectedIndex = curva.unidades
            ComboBox_Intensidad.SelectedIndex = curva.intensidad
        End If

        Dim coleccion As Collection = curva.parametros.Item("param_inunda")

        ' Damage and victim fractions are shown as percentages. For example, 0.4 is shown as "40",
        ' and the scroll bar is then set from that text through implicit string-to-Integer
        ' conversion.
        TextBox_Inund_fis_max.Text = coleccion.Item("daño_fis_max") * 100
        HScrollBar_Inunda_fis_max.Value = TextBox_Inund_fis_max.Text
        TextBox_Inund_Npisos.Text = coleccion.Item("Npisos")

        TextBox_Inund_Dh.Text = coleccion.Item("Altura_entrepiso")
        TextBox_Inund_IntMed.Text = coleccion.Item("Int_daño")
        TextBox_Inund_DañoMed.Text = coleccion.Item("%_daño")
        TextBox_Inund_Curv.Text = coleccion.Item("Curv")

        ' Curvature is scaled by 10 for the scroll bar, so "1.5" becomes 15.
        HScrollBar_Inund_Curv.Value = TextBox_Inund_Curv.Text * 10

        TextBox_Inund_hum_max.Text = coleccion.Item("daño_hum_max") * 100
        HScrollBar_Inunda_hum_max.Value = TextBox_Inund_hum_max.Text
        TextBox_Inunda_ProfMed.Text = coleccion.Item("AM_Media")
        ' Mean depth is scaled by 100 and its deviation by 10, the same scaling the generic panel
        ' uses.
        HScrollBar_Inunda_AM_Med.Value = TextBox_Inunda_ProfMed.Text * 100
        TextBox_Inunda_desv.Text = coleccion.Item("AM_desv")
        HScrollBar_Inunda_AM_desv.Value = TextBox_Inunda_desv.Text * 10
        TextBox_Inunda_Vict.Text = coleccion.Item("%_victimas") * 100
        HScrollBar_Inunda_Vict.Value = TextBox_Inunda_Vict.Text

    End Sub

    ''' <summary>
    ''' Covers both wind and debris flow; curva.TipoAmenaza decides which unit combo and which
    ''' parameter panel are used.
    ''' </summary>
    Private Sub viento_flujo()

        curva.Cal_viento_flujo()
        ' Wind and debris flow each read their own unit combo. As with floods, no selection (-1+4)
        ' and index 0 (0+3) both give m_s, and index 1 gives km_h.
        curva.unidades = IIf(curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento, Combo_Viento_unid.SelectedIndex + IIf(Combo_Viento_unid.SelectedIndex = -1, 4, 3), Combo_Flujo_unid.SelectedIndex + IIf(Combo_Flujo_unid.SelectedIndex = -1, 4, 3))

        If ToolStripButton_Vul_Fis.Checked Then GraficaVul.ChartData = curva.result.Item("vul_fis_viento_flujo")
        If Not ToolStripButton_Vul_Fis.Checked Then GraficaVul.ChartData = curva.result.Item("vul_hum_viento_flujo")
        GroupBox_grafica_vul.Visible = True

        ' As with floods, the shared combos are filled from the curve only while nothing is
        ' selected, and their indices are the enum values. The unit goes first: the intensity
        ' combo's handler copies the unit combo into curva.unidades.
        If ComboBox_Unidad.SelectedIndex = -1 Then
            ComboBox_Unidad.SelectedIndex = curva.unidades
            ComboBox_Intensidad.SelectedIndex = curva.intensidad
        End If

        ' Both hazards share one parameter collection with the same keys. Only the destination
        ' boxes differ, while the injured and victim boxes are common to both.
        Dim coleccion As Collection = curva.parametros.Item("param_viento_flujo")

        If curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento Then

            TextBox_Viento_g.Text = coleccion.Item("int_daño_medio")
            TextBox_Viento_b.Text = coleccion.Item("desv")
            TextBox_Viento_ro.Text = coleccion.Item("Densidad_aire_flujo")
            TextBox_Viento_Curv.Text = coleccion.Item("desv")
            ' CSng parses the text just written, so the scroll bar gets the same value times 10.
            ' For example, "0.8" becomes 8.
            HScrollBar_Viento_Curv.Value = CSng(TextBox_Viento_Curv.Text) * 10
            ' Injured and victim fractions are shown as percentages, so 0.05 becomes "5" and the
            ' scroll bar gets 5.
            TextBox_FlujoViento_heridos.Text = coleccion.Item("%_heridos") * 100
            HScrollBar_FlujoViento_heridos.Value = CSng(TextBox_FlujoViento_heridos.Text)
            TextBox_FlujoViento_Victimas.Text = coleccion.Item("%_victimas") * 100
            HScrollBar_FlujoViento_Victimas.Value = CSng(TextBox_FlujoViento_Victimas.Text)

        Else

            TextBox_Flujo_g.Text = coleccion.Item("int_daño_medio")
            TextBox_Flujo_b.Text = coleccion.Item("desv")
            TextBox_Flujo_ro.Text = coleccion.Item("Densidad_aire_flujo")

            TextBox_Flujo_Curv.Text = coleccion.Item("desv")
            HScrollBar_Flujo_Curv.Value = CSng(TextBox_Flujo_Curv.Text) * 10

            TextBox_FlujoViento_heridos.Text = coleccion.Item("%_heridos") * 100
            HScrollBar_FlujoViento_heridos.Value = CSng(TextBox_FlujoViento_heridos.Text)

            TextBox_FlujoViento_Victimas.Text = coleccion.Item("%_victimas") * 100
            HScrollBar_FlujoViento_Victimas.Value = CSng(TextBox_FlujoViento_Victimas.Text)

        End If

    End Sub

    ''' <summary>
    ''' Volcanic ash only refreshes the chart; no parameter boxes or unit combos are touched.
    ''' </summary>
    Private Sub ceniza()

        ' This must run before the chart is set, because result is filled by the calculation.
        curva.Cal_tephra()

        If ToolStripButton_Vul_Fis.Checked Then GraficaVul.ChartData = curva.result.Item("vul_fis_tephra")
        If Not ToolStripButton_Vul_Fis.Checked Then GraficaVul.ChartData = curva.result.Item("vul_hum_tephra")
        GroupBox_grafica_vul.Visible = True

    End Sub

    ''' <summary>
    ''' Toggles open mode. While it is checked, the weighting, chart and points buttons are disabled
    ''' and only the file panel stays visible.
    ''' </summary>
    Private Sub Button_Abrir_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_abrir.Click

        ToolStripButton_abrir.Checked = Not ToolStripButton_abrir.Checked
        ToolStripButton_pondera.Enabled = Not ToolStripButton_abrir.Checked
        ToolStripButton_grafica.Enabled = Not ToolStripButton_abrir.Checked
        ToolStripButton_puntos.Enabled = Not ToolStripButton_abrir.Checked

        GroupBox_Arch_fvu.Visible = ToolStripButton_abrir.Checked
        GroupBoxSismo.Visible = False
        GroupBox_grafica_vul.Visible = False
        GroupBoxVul.Visible = False
        GroupBox_Inunda_fis.Visible = False
        GroupBox_Inunda_hum.Visible = False
        GroupBox_Tephra_fis.Visible = False
        GroupBox_Tephra_hum.Visible = False
        GroupBox_Viento_fis.Visible = False
        GroupBox_Flujos_fis.Visible = False
        GroupBox_FlujoViento_hum.Visible = False

        GroupBox_vul_puntos.Visible = False
        GroupBox_vul_fis.Visible = False
        GroupBox_vul_hum.Visible = False

        ' A new CurvaVul discards the current curve. The 2x2 zero matrix gives both charts a
        ' minimal empty dataset in place of the old series.
        curva = New CurvaVul()
        Dim Matriz(,) As Double = {{0, 0}, {0, 0}}
        GraficaVul.ChartData = Matriz
        GraficaCapa.ChartData = Matriz

        ComboAmenaza.SelectedIndex = -1
        ComboCurvas2.SelectedIndex = -1
        ComboCurvas.SelectedIndex = -1
        ListBox7.SelectedIndex = -1
        Nombre_Curva.Text = ""
        Desc_Curva.Text = ""
        Creador.Text = ""
        Proyecto.Text = ""
        ' The hazard combo was cleared just above, so the index test is false here and both curve
        ' combos end up disabled.
        ComboCurvas.Enabled = ToolStripButton_abrir.Checked And ComboAmenaza.SelectedIndex >= 0
        ComboCurvas2.Enabled = ToolStripButton_abrir.Checked And ComboAmenaza.SelectedIndex >= 0
        ComboAmenaza.Enabled = Not ToolStripButton_abrir.Checked

    End Sub
    ''' <summary>
    ''' Toggles weighting mode. It shows the chart, the file list, the file panel and the
    ''' vulnerability panel together, and it disables the other mode buttons.
    ''' </summary>
    Private Sub Button_Pondera_Curvas_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_pondera.Click

        ToolStripButton_pondera.Checked = Not ToolStripButton_pondera.Checked
        GroupBox_grafica_vul.Visible = ToolStripButton_pondera.Checked
        ' The chart group is moved to x = 429 pixels so it sits beside the file panels shown in
        ' this mode.
        GroupBox_grafica_vul.Left = 429

        ToolStripButton_abrir.Enabled = Not ToolStripButton_pondera.Checked
        ToolStripButton_grafica.Enabled = Not ToolStripButton_pondera.Checked
        ToolStripButton_puntos.Enabled = Not ToolStripButton_pondera.Checked

        GroupBox_List_Archivos.Visible = ToolStripButton_pondera.Checked
        GroupBox_Arch_fvu.Visible = ToolStripButton_pondera.Checked

        GroupBoxVul.Visible = ToolStripButton_pondera.Checked
        GroupBox_Inunda_fis.Visible = False
        GroupBox_Inunda_hum.Visible = False
        GroupBox_Tephra_fis.Visible = False
        GroupBox_Tephra_hum.Visible = False
        GroupBox_Viento_fis.Visible = False
        GroupBox_Flujos_fis.Visible = False
        GroupBox_FlujoViento_hum.Visible = False
        GroupBox_vul_puntos.Visible = False
        GroupBox_vul_fis.Visible = False
        GroupBox_vul_hum.Visible = False

        GroupBoxSismo.Visible = False

        ' These lines run before the hazard combo is cleared, so leaving weighting mode enables
        ' the curve combos only if a hazard was selected beforehand.
        ComboCurvas.Enabled = Not ToolStripButton_pondera.Checked And ComboAmenaza.SelectedIndex >= 0
        ComboCurvas2.Enabled = Not ToolStripButton_pondera.Checked And ComboAmenaza.SelectedIndex >= 0
        ComboAmenaza.Enabled = Not ToolStripButton_pondera.Checked

        curva = New CurvaVul()
        Dim Matriz(,) As Double = {{0, 0}, {0, 0}}
        GraficaVul.ChartData = Matriz
        GraficaCapa.ChartData = Matriz

        ComboAmenaza.SelectedIndex = -1
        ComboCurvas2.SelectedIndex = -1
        ComboCurvas.SelectedIndex = -1
        ' This mode resets the code-level combo, whereas open mode resets ListBox7.
        ComboCodeLevel.SelectedIndex = -1
        Nombre_Curva.Text = ""
        Desc_Curva.Text = ""
        Creador.Text = ""
        Proyecto.Text = ""

    End Sub
    ''' <summary>
    ''' End stops the process at once, so no Finally blocks, form-closing handlers or Dispose calls
    ''' run.
    ''' </summary>
    Private Sub Button_Cerrar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton_cerrar.Click

        End

    End Sub

End Class
