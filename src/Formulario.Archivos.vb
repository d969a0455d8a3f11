' Handles the form's file side: it attaches help topics to input controls, browses folders for
' curve files with the extension "fvu", and either loads a clicked file or adds it to a weighting
' list. The shared `curva` object carries the data: `Lee_archivo` fills it from disk, and then
' `Sismo_capacidad`, `Vulnerabilidad`, `inundacion` or `calcula_curvas` work from it while the
' handlers switch group boxes on or off. `TextBoxDir.Text` holds the current folder. File and
' subfolder names are appended to it directly, so it has to end in a backslash before any click on
' a list. Weighting entries are kept as text of the form "factor,file,folder" and are split again
' when one is selected.
Imports VB = Microsoft.VisualBasic
Imports System.Math


Partial Public Class Formulario

  ''' <summary>
  ''' Gives each input control both a help keyword and a TopicId navigator, so that F1 on that
  ''' control opens the numbered topic in the help file. Several controls share one topic number.
  ''' </summary>
  Private Sub Ayuda()
    ' The help file is looked up in the application's own folder, so it must sit beside the
    ' executable.
    hp.HelpNamespace = My.Application.Info.DirectoryPath & "\Manual.chm"
    hp.SetHelpKeyword(ComboAmenaza, "5001")
    hp.SetHelpNavigator(ComboAmenaza, HelpNavigator.TopicId)
    hp.SetHelpKeyword(ComboCodeLevel, "5003")
    hp.SetHelpNavigator(ComboCodeLevel, HelpNavigator.TopicId)

    hp.SetHelpKeyword(ComboCurvas, "5002")
    hp.SetHelpNavigator(ComboCurvas, HelpNavigator.TopicId)
    hp.SetHelpKeyword(ComboCurvas2, "5002")
    hp.SetHelpNavigator(ComboCurvas2, HelpNavigator.TopicId)

    hp.SetHelpKeyword(TextBox_SigmaE, "3002")
    hp.SetHelpNavigator(TextBox_SigmaE, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_SigmaMax, "3002")
    hp.SetHelpNavigator(TextBox_SigmaMax, HelpNavigator.TopicId)

    hp.SetHelpKeyword(ComboBox_Intensidad, "11005")
    hp.SetHelpNavigator(ComboBox_Intensidad, HelpNavigator.TopicId)
    hp.SetHelpKeyword(ComboBox_Unidad, "11007")
    hp.SetHelpNavigator(ComboBox_Unidad, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_vul_miu_fis, "3002")
    hp.SetHelpNavigator(TextBox_vul_miu_fis, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_vul_beta_fis, "3002")
    hp.SetHelpNavigator(TextBox_vul_beta_fis, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_vul_miu_hum, "3002")
    hp.SetHelpNavigator(TextBox_vul_miu_hum, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_vul_beta_hum, "3002")
    hp.SetHelpNavigator(TextBox_vul_beta_hum, HelpNavigator.TopicId)

    hp.SetHelpKeyword(TextBox_Miranda_a, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_a, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_alpha, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_alpha, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_b1, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_b1, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_b2, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_b2, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_b3, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_b3, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_Te, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_Te, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_miu, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_miu, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_Npisos, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_Npisos, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Miranda_AltPiso, "13000")
    hp.SetHelpNavigator(TextBox_Miranda_AltPiso, HelpNavigator.TopicId)

    hp.SetHelpKeyword(TextBox_Capa_a1, "8002")
    hp.SetHelpNavigator(TextBox_Capa_a1, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_a2, "8002")
    hp.SetHelpNavigator(TextBox_Capa_a2, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_Cs, "8002")
    hp.SetHelpNavigator(TextBox_Capa_Cs, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_g, "8002")
    hp.SetHelpNavigator(TextBox_Capa_g, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_l, "8002")
    hp.SetHelpNavigator(TextBox_Capa_l, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_m, "8002")
    hp.SetHelpNavigator(TextBox_Capa_m, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_H, "8002")
    hp.SetHelpNavigator(TextBox_Capa_H, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_Te, "8002")
    hp.SetHelpNavigator(TextBox_Capa_Te, HelpNavigator.TopicId)
    hp.SetHelpKeyword(ComboBox_Capa_und, "8002")
    hp.SetHelpNavigator(ComboBox_Capa_und, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_Dp, "8001")
    hp.SetHelpNavigator(TextBox_Capa_Dp, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Capa_Du, "8002")
    hp.SetHelpNavigator(TextBox_Capa_Du, HelpNavigator.TopicId)

    hp.SetHelpKeyword(TextBox_Sismo_FcMedia, "9002")
    hp.SetHelpNavigator(TextBox_Sismo_FcMedia, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Sismo_FcDesv, "9002")
    hp.SetHelpNavigator(TextBox_Sismo_FcDesv, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Sismo_Atrapados, "9002")
    hp.SetHelpNavigator(TextBox_Sismo_Atrapados, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Sismo_Vict, "9002")
    hp.SetHelpNavigator(TextBox_Sismo_Vict, HelpNavigator.TopicId)


    hp.SetHelpKeyword(TextBox_Inund_Npisos, "10002")
    hp.SetHelpNavigator(TextBox_Inund_Npisos, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Inund_Dh, "10002")
    hp.SetHelpNavigator(TextBox_Inund_Dh, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Inund_IntMed, "10002")
    hp.SetHelpNavigator(TextBox_Inund_IntMed, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Inund_DañoMed, "10002")
    hp.SetHelpNavigator(TextBox_Inund_DañoMed, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Inund_Curv, "10002")
    hp.SetHelpNavigator(TextBox_Inund_Curv, HelpNavigator.TopicId)

    hp.SetHelpKeyword(TextBox_Inunda_ProfMed, "10001")
    hp.SetHelpNavigator(TextBox_Inunda_ProfMed, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Inunda_desv, "10001")
    hp.SetHelpNavigator(TextBox_Inunda_desv, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Inunda_Vict, "10001")
    hp.SetHelpNavigator(TextBox_Inunda_Vict, HelpNavigator.TopicId)


    hp.SetHelpKeyword(TextBox_Viento_g, "12001")
    hp.SetHelpNavigator(TextBox_Viento_g, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Viento_b, "12001")
    hp.SetHelpNavigator(TextBox_Viento_b, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Viento_Curv, "12001")
    hp.SetHelpNavigator(TextBox_Viento_Curv, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_Viento_ro, "12001")
    hp.SetHelpNavigator(TextBox_Viento_ro, HelpNavigator.TopicId)

    hp.SetHelpKeyword(TextBox_FlujoViento_heridos, "12002")
    hp.SetHelpNavigator(TextBox_FlujoViento_heridos, HelpNavigator.TopicId)
    hp.SetHelpKeyword(TextBox_FlujoViento_Victimas, "12002")
    hp.SetHelpNavigator(TextBox_FlujoViento_Victimas, HelpNavigator.TopicId)

  End Sub

  Private Sub ComboBox3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox3.SelectedIndexChanged
    ' Sets the chosen item as the folder and refreshes only the subfolder list. The file list is
    ' left as it was.
    TextBoxDir.Text = ComboBox3.SelectedItem
    ListBox8.Items.Clear()
    ListBox8.Items.AddRange(listado.CargaListaDir(TextBoxDir.Text))
  End Sub

  Private Sub TextBoxDir_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles TextBoxDir.KeyDown
    ' Only the Enter key triggers a reload. All other keys just edit the text.
    If Not e.KeyValue = Keys.Enter Then Exit Sub
    ' Adds a trailing backslash when it is missing, because later handlers append names straight
    ' onto this text. For example "C:\Datos" becomes "C:\Datos\".
    TextBoxDir.Text = IIf(VB.Right(TextBoxDir.Text, 1) = "\", TextBoxDir.Text, TextBoxDir.Text & "\")
    ListBox8.Items.Clear()
    ListBox8.Items.AddRange(listado.CargaListaDir(TextBoxDir.Text))
    ListBox7.Items.Clear()
    ListBox7.Items.AddRange(listado.CargaListaFiles(TextBoxDir.Text, "fvu"))
    ' When the first item is the text "Lista Archivos *.fvu", the file list is disabled so that
    ' this text cannot be clicked as if it were a file.
    ListBox7.Enabled = ListBox7.Items(0) <> "Lista Archivos *.fvu"
  End Sub

  Private Sub Lista_Directorios_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox8.Click
    ' Descends into the clicked subfolder, which relies on the current text already ending in "\".
    ' For example "C:\Datos\" + "Sismo" + "\" gives "C:\Datos\Sismo\".
    TextBoxDir.Text = TextBoxDir.Text + ListBox8.SelectedItem + "\"
    ListBox8.Items.Clear()
    ListBox8.Items.AddRange(listado.CargaListaDir(TextBoxDir.Text))
    ListBox7.Items.Clear()
    ListBox7.Items.AddRange(listado.CargaListaFiles(TextBoxDir.Text, "fvu"))
    ListBox7.Enabled = ListBox7.Items(0) <> "Lista Archivos *.fvu"
  End Sub

  Private Sub Lista_Archivos_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox7.Click
    ' The weighting button decides what a click means. While it is disabled, the file is opened
    ' and shown; while it is enabled, the file is only queued in the weighting list.
    If Not ToolStripButton_pondera.Enabled Then
      Dim archivo As New ArchivosASCII
      ' Fills the shared `curva` from the folder text joined with the file name. Everything below
      ' reads its fields.
      archivo.Lee_archivo(curva, TextBoxDir.Text + ListBox7.SelectedItem)
      ' The stored intensity and unit values are used directly as combo indexes, so they must fall
      ' within each combo's item range.
      ComboBox_Intensidad.SelectedIndex = curva.intensidad
      ComboBox_Unidad.SelectedIndex = curva.unidades
      ' Curves defined by points show the point tables and fitting box, and they hide every
      ' hazard-specific input box.
      If curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos Then
        GroupBoxSismo.Visible = False
        GroupBoxVul.Visible = True
        TabControl_Vul_puntos.Visible = True 'groupbox para poner pestañas: patrimonio sociedad...
        GroupBox_Ajusta.Visible = True
        GroupBox_Ajusta.Left = 844
        GroupBox_Inunda_fis.Visible = False
        GroupBox_Viento_fis.Visible = False
        GroupBox_Flujos_fis.Visible = False
        GroupBox_Tephra_fis.Visible = False

        ' `result` is looked up by name and returns two-dimensional arrays whose rows are the
        ' curve points.
        Dim curv_vul_fis(,) As Single = curva.result("Curv_Vul_Fis")
        Dim curv_vul_hum(,) As Single = curva.result("Curv_Vul_Hum")
        ' Tab 0 of the point tabs charts the physical curve; any other tab charts the human one.
        GraficaVul.ChartData = IIf(TabControl_Vul_puntos.SelectedIndex = 0, curv_vul_fis, curv_vul_hum)
        GroupBox_grafica_vul.Visible = True
        GroupBox_grafica_vul.Left = 431
        GroupBox_vul_puntos.Visible = True
        Button_Ajuste_desv.Visible = False
        'Muestra en las text box los datos de la curva
        TextBox_vul_puntos_NoPuntos.Text = curva.NoPuntos
        TextBox_vul_puntos_deltaInt.Text = curva.delta
        DataGridView_vul_puntos_fis.Rows.Clear()
        DataGridView_vul_puntos_hum.Rows.Clear()
        ' `UBound` with no dimension argument gives the last row index. Each grid row takes
        ' columns 0, 1 and 3 of that point, rounded to three decimals; column 2 is not shown.
        For i As Integer = 0 To UBound(curv_vul_fis)
          DataGridView_vul_puntos_fis.Rows.Add(Round(curv_vul_fis(i, 0), 3), Round(curv_vul_fis(i, 1), 3), Round(curv_vul_fis(i, 3), 3))
        Next

        For i As Integer = 0 To UBound(curv_vul_hum)
          DataGridView_vul_puntos_hum.Rows.Add(Round(curv_vul_hum(i, 0), 3), Round(curv_vul_hum(i, 1), 3), Round(curv_vul_hum(i, 3), 3))
        Next

      Else 'no es por puntos
        ' This line and the next are exact complements, so exactly one of the two boxes is
        ' visible. It is the seismic box for seismic curves other than `Vulnerabilidad_1`.
        GroupBoxSismo.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo And curva.TipoCurva <> CurvaVul.Tipo_Curva.Vulnerabilidad_1
        GroupBoxVul.Visible = Not (curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Sismo And curva.TipoCurva <> CurvaVul.Tipo_Curva.Vulnerabilidad_1)
        GroupBox_vul_puntos.Visible = False
        GroupBox_grafica_vul.Visible = True

        ' Dispatches on hazard and curve type to the routine that computes and draws the curve.
        ' Tsunami, and seismic curve types not listed, run nothing here.
        Select Case curva.TipoAmenaza
          Case CurvaVul.Tipo_Amenaza.Sismo
            Select Case curva.TipoCurva
              Case CurvaVul.Tipo_Curva.Capacidad
                Sismo_capacidad()
              Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.generica
                Vulnerabilidad()
            End Select
          Case CurvaVul.Tipo_Amenaza.Inundacion
            ' A flood curve made in Gráfica mode is a Vulnerabilidad_1 curve with param_vul.
            If curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1 Then Vulnerabilidad() Else inundacion()
          Case CurvaVul.Tipo_Amenaza.Viento
            Vulnerabilidad()
          Case CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos
            Vulnerabilidad()
          Case CurvaVul.Tipo_Amenaza.Lluvia_Cenizas, CurvaVul.Tipo_Amenaza.Deslizamiento
            Vulnerabilidad()
          Case CurvaVul.Tipo_Amenaza.Tsunami

        End Select
        ' Visibility is set after the dispatch. The physical vulnerability box appears for
        ' `generica`, `Vulnerabilidad_1` and `Vulnerabilidad_2` curves.
        GroupBox_vul_fis.Visible = curva.TipoCurva = CurvaVul.Tipo_Curva.generica Or _
          curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1 Or _
          curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_2
        ' Follows the flood branch above: the flood inputs appear only when the curve went to
        ' `inundacion` rather than `Vulnerabilidad`.
        GroupBox_Inunda_fis.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Inundacion And curva.TipoCurva <> CurvaVul.Tipo_Curva.Vulnerabilidad_1
        GroupBox_Viento_fis.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento
        GroupBox_Flujos_fis.Visible = curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos

      End If
      ' The descriptive fields are shown for both curve kinds once the type-specific display is
      ' done.
      Nombre_Curva.Text = curva.NombreCurva
      Desc_Curva.Text = curva.descripcion
      Creador.Text = curva.creador
      Proyecto.Text = curva.proyecto
      Fecha.Value = curva.fecha
    Else 'pondera una curva
      ' A new entry starts with weight 0.0. The file name sits between the first and second
      ' commas, and the folder is everything after the second comma.
      Dim str As String = "0.0," + ListBox7.SelectedItem + "," + TextBoxDir.Text
      ListBox_Archivos.Items.Add(str)

    End If
  End Sub

  Private Sub Lista_Archivos_Pondera_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListBox_Archivos.SelectedIndexChanged
    Dim archivo As New ArchivosASCII
    Dim file As String = ListBox_Archivos.SelectedItem
    ' Exits when no entry is selected, so the parsing below always has a string to work on.
    If file = Nothing Then Exit Sub
    ' The text before the first comma is the weight, for example "0.0" from
    ' "0.0,casa.fvu,C:\Datos\".
    TextBox_Pond_Fact.Text = file.Substring(0, file.IndexOf(","))
    ' Takes the text between the first and second commas. In "0.0,casa.fvu,C:\Datos\" the commas
    ' are at 3 and 12, so the substring starts at 4 with length 12-3-1=8, which gives "casa.fvu".
    TextBox_Pond_Archio.Text = file.Substring(file.IndexOf(",") + 1, file.IndexOf(",", file.IndexOf(",") + 1) - file.IndexOf(",") - 1)
    ' Rebuilds the full path as folder plus file name. With the example above, the text after
    ' index 12 is "C:\Datos\", so the file read is "C:\Datos\casa.fvu".
    archivo.Lee_archivo(curva, file.Substring(file.IndexOf(",", file.IndexOf(",") + 1) + 1) + file.Substring(file.IndexOf(",") + 1, file.IndexOf(",", file.IndexOf(",") + 1) - file.IndexOf(",") - 1))
    ' Only seismic curves are computed and charted here. Other hazards leave the chart as it was.
    Select Case curva.TipoAmenaza
      Case CurvaVul.Tipo_Amenaza.Sismo
        Select Case curva.TipoCurva
          Case CurvaVul.Tipo_Curva.Capacidad
            Sismo_capacidad()
            ' The physical-vulnerability toolbar button chooses which capacity-derived result is
            ' charted: physical when checked, human otherwise.
            GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result("curva_capa_vulnerabilidad_fis"), curva.result("curva_capa_vulnerabilidad_hum"))
          Case CurvaVul.Tipo_Curva.Fragilidad
          Case CurvaVul.Tipo_Curva.Por_puntos
          Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.generica
            Vulnerabilidad()
            GraficaVul.ChartData = IIf(ToolStripButton_Vul_Fis.Checked, curva.result("curva_vulnerabilidad_fis"), curva.result("curva_vulnerabilidad_hum"))
        End Select


      Case CurvaVul.Tipo_Amenaza.Inundacion

      Case CurvaVul.Tipo_Amenaza.Viento

      Case CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos
      Case CurvaVul.Tipo_Amenaza.Lluvia_Cenizas
      Case CurvaVul.Tipo_Amenaza.Tsunami
    End Select
    ' The weight box becomes editable only once an entry has been selected and parsed.
    TextBox_Pond_Fact.Enabled = True

  End Sub

  Private Sub ComboCodeLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboCodeLevel.SelectedIndexChanged

    ' Ponderar clears the combo; that is no choice of a code level.
    If ComboCodeLevel.SelectedIndex = -1 Then Exit Sub
    ' The code level is the first character of the selected item's text.
    curva.code = Mid(ComboCodeLevel.SelectedItem, 1, 1)
    GroupBox_grafica_vul.Visible = True
    ' Recomputes the curves from `curva` with the new code level.
    calcula_curvas()
  End Sub

End Class
