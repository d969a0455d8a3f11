' Event handlers that copy values from the form's controls into the shared `curva` object and then
' trigger a recalculation. Enter in text boxes, scroll-bar moves and combo changes each rebuild a
' keyed Collection in `curva.parametros` (such as param_capa, param_sismo_hum, param_miranda or
' param_inunda) or in `curva.result`. Each handler removes any entry under the same key before
' adding the new one, then calls a routine such as calcula_curvas, Sismo_capacidad or inundacion.
' Selecting a curve reads the threat combo, point count and delta boxes. For earthquake curves,
' calculation waits until a code level is picked.
Partial Public Class Formulario


    ''' <summary>
    ''' Applies the chosen curve: it copies the threat type, point count and delta into curva, shows
    ''' the group boxes for that threat, and recalculates. CInt and CSng throw if either box is
    ''' empty or not numeric.
    ''' </summary>
    Private Sub Combo_Codigo_curva_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboCurvas2.SelectedIndexChanged

        If ComboCurvas2.SelectedIndex = -1 Then Exit Sub

        curva.IdCurva = ComboCurvas2.SelectedItem

        ' The threat enum value is the combo index plus one, so index 0 maps to value 1.
        curva.TipoAmenaza = ComboAmenaza.SelectedIndex + 1

        curva.NoPuntos = CInt(TextBox_NoPuntos.Text)
        curva.delta = CSng(TextBox_delta.Text)

        GroupBoxSismo.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo
        GroupBoxVul.Visible = curva.TipoAmenaza <> CurvaVul.Tipo_Amenaza.Sismo
        ' The graph box sits at 531 only when the first threat is selected and the
        ' physical-vulnerability button is checked; otherwise it sits at 431.
        GroupBox_grafica_vul.Left = IIf(ComboAmenaza.SelectedIndex = 0 And ToolStripButton_Vul_Fis.Checked, 531, 431)
        GroupBox_vul_puntos.Visible = False
        GroupBox_Inunda_fis.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Inundacion
        ' The physical-vulnerability box is shared by four threat types: pyroclastic flows, ash
        ' fall, wind and landslide.
        GroupBox_vul_fis.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos Or curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Lluvia_Cenizas Or curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento Or curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Deslizamiento

        ' The group boxes are already updated at this point. For earthquake with no code level
        ' chosen, focus moves to the code-level combo and no calculation runs.
        If curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo And ComboCodeLevel.SelectedIndex = -1 Then ComboCodeLevel.Focus() : Exit Sub

        calcula_curvas()

    End Sub
    ''' <summary>
    ''' Changing the threat resets intensity, units and curve type to -1 and clears their combos, so
    ''' choices made under another threat do not carry over.
    ''' </summary>
    Private Sub ComboAmenaza_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboAmenaza.SelectedIndexChanged

        If ComboAmenaza.SelectedIndex = -1 Then Exit Sub

        curva.TipoAmenaza = ComboAmenaza.SelectedIndex + 1
        curva.intensidad = -1
        curva.unidades = -1
        curva.TipoCurva = -1
        ComboBox_Intensidad.SelectedIndex = -1
        ComboBox_Unidad.SelectedIndex = -1


        If ToolStripButton_grafica.Checked Then
            curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1
        End If

        ' If both buttons are checked, this later assignment wins and the type is Por_puntos.
        If ToolStripButton_puntos.Checked Then
            curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos
        End If

        Label1_1.Visible = True
        ComboCurvas2.Visible = True
        ' Both curve combos are disabled while either the drawing or the by-points button is
        ' checked. ComboCurvas stays hidden and ComboCurvas2 is the one shown.
        ComboCurvas2.Enabled = Not (ToolStripButton_puntos.Checked Or ToolStripButton_grafica.Checked)
        ComboCurvas.Visible = False
        ComboCurvas.Enabled = Not (ToolStripButton_puntos.Checked Or ToolStripButton_grafica.Checked)

    End Sub
    ''' <summary>
    ''' Tab 0 shows the stored physical curve and tab 1 the human curve, only if that key exists in
    ''' curva.result. Other tabs leave the chart unchanged.
    ''' </summary>
    Private Sub TabControl_Vul_puntos_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles TabControl_Vul_puntos.SelectedIndexChanged

        Select Case TabControl_Vul_puntos.SelectedIndex
            Case 0
                If curva.result.Contains("Curv_Vul_Fis") Then GraficaVul.ChartData = curva.result("Curv_Vul_Fis")
            Case 1
                If curva.result.Contains("Curv_Vul_Hum") Then GraficaVul.ChartData = curva.result("Curv_Vul_Hum")
        End Select

    End Sub
    ''' <summary>
    ''' On Enter, both grids are resized to NoPuntos rows and may be filled with values. Four-column
    ''' arrays are then rebuilt from the grids and stored in curva.result. Nothing happens while
    ''' either the point-count box or the delta box is empty.
    ''' </summary>
    Private Sub TextBox_vul_puntos_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_vul_puntos_NoPuntos.KeyDown, TextBox_vul_puntos_deltaInt.KeyDown, DataGridView_vul_puntos_fis.KeyDown, DataGridView_vul_puntos_hum.KeyDown

        If e.KeyValue <> Keys.Enter Then Exit Sub
        If TextBox_vul_puntos_deltaInt.Text = "" Or TextBox_vul_puntos_NoPuntos.Text = "" Then Exit Sub

        curva.NoPuntos = CInt(TextBox_vul_puntos_NoPuntos.Text)
        curva.delta = CSng(TextBox_vul_puntos_deltaInt.Text)

        With DataGridView_vul_puntos_fis

            ' If either grid holds more rows than requested, rows are removed from the end.
            ' Otherwise rows are appended one at a time.
            If .Rows.Count > curva.NoPuntos Or DataGridView_vul_puntos_hum.Rows.Count > curva.NoPuntos Then

                Do While .Rows.Count <> curva.NoPuntos
                    .Rows.Remove(.Rows(.Rows.Count - 1))
                Loop

                Do While DataGridView_vul_puntos_hum.Rows.Count <> curva.NoPuntos
                    DataGridView_vul_puntos_hum.Rows.Remove(DataGridView_vul_puntos_hum.Rows(DataGridView_vul_puntos_hum.Rows.Count - 1))
                Loop

            Else
                Do While .Rows.Count <> curva.NoPuntos
                    .Rows.Add(1)
                Loop

                Do While DataGridView_vul_puntos_hum.Rows.Count <> curva.NoPuntos
                    DataGridView_vul_puntos_hum.Rows.Add(1)
                Loop

                ' The test compares types, not instances, so Enter in either text box regenerates
                ' default values in both grids. Example with delta 0.5 and 4 points, row 2: first
                ' column 1.0, second 1.0/4 = 0.25, third 0.125.
                If sender.GetType = TextBox_vul_puntos_deltaInt.GetType Then

                    For i = 0 To .Rows.Count - 1
                        DataGridView_vul_puntos_fis.Rows(i).Cells(0).Value = i * curva.delta
                        DataGridView_vul_puntos_hum.Rows(i).Cells(0).Value = i * curva.delta
                        DataGridView_vul_puntos_fis.Rows(i).Cells(1).Value = i * curva.delta / curva.NoPuntos
                        DataGridView_vul_puntos_hum.Rows(i).Cells(1).Value = i * curva.delta / curva.NoPuntos
                        DataGridView_vul_puntos_fis.Rows(i).Cells(2).Value = i * curva.delta / curva.NoPuntos / 2
                        DataGridView_vul_puntos_hum.Rows(i).Cells(2).Value = i * curva.delta / curva.NoPuntos / 2
                    Next

                ElseIf Not sender.Equals(DataGridView_vul_puntos_fis) And Not sender.Equals(DataGridView_vul_puntos_hum) Then
                    ' Here sender is the curve that Ajusta_puntos edited; Enter in either grid only
                    ' reads the grids below.
                    Select Case TabControl_Vul_puntos.SelectedIndex
                        Case 0
                            For i = 0 To .Rows.Count - 1
                                ' Here sender is indexed as a two-dimensional array. Array column
                                ' 2 is skipped because it only repeats column 0 (see the rebuild
                                ' below), so array column 3 goes into grid column 2.
                                DataGridView_vul_puntos_fis.Rows(i).Cells(0).Value = sender(i, 0)
                                DataGridView_vul_puntos_fis.Rows(i).Cells(1).Value = sender(i, 1)
                                DataGridView_vul_puntos_fis.Rows(i).Cells(2).Value = sender(i, 3)
                            Next
                        Case 1
                            For i = 0 To .Rows.Count - 1
                                DataGridView_vul_puntos_hum.Rows(i).Cells(0).Value = sender(i, 0)
                                DataGridView_vul_puntos_hum.Rows(i).Cells(1).Value = sender(i, 1)
                                DataGridView_vul_puntos_hum.Rows(i).Cells(2).Value = sender(i, 3)
                            Next
                    End Select

                End If
            End If

            ' Both arrays use the same layout: column 0 is grid column 0, column 1 is grid column
            ' 1, column 2 repeats grid column 0, and column 3 is grid column 2. The loop bound
            ' comes from the physical array, which relies on both grids having NoPuntos rows after
            ' the resizing above.
            Dim Cv_fis(.Rows.Count - 1, 3) As Single
            Dim Cv_hum(DataGridView_vul_puntos_hum.Rows.Count - 1, 3) As Single

            For i = 0 To UBound(Cv_fis)
                ' Cell values are converted implicitly to Single, and an empty cell (Nothing)
                ' becomes 0.
                Cv_fis(i, 0) = .Rows(i).Cells(0).Value
                Cv_fis(i, 1) = .Rows(i).Cells(1).Value
                Cv_fis(i, 2) = .Rows(i).Cells(0).Value
                Cv_fis(i, 3) = .Rows(i).Cells(2).Value

                Cv_hum(i, 0) = DataGridView_vul_puntos_hum.Rows(i).Cells(0).Value
                Cv_hum(i, 1) = DataGridView_vul_puntos_hum.Rows(i).Cells(1).Value
                Cv_hum(i, 2) = DataGridView_vul_puntos_hum.Rows(i).Cells(0).Value
                Cv_hum(i, 3) = DataGridView_vul_puntos_hum.Rows(i).Cells(2).Value
            Next

            ' Collection.Add throws on a duplicate key, so the old entry is removed first. The
            ' same remove-then-add pattern is used for every keyed entry in this class.
            If curva.result.Contains("Curv_Vul_Fis") Then curva.result.Remove("Curv_Vul_Fis")
            curva.result.Add(Cv_fis, "Curv_Vul_Fis")

            If curva.result.Contains("Curv_Vul_Hum") Then curva.result.Remove("Curv_Vul_Hum")
            curva.result.Add(Cv_hum, "Curv_Vul_Hum")

            ' The chart shows the array that matches the current tab: physical for tab 0, human
            ' otherwise.
            GraficaVul.ChartData = IIf(TabControl_Vul_puntos.SelectedIndex = 0, Cv_fis, Cv_hum)

        End With

    End Sub
    Private Sub TextBox_Pond_Fact_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TextBox_Pond_Fact.LostFocus

        With ListBox_Archivos

            ' With no entry selected there is no factor to replace. The text from the selected
            ' entry's first comma on is kept and the new factor replaces what came before it.
            If .SelectedIndex = -1 Then Exit Sub
            ' Example: entry "1.0,datos.txt" with "0.5" typed in the box becomes "0.5,datos.txt".
            .Items(.SelectedIndex) = TextBox_Pond_Fact.Text + .SelectedItem.ToString.Substring(.SelectedItem.ToString.IndexOf(","))

        End With

    End Sub


    ''' <summary>
    ''' One handler serves four text boxes and picks the curva property to update by control Name.
    ''' It runs on every keystroke, not only on Enter.
    ''' </summary>
    Private Sub Cambia_datos_curva(ByVal sender As Object, ByVal e As EventArgs) Handles Nombre_Curva.TextChanged, Desc_Curva.TextChanged, Creador.TextChanged, Proyecto.TextChanged

        Dim Tbox As TextBox = sender

        Select Case Tbox.Name
            Case "Nombre_Curva"
                curva.NombreCurva = Tbox.Text
            Case "Proyecto"
                curva.proyecto = Tbox.Text
            Case "Desc_Curva"
                curva.descripcion = Tbox.Text
            Case "Creador"
                curva.creador = Tbox.Text
        End Select

    End Sub

    '############################################################# sismo ################################################################

    Private Sub HScrollBar_Capa_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HScrollBar_Capa_Curvu.Scroll, HScrollBar_Capa_Curvp.Scroll

        ' The upper-capacity bar's Maximum is reset on every scroll event from either bar.
        HScrollBar_Capa_Curvp.Maximum = 1009
        ' During Scroll the moving bar's Value still holds the old position.
        sender.Value = e.NewValue

        ' Before a code level is chosen there is no param_capa to update.
        If Not curva.parametros.Contains("param_capa") Then Exit Sub
        ' Curv1 comes from the Curvp bar and Curv2 from the Curvu bar, each divided by 10; a value
        ' of 25 gives 2.5. Each key is removed and added again because Collection values cannot be
        ' replaced in place.
        curva.parametros("param_capa").Remove("Curv1")
        curva.parametros("param_capa").add(HScrollBar_Capa_Curvp.Value / 10, "Curv1")

        curva.parametros("param_capa").Remove("Curv2")
        curva.parametros("param_capa").add(HScrollBar_Capa_Curvu.Value / 10, "Curv2")

        Sismo_capacidad()

    End Sub

    ''' <summary>
    ''' The human-loss parameters are rebuilt from all four bars. The moving bar's value is taken
    ''' from e.NewValue, because its Value still holds the old position during Scroll.
    ''' </summary>
    Private Sub HScrollBar_Hum_Sismo_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HScrollBar_Hum_Sismo_med.Scroll, HScrollBar_Hum_Sismo_desv.Scroll, HScrollBar_Hum_Sismo_atrapados.Scroll, HScrollBar_Hum_Sismo_victimas.Scroll

        Dim hsc As HScrollBar = sender

        Dim param_Hum As New Collection

        ' Mean, trapped and victims are divided by 100 (a value of 50 gives 0.5), while deviation
        ' is divided by 10.
        param_Hum.Add(IIf(hsc.Name = "HScrollBar_Hum_Sismo_med", e.NewValue / 100, HScrollBar_Hum_Sismo_med.Value / 100), "FC_Media")
        param_Hum.Add(IIf(hsc.Name = "HScrollBar_Hum_Sismo_desv", e.NewValue / 10, HScrollBar_Hum_Sismo_desv.Value / 10), "FC_Desv")

        param_Hum.Add(IIf(hsc.Name = "HScrollBar_Hum_Sismo_atrapados", e.NewValue / 100, HScrollBar_Hum_Sismo_atrapados.Value / 100), "atrapados")
        param_Hum.Add(IIf(hsc.Name = "HScrollBar_Hum_Sismo_victimas", e.NewValue / 100, HScrollBar_Hum_Sismo_victimas.Value / 100), "victimas")


        If curva.parametros.Contains("param_sismo_hum") Then curva.parametros.Remove("param_sismo_hum")
        curva.parametros.Add(param_Hum, "param_sismo_hum")

        Sismo_capacidad()

    End Sub
    ''' <summary>
    ''' When a real control sends Enter, Te and m are first copied to the Miranda boxes and Miranda
    ''' is rerun, then param_capa is rebuilt. A Nothing sender skips both blocks and only reruns
    ''' Sismo_capacidad with the stored parameters.
    ''' </summary>
    Private Sub parametros_Capa_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_Capa_H.KeyDown, TextBox_Capa_Cs.KeyDown, TextBox_Capa_Te.KeyDown, TextBox_Capa_a1.KeyDown, TextBox_Capa_a2.KeyDown, TextBox_Capa_g.KeyDown, TextBox_Capa_l.KeyDown, TextBox_Capa_m.KeyDown, TextBox_Capa_Dp.KeyDown, TextBox_Capa_Du.KeyDown, TextBox_Capa_Dy.KeyDown

        If e.KeyValue <> Keys.Enter Then Exit Sub
        If Not IsNothing(sender) Then
            If sender.Equals(TextBox_Capa_Te) Then TextBox_Miranda_Te.Text = TextBox_Capa_Te.Text
            If sender.Equals(TextBox_Capa_m) Then TextBox_Miranda_miu.Text = TextBox_Capa_m.Text
            ' A Nothing sender and a synthetic Enter key let the call pass the Miranda handler's
            ' key check.
            TextBox_Miranda_KeyDown(Nothing, New KeyEventArgs(Keys.Enter))
        End If

        If Not IsNothing(sender) Then

            Dim param_capa As New Collection

            param_capa.Add(CDbl(TextBox_Capa_H.Text), "H")
            param_capa.Add(CDbl(TextBox_Capa_Cs.Text), "Cs")
            param_capa.Add(CDbl(TextBox_Capa_Te.Text), "Te")
            param_capa.Add(CDbl(TextBox_Capa_a1.Text), "a1")
            param_capa.Add(CDbl(TextBox_Capa_a2.Text), "a2")
            param_capa.Add(CDbl(TextBox_Capa_g.Text), "g")
            param_capa.Add(CDbl(TextBox_Capa_l.Text), "l")
            param_capa.Add(CDbl(TextBox_Capa_m.Text), "m")
            ' The key names differ from the box names: "Dp" takes TextBox_Capa_Sdp, while
            ' TextBox_Capa_Dp and TextBox_Capa_Du fill "Da_p" and "Da_u". TextBox_Capa_Sdp is not
            ' among the handled boxes, so Enter there does not trigger this handler.
            param_capa.Add(CDbl(TextBox_Capa_Sdp.Text), "Dp")
            param_capa.Add(CDbl(TextBox_Capa_Dp.Text), "Da_p")
            param_capa.Add(CDbl(TextBox_Capa_Du.Text), "Da_u")
            param_capa.Add(HScrollBar_Capa_Curvp.Value / 10, "Curv1")
            param_capa.Add(HScrollBar_Capa_Curvu.Value / 10, "Curv2")

            If curva.parametros.Contains("param_capa") Then curva.parametros.Remove("param_capa")
            curva.parametros.Add(param_capa, "param_capa")

        End If

        Sismo_capacidad()

    End Sub
    ''' <summary>
    ''' The action is chosen by the sender's Name through a late-bound call. The units combo and the
    ''' update button rerun capacity with the stored parameters; the restore button recalculates the
    ''' curves from scratch.
    ''' </summary>
    Private Sub ComboBox_Capa_und_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ComboBox_Capa_und.SelectedIndexChanged, Button_actualizar_Capa.Click, Button_actualiza_Capa_a_Orig.Click
        Select Case sender.name
            Case "ComboBox_Capa_und", "Button_actualizar_Capa"
                parametros_Capa_KeyDown(Nothing, New KeyEventArgs(Keys.Enter))
            Case "Button_actualiza_Capa_a_Orig"
                calcula_curvas()
        End Select
    End Sub

    ''' <summary>
    ''' The Miranda inputs are stored as raw text, not converted to numbers, and passed to
    ''' Metodo_Miranda, whose result is charted.
    ''' </summary>
    Private Sub TextBox_Miranda_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_Miranda_Npisos.KeyDown, TextBox_Miranda_AltPiso.KeyDown, TextBox_Miranda_alpha.KeyDown, TextBox_Miranda_a.KeyDown, TextBox_Miranda_Te.KeyDown, TextBox_Miranda_miu.KeyDown

        If e.KeyValue <> Keys.Enter Then Exit Sub

        Dim param_miranda As New Collection

        param_miranda.Add(TextBox_Miranda_Npisos.Text, "N_Pisos")
        param_miranda.Add(TextBox_Miranda_AltPiso.Text, "Dh")
        param_miranda.Add(TextBox_Miranda_alpha.Text, "M-alpha")
        param_miranda.Add(TextBox_Miranda_a.Text, "M-a")
        param_miranda.Add(TextBox_Miranda_Te.Text, "Te")
        param_miranda.Add(TextBox_Miranda_miu.Text, "m")


        If curva.parametros.Contains("param_miranda") Then curva.parametros.Remove("param_miranda")
        curva.parametros.Add(param_miranda, "param_miranda")
        Grafica_Miranda.ChartData = curva.Metodo_Miranda(curva.parametros("param_miranda"))

        ' Columns 1 and 3 of the chart's data grid are relabelled after new data is loaded, since
        ' loading data can replace the labels.
        Grafica_Miranda.DataGrid.ColumnLabel(1, 1) = "Deformación"
        Grafica_Miranda.DataGrid.ColumnLabel(3, 1) = "Deriva"

        ' b1, b2 and b3 are read back from the same collection that was passed in. This relies on
        ' Metodo_Miranda having added them; Collection.Item throws for a missing key.
        TextBox_Miranda_b1.Text = curva.parametros("param_miranda").Item("b1")
        TextBox_Miranda_b2.Text = curva.parametros("param_miranda").Item("b2")
        TextBox_Miranda_b3.Text = curva.parametros("param_miranda").Item("b3")

    End Sub

    '############################################################# sismo ################################################################


    ' ################################### vulnerabilidad por inundacion ####################################

    Private Sub HScrollBar_Inundacion_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HScrollBar_Inunda_fis_max.Scroll, HScrollBar_Inunda_hum_max.Scroll, HScrollBar_Inunda_AM_Med.Scroll, HScrollBar_Inunda_AM_desv.Scroll, HScrollBar_Inund_Curv.Scroll, HScrollBar_Inunda_Vict.Scroll
        ' The range grows by one whenever the thumb reaches Maximum minus 9. Example: Maximum 109
        ' and NewValue 100 give a new Maximum of 110, so dragging keeps extending the range.
        If e.NewValue + 9 = sender.Maximum Then
            sender.Maximum = e.NewValue + 10
        End If
        ' actualiza_parametros_Inundacion reads every bar's Value, which still holds the old
        ' position of the moving one during Scroll.
        sender.Value = e.NewValue
        actualiza_parametros_Inundacion()
    End Sub
    Private Sub parametros_Inundacion_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_Inund_fis_max.KeyDown, TextBox_Inund_hum_max.KeyDown, TextBox_Inund_IntMed.KeyDown, TextBox_Inund_DañoMed.KeyDown, TextBox_Inund_Dh.KeyDown, TextBox_Inund_Npisos.KeyDown
        If e.KeyValue = Keys.Enter Then actualiza_parametros_Inundacion()
    End Sub
    ''' <summary>
    ''' This routine also handles the units combo, which it can do because it takes no parameters.
    ''' It reads every bar and text box; CDbl throws on an empty box. Damage maxima, AM mean and
    ''' victims are divided by 100, while Curv and AM deviation are divided by 10.
    ''' </summary>
    Private Sub actualiza_parametros_Inundacion() Handles Combo_Inunda_unid.SelectedIndexChanged

        Dim param_inunda As New Collection

        param_inunda.Add(HScrollBar_Inunda_fis_max.Value / 100, "daño_fis_max")
        param_inunda.Add(CDbl(TextBox_Inund_Npisos.Text), "Npisos")
        param_inunda.Add(CDbl(TextBox_Inund_Dh.Text), "Altura_entrepiso")

        param_inunda.Add(CDbl(TextBox_Inund_IntMed.Text), "Int_daño")
        param_inunda.Add(CDbl(TextBox_Inund_DañoMed.Text), "%_daño")
        param_inunda.Add(HScrollBar_Inund_Curv.Value / 10, "Curv")

        param_inunda.Add(HScrollBar_Inunda_hum_max.Value / 100, "daño_hum_max")
        param_inunda.Add(HScrollBar_Inunda_AM_Med.Value / 100, "AM_Media")
        param_inunda.Add(HScrollBar_Inunda_AM_desv.Value / 10, "AM_desv")
        param_inunda.Add(HScrollBar_Inunda_Vict.Value / 100, "%_victimas")

        If curva.parametros.Contains("param_inunda") Then curva.parametros.Remove("param_inunda")
        curva.parametros.Add(param_inunda, "param_inunda")

        inundacion()
    End Sub

    ' ################################### vulnerabilidad por inundacion ####################################


    ' ################################### vulnerabilidad por viento ####################################

    Private Sub HScrollBar_Viento_Scroll(ByVal sender As Object, ByVal e As ScrollEventArgs) Handles HScrollBar_Flujo_Curv.Scroll, HScrollBar_Viento_Curv.Scroll, HScrollBar_FlujoViento_heridos.Scroll, HScrollBar_FlujoViento_Victimas.Scroll
        ' The range grows the same way as the flood bars, but Value is not set here. The bar and
        ' its event args go to the update routine instead.
        Dim hsc As HScrollBar = sender
        If e.NewValue + 9 = hsc.Maximum Then hsc.Maximum = e.NewValue + 10
        Actualiza_param_viento_flujo(hsc, e)
    End Sub
    Private Sub parametros_Viento_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles TextBox_Flujo_g.KeyDown, TextBox_Flujo_b.KeyDown, TextBox_Flujo_ro.KeyDown, TextBox_Viento_g.KeyDown, TextBox_Viento_b.KeyDown, TextBox_Viento_ro.KeyDown
        ' Enter in any of these boxes calls the update routine with no bar and no scroll event.
        If e.KeyValue = Keys.Enter Then Actualiza_param_viento_flujo(Nothing, Nothing)
    End Sub

    ' ################################### vulnerabilidad por viento ####################################


End Class
