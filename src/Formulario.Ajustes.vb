' Takes edits from the curve form's scroll bars and text boxes, packs them into keyed Collections
' in curva.parametros or curva.result, and then calls a recompute routine (viento_flujo, ceniza,
' Vulnerabilidad or calcula_curva) so the chart follows the controls. Each update builds a fresh
' Collection and replaces the stored entry under the same key, so a complete set is stored every
' time, not a partial patch. Scroll handlers pass the pending e.NewValue because a bar's Value
' still holds the old position during Scroll. Text handlers act only on Enter, or also on losing
' focus for point count, delta and sigma. Point editing works on the array whose key
' nombre_curva_vul returns, edits it in place and stores it back before the chart is refreshed.
Partial Public Class Formulario

    ''' <summary>
    ''' With no arguments, every value is read from the text boxes. When called from a scroll bar,
    ''' the bar that moved contributes e.NewValue and the other bars their current Value. Intensity
    ''' and density always come from text. IIf evaluates both branches, so e must be given whenever
    ''' hsc is. CDbl throws on non-numeric text. For a threat other than wind or flow, an empty
    ''' Collection still replaces the stored entry.
    ''' </summary>
    Private Sub Actualiza_param_viento_flujo(Optional ByVal hsc As HScrollBar = Nothing, Optional ByVal e As ScrollEventArgs = Nothing)
        Dim param As New Collection

        Select Case curva.TipoAmenaza
            Case CurvaVul.Tipo_Amenaza.Viento
                param.Add(CDbl(TextBox_Viento_g.Text), "int_daño_medio")
                param.Add(CDbl(TextBox_Viento_ro.Text), "Densidad_aire_flujo")
                If IsNothing(hsc) Then
                    param.Add(CDbl(TextBox_Viento_b.Text), "desv")
                    ' The text boxes hold percentages, so "25" is stored as 0.25, the same value
                    ' the bar at position 25 gives on the scroll path.
                    param.Add(CDbl(TextBox_FlujoViento_heridos.Text) / 100, "%_heridos")
                    param.Add(CDbl(TextBox_FlujoViento_Victimas.Text) / 100, "%_victimas")
                Else
                    ' The curvature bar counts tenths and the percentage bars hundredths: a
                    ' curvature bar at 35 gives desv 3.5, a victims bar at 40 gives 0.4.
                    param.Add(IIf(hsc.Name = "HScrollBar_Viento_Curv", e.NewValue / 10, HScrollBar_Viento_Curv.Value / 10), "desv")
                    param.Add(IIf(hsc.Name = "HScrollBar_FlujoViento_heridos", e.NewValue / 100, HScrollBar_FlujoViento_heridos.Value / 100), "%_heridos")
                    param.Add(IIf(hsc.Name = "HScrollBar_FlujoViento_Victimas", e.NewValue / 100, HScrollBar_FlujoViento_Victimas.Value / 100), "%_victimas")
                End If
            Case CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos
                param.Add(CDbl(TextBox_Flujo_g.Text), "int_daño_medio")
                param.Add(CDbl(TextBox_Flujo_ro.Text), "Densidad_aire_flujo")
                If IsNothing(hsc) Then
                    param.Add(CDbl(TextBox_Flujo_b.Text), "desv")
                    param.Add(CDbl(TextBox_FlujoViento_heridos.Text) / 100, "%_heridos")
                    param.Add(CDbl(TextBox_FlujoViento_Victimas.Text) / 100, "%_victimas")
                Else
                    param.Add(IIf(hsc.Name = "HScrollBar_Flujo_Curv", e.NewValue / 10, HScrollBar_Flujo_Curv.Value / 10), "desv")
                    param.Add(IIf(hsc.Name = "HScrollBar_FlujoViento_heridos", e.NewValue / 100, HScrollBar_FlujoViento_heridos.Value / 100), "%_heridos")
                    param.Add(IIf(hsc.Name = "HScrollBar_FlujoViento_Victimas", e.NewValue / 100, HScrollBar_FlujoViento_Victimas.Value / 100), "%_victimas")
                End If
        End Select

        ' Collection.Add throws on a key that already exists, so the old set must be removed
        ' first.
        If curva.parametros.Contains("param_viento_flujo") Then
            curva.parametros.Remove("param_viento_flujo")
        End If
        curva.parametros.Add(param, "param_viento_flujo")

        ' Runs only after the new set is stored, so it sees the values just built.
        viento_flujo()

    End Sub

    ''' <summary>
    ''' The event arguments are ignored, and Actualiza_param_tephra reads only text boxes, so
    ''' scrolling these bars recomputes with the current text values.
    ''' </summary>
    Private Sub HScrollBar_Tephra_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_Tephra_Ocup.Scroll, HScrollBar_Tephra_Herid.Scroll, HScrollBar_Tephra_Vict.Scroll
        Actualiza_param_tephra()
    End Sub

    Private Sub parametros_Tephra_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_Tephra_CargaDiseño.KeyDown, TextBox_Tephra_b.KeyDown, TextBox_Tephra_g.KeyDown, TextBox_Tephra_ro.KeyDown
        If e.KeyValue <> Keys.Enter Then Exit Sub
        Actualiza_param_tephra()
    End Sub

    ''' <summary>
    ''' All four values are taken from text unscaled and replace the whole "param_ceniza" entry
    ''' before ceniza runs.
    ''' </summary>
    Private Sub Actualiza_param_tephra()
        Dim param As New Collection
        param.Add(CDbl(TextBox_Tephra_CargaDiseño.Text), "carga_diseño")
        param.Add(CDbl(TextBox_Tephra_b.Text), "desv")
        param.Add(CDbl(TextBox_Tephra_g.Text), "int_daño_medio")
        param.Add(CDbl(TextBox_Tephra_ro.Text), "densidad")
        If curva.parametros.Contains("param_ceniza") Then
            curva.parametros.Remove("param_ceniza")
        End If
        curva.parametros.Add(param, "param_ceniza")
        ceniza()
    End Sub

    ''' <summary>
    ''' Mean and deviation bars get their Maximum raised so 100 units of headroom stay above the new
    ''' position. For example, NewValue 450 with Maximum 500 gives Maximum 550. The two max bars are
    ''' never grown.
    ''' </summary>
    Private Sub HScrollBar_vul_miu_fis_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_vul_beta_fis.Scroll, HScrollBar_vul_max_fis.Scroll, HScrollBar_vul_miu_fis.Scroll, HScrollBar_vul_max_hum.Scroll, HScrollBar_vul_miu_hum.Scroll, HScrollBar_vul_beta_hum.Scroll
        Dim hsc As HScrollBar = sender
        If hsc.Name = "HScrollBar_vul_miu_fis" And HScrollBar_vul_miu_fis.Maximum < e.NewValue + 100 Then HScrollBar_vul_miu_fis.Maximum = e.NewValue + 100
        If hsc.Name = "HScrollBar_vul_beta_fis" And HScrollBar_vul_beta_fis.Maximum < e.NewValue + 100 Then HScrollBar_vul_beta_fis.Maximum = e.NewValue + 100
        If hsc.Name = "HScrollBar_vul_miu_hum" And HScrollBar_vul_miu_hum.Maximum < e.NewValue + 100 Then HScrollBar_vul_miu_hum.Maximum = e.NewValue + 100
        If hsc.Name = "HScrollBar_vul_beta_hum" And HScrollBar_vul_beta_hum.Maximum < e.NewValue + 100 Then HScrollBar_vul_beta_hum.Maximum = e.NewValue + 100
        actualiza_Vulnerabilidad(hsc, e.NewValue)
    End Sub

    ''' <summary>
    ''' Text is converted to bar units: a mean ×100, a deviation ×10. A mean of "2.5" becomes 250,
    ''' and if Maximum is below that it becomes 259. Only Maximum changes here; the bar's Value is
    ''' not set. The Double passes to an Integer parameter and is rounded, so "1.234" gives 123.
    ''' </summary>
    Private Sub TextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_vul_beta_fis.KeyDown, TextBox_vul_miu_fis.KeyDown, TextBox_vul_beta_hum.KeyDown, TextBox_vul_miu_hum.KeyDown
        If e.KeyValue <> Keys.Enter Then Exit Sub
        Dim param As New Collection
        Select Case sender.name
            Case "TextBox_vul_miu_fis"
                If HScrollBar_vul_miu_fis.Maximum < CDbl(TextBox_vul_miu_fis.Text) * 100 Then HScrollBar_vul_miu_fis.Maximum = CDbl(TextBox_vul_miu_fis.Text) * 100 + 9
                actualiza_Vulnerabilidad(HScrollBar_vul_miu_fis, CDbl(TextBox_vul_miu_fis.Text) * 100)
            Case "TextBox_vul_miu_hum"
                If HScrollBar_vul_miu_hum.Maximum < CDbl(TextBox_vul_miu_hum.Text) * 100 Then HScrollBar_vul_miu_hum.Maximum = CDbl(TextBox_vul_miu_hum.Text) * 100 + 9
                actualiza_Vulnerabilidad(HScrollBar_vul_miu_hum, CDbl(TextBox_vul_miu_hum.Text) * 100)
            Case "TextBox_vul_beta_fis"
                If HScrollBar_vul_beta_fis.Maximum < CDbl(TextBox_vul_beta_fis.Text) * 10 Then HScrollBar_vul_beta_fis.Maximum = CDbl(TextBox_vul_beta_fis.Text) * 10 + 9
                actualiza_Vulnerabilidad(HScrollBar_vul_beta_fis, CDbl(TextBox_vul_beta_fis.Text) * 10)
            Case "TextBox_vul_beta_hum"
                If HScrollBar_vul_beta_hum.Maximum < CDbl(TextBox_vul_beta_hum.Text) * 10 Then HScrollBar_vul_beta_hum.Maximum = CDbl(TextBox_vul_beta_hum.Text) * 10 + 9
                actualiza_Vulnerabilidad(HScrollBar_vul_beta_hum, CDbl(TextBox_vul_beta_hum.Text) * 10)
        End Select

    End Sub

    ''' <summary>
    ''' Builds all six vulnerability parameters. The bar named by hsc gives e scaled: a max is
    ''' unscaled, a mean is /100, a deviation is /10. The other five are read from their text boxes.
    ''' For example, hsc HScrollBar_vul_miu_fis with e 250 stores media_fis 2.5. IIf returns Object,
    ''' so the values are stored boxed.
    ''' </summary>
    Private Sub actualiza_Vulnerabilidad(ByRef hsc As HScrollBar, ByVal e As Integer)
        Dim param As New Collection

        param.Add(IIf(hsc.Name = "HScrollBar_vul_max_fis", e, CSng(TextBox_vul_max_fis.Text)), "daño_fis_max")
        param.Add(IIf(hsc.Name = "HScrollBar_vul_miu_fis", e / 100, CSng(TextBox_vul_miu_fis.Text)), "media_fis")
        param.Add(IIf(hsc.Name = "HScrollBar_vul_beta_fis", e / 10, CSng(TextBox_vul_beta_fis.Text)), "desviacion_fis")
        param.Add(IIf(hsc.Name = "HScrollBar_vul_max_hum", e, CSng(TextBox_vul_max_hum.Text)), "daño_hum_max")
        param.Add(IIf(hsc.Name = "HScrollBar_vul_miu_hum", e / 100, CSng(TextBox_vul_miu_hum.Text)), "media_hum")
        param.Add(IIf(hsc.Name = "HScrollBar_vul_beta_hum", e / 10, CSng(TextBox_vul_beta_hum.Text)), "desviacion_hum")

        If curva.parametros.Contains("param_vul") Then
            curva.parametros.Remove("param_vul")
        End If
        curva.parametros.Add(param, "param_vul")

        ' Point count and step are copied from text, with implicit conversion, so Vulnerabilidad
        ' uses the values currently on screen.
        curva.NoPuntos = TextBox_NoPuntos.Text
        curva.delta = TextBox_delta.Text
        Vulnerabilidad()
    End Sub

    ''' <summary>
    ''' Returns the curva.result key of the curve on show. Physical or human is chosen by the
    ''' toolbar button, or by the tab index for point curves. Returns "" when the threat type
    ''' matches no case.
    ''' </summary>
    Private Function nombre_curva_vul() As String
        Dim tcurva As String = ""
        Select Case curva.TipoCurva
            Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Vulnerabilidad_2
                tcurva = IIf(ToolStripButton_Vul_Fis.Checked, "curva_vulnerabilidad_fis", "curva_vulnerabilidad_hum")
            Case CurvaVul.Tipo_Curva.Por_puntos
                tcurva = IIf(TabControl_Vul_puntos.SelectedIndex = 0, "Curv_Vul_Fis", "Curv_Vul_Hum")
            Case Else
                Select Case curva.TipoAmenaza
                    Case CurvaVul.Tipo_Amenaza.Sismo
                        tcurva = IIf(ToolStripButton_Vul_Fis.Checked, "curva_capa_vulnerabilidad_fis", "curva_capa_vulnerabilidad_hum")
                    Case CurvaVul.Tipo_Amenaza.Inundacion
                        tcurva = IIf(ToolStripButton_Vul_Fis.Checked, "vul_fis_inundacion", "vul_hum_inundacion")
                    Case CurvaVul.Tipo_Amenaza.Viento, CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos
                        tcurva = IIf(ToolStripButton_Vul_Fis.Checked, "vul_fis_viento_flujo", "vul_hum_viento_flujo")
                    Case CurvaVul.Tipo_Amenaza.Lluvia_Cenizas
                        tcurva = IIf(ToolStripButton_Vul_Fis.Checked, "vul_fis_tephra", "vul_hum_tephra")
                End Select
        End Select
        Return tcurva
    End Function

    ''' <summary>
    ''' Order matters: fetch the array, edit it in place, store it back under the same key, then
    ''' show it. The array is then passed as sender with a synthesized Enter key, so that handler's
    ''' Enter path runs on the edited points.
    ''' </summary>
    Private Sub Ajusta_puntos(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles HScrollBar_Ajuste_punto.Scroll, HScrollBar_Ajusta_int.Scroll, VScrollBar_Ajusta_daño.Scroll
        Dim scr As ScrollBar = sender
        ' Ajusta_curva reads the bars' Value, which still holds the old position during Scroll.
        scr.Value = e.NewValue
        Dim tcurva As String = nombre_curva_vul()
        ' Arrays are references, so Ajusta_curva's edits land in this same array, which is then
        ' re-stored.
        Dim curva_vul(,) As Single = curva.result(tcurva)
        Ajusta_curva(curva_vul, scr)
        If curva.result.Contains(tcurva) Then
            curva.result.Remove(tcurva)
        End If
        curva.result.Add(curva_vul, tcurva)
        GraficaVul.ChartData = curva_vul

        TextBox_vul_puntos_KeyDown(curva_vul, New System.Windows.Forms.KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>
    ''' Rows are points. Column 0 is intensity, 1 is damage, 2 gets a second copy of intensity, and
    ''' 3 is sigma. The row is HScrollBar_Ajuste_punto.Value. The intensity bar counts hundredths
    ''' and spans the first to the last row, so intensities 0.1 to 2.0 give 10 to 200. The damage
    ''' bar counts thousandths, so 0.35 sits at 350.
    ''' </summary>
    Private Sub Ajusta_curva(ByRef curva_vul(,) As Single, ByVal sdr As Object)
        ' inicializa los Hscrolls
        HScrollBar_Ajusta_int.Minimum = curva_vul(0, 0) * 100
        HScrollBar_Ajusta_int.Maximum = curva_vul(UBound(curva_vul, 1), 0) * 100
        TextBox_Ajusta_int.Text = curva_vul(HScrollBar_Ajuste_punto.Value, 0)
        Dim miu_beta() As Single = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis, curva.Param_Sigma_hum)

        If sdr.Name = "VScrollBar_Ajusta_daño" Then
            curva_vul(HScrollBar_Ajuste_punto.Value, 1) = VScrollBar_Ajusta_daño.Value / 1000
            ' Sigma follows the new damage through Cal_Sigma, using the physical or human sigma
            ' parameters.
            curva_vul(HScrollBar_Ajuste_punto.Value, 3) = curva.Cal_Sigma(curva_vul(HScrollBar_Ajuste_punto.Value, 1), miu_beta)
        ElseIf sdr.Name = "HScrollBar_Ajusta_int" Then
            curva_vul(HScrollBar_Ajuste_punto.Value, 0) = HScrollBar_Ajusta_int.Value / 100
            curva_vul(HScrollBar_Ajuste_punto.Value, 2) = HScrollBar_Ajusta_int.Value / 100
        End If

        ' The bar that raised the event is not written back, because its Value was already set by
        ' the caller. The other bars are synced from the array.
        If sdr.name <> "HScrollBar_Ajusta_int" Then
            HScrollBar_Ajusta_int.Value = curva_vul(HScrollBar_Ajuste_punto.Value, 0) * 100
        End If
        TextBox_Ajusta_Daño.Text = curva_vul(HScrollBar_Ajuste_punto.Value, 1)
        If sdr.Name <> "VScrollBar_Ajusta_daño" Then
            VScrollBar_Ajusta_daño.Value = curva_vul(HScrollBar_Ajuste_punto.Value, 1) * 1000
        End If
        ' The point selector is reset to span every row, 0 to the last index.
        HScrollBar_Ajuste_punto.Minimum = 0
        HScrollBar_Ajuste_punto.Maximum = UBound(curva_vul, 1)
    End Sub

    ''' <summary>
    ''' Shows or hides the adjust panel and shifts the group boxes 80 px left when checked, or right
    ''' when unchecked. The shifts are relative to the current position, so the layout returns to
    ''' where it was only while each check is followed by an uncheck. TabCurva, by contrast, is set
    ''' to an absolute position.
    ''' </summary>
    Private Sub Check_ajusta(ByVal sender As Object, ByVal e As System.EventArgs) Handles CheckBox_Ajusta.CheckedChanged
        GroupBox_Ajusta.Visible = CheckBox_Ajusta.Checked

        TabCurva.Left = IIf(CheckBox_Ajusta.Checked And ToolStripButton_Vul_Fis.Checked, 10, 100)
        GroupBox_Sismo_hum.Left = GroupBox_Sismo_hum.Location.X + IIf(CheckBox_Ajusta.Checked, -80, 80)
        GroupBox_Inunda_fis.Left = GroupBox_Inunda_fis.Location.X + IIf(CheckBox_Ajusta.Checked, -80, 80)
        GroupBox_Inunda_hum.Left = GroupBox_Inunda_hum.Location.X + IIf(CheckBox_Ajusta.Checked, -80, 80)
        GroupBox_Flujos_fis.Left = GroupBox_Flujos_fis.Location.X + IIf(CheckBox_Ajusta.Checked, -80, 80)
        GroupBox_Viento_fis.Left = GroupBox_Viento_fis.Location.X + IIf(CheckBox_Ajusta.Checked, -80, 80)
        GroupBox_FlujoViento_hum.Left = GroupBox_FlujoViento_hum.Location.X + IIf(CheckBox_Ajusta.Checked, -80, 80)
        If Not ToolStripButton_Vul_Fis.Checked Then
            GroupBox_Ajusta.Left = GroupBox_Ajusta.Location.X + IIf(CheckBox_Ajusta.Checked, -130, 130)
            GroupBox_Ajusta.Top = GroupBox_Ajusta.Location.Y + IIf(CheckBox_Ajusta.Checked, -8, 8)
        End If

    End Sub

    ''' <summary>
    ''' Recomputes sigma for every point of the curve on show, then stores the array back and
    ''' redraws it.
    ''' </summary>
    Private Sub Ajusta_desv(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button_Ajuste_desv.Click
        Dim tcurva As String = nombre_curva_vul()
        Dim curva_vul(,) As Single = curva.result(tcurva)
        Ajusta_desv_curva(curva_vul)
        If curva.result.Contains(tcurva) Then
            curva.result.Remove(tcurva)
        End If
        curva.result.Add(curva_vul, tcurva)
        GraficaVul.ChartData = curva_vul
    End Sub

    ''' <summary>
    ''' Each point's damage is divided by the last row's damage before Cal_Sigma. With a last damage
    ''' of 0.8, a point at 0.4 passes 0.5. If the last damage is zero, Single division yields NaN or
    ''' Infinity instead of throwing.
    ''' </summary>
    Private Sub Ajusta_desv_curva(ByRef curva_vul(,) As Single)
        Dim miu_beta() As Single = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis, curva.Param_Sigma_hum)
        For i As Integer = 0 To UBound(curva_vul, 1)
            curva_vul(i, 3) = curva.Cal_Sigma(curva_vul(i, 1) / curva_vul(UBound(curva_vul, 1), 1), miu_beta)
        Next
    End Sub

    ''' <summary>
    ''' For a seismic capacity curve, a new index converts both stored curves through
    ''' cambia_intensidad. Setting SelectedIndex afterwards raises this event again, and the
    ''' comparison with curva.intensidad stops the recursion. For a seismic Vulnerabilidad_2 curve
    ''' nothing is recorded. Other threats only store the intensity and unit indices.
    ''' </summary>
    Private Sub Intensidad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Intensidad.SelectedIndexChanged
        Select Case curva.TipoAmenaza
            Case CurvaVul.Tipo_Amenaza.Sismo
                Select Case curva.TipoCurva
                    Case CurvaVul.Tipo_Curva.Capacidad
                        If ComboBox_Intensidad.SelectedIndex <> curva.intensidad Then
                            curva.cambia_intensidad(curva.result("curva_capa_vulnerabilidad_fis"), curva.result("curva_capa_vulnerabilidad_hum"), ComboBox_Intensidad.SelectedIndex)
                            GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result("curva_capa_vulnerabilidad_fis"), curva.result("curva_capa_vulnerabilidad_hum"))
                            ComboBox_Intensidad.SelectedIndex = curva.intensidad
                            ComboBox_Unidad.SelectedIndex = curva.unidades
                        End If
                    Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Por_puntos
                        curva.intensidad = ComboBox_Intensidad.SelectedIndex
                        curva.unidades = ComboBox_Unidad.SelectedIndex
                End Select
            Case Else
                curva.intensidad = ComboBox_Intensidad.SelectedIndex
                curva.unidades = ComboBox_Unidad.SelectedIndex
        End Select
    End Sub

    Private Sub Unidad_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox_Unidad.SelectedIndexChanged
        ' Only records the unit that Guardar writes; the curve is not converted.
        curva.unidades = ComboBox_Unidad.SelectedIndex
    End Sub

    ''' <summary>
    ''' Enter commits. Leaving the box commits again, so both together recompute twice.
    ''' </summary>
    Private Sub TextBox_Puntos_Sigma_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBox_NoPuntos.KeyDown, TextBox_delta.KeyDown, TextBox_SigmaE.KeyDown, TextBox_SigmaMax.KeyDown
        If e.KeyValue = Keys.Enter Then actualiza_Puntos_Sigma(sender)
    End Sub

    Private Sub TextBox_Puntos_Sigma_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextBox_NoPuntos.LostFocus, TextBox_delta.LostFocus, TextBox_SigmaE.LostFocus, TextBox_SigmaMax.LostFocus
        actualiza_Puntos_Sigma(sender)
    End Sub

    ''' <summary>
    ''' Puts the box's value into the curve and recomputes the curve on show. Before any curve is
    ''' computed, and for a curve by points, the value is only stored.
    ''' </summary>
    Private Sub actualiza_Puntos_Sigma(ByVal Tbox As TextBox)
        ' An empty box is ignored; any other non-numeric text makes the conversion throw.
        If Tbox.Text = "" Then Exit Sub
        Dim sigma() As Single = IIf(ToolStripButton_Vul_Fis.Checked, curva.Param_Sigma_fis, curva.Param_Sigma_hum)
        Select Case Tbox.Name
            Case "TextBox_NoPuntos"
                curva.NoPuntos = CInt(Tbox.Text)
            Case "TextBox_delta"
                curva.delta = CSng(Tbox.Text)
            Case "TextBox_SigmaE"
                ' Index 3 is set from the SigmaE box and index 4 from the SigmaMax box, in the
                ' physical or human array, whichever view is active.
                sigma(3) = CSng(Tbox.Text)
            Case "TextBox_SigmaMax"
                sigma(4) = CSng(Tbox.Text)
        End Select
        ' A Count of 0 means no curve has been computed yet, so there is nothing to redraw.
        If curva.result.Count = 0 Or curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos Then Exit Sub
        calcula_curva()
    End Sub

End Class
