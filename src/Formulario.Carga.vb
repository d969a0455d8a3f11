' When the form loads, it fills a combo box from a parameters database, another with the logical
' drives, and two lists with the program folder's subfolders and .fvu files. It then centres the
' window, closes the program if the licence file is missing, and stores the program folder under
' the current user's registry key. calcula_curvas loads the shared curva object through
' cargaparametros and chooses, from curve type and hazard, which parameter sets to load and which
' display routine to run. calcula_curva calls no cargaparametros loader and only reruns the
' display routine that fits curva's current hazard and type. Sismo_capacidad stores the selected
' unit in param_capa, calls Cal_Capacidad, and copies the param_capa, param_miranda and
' param_sismo_hum collections and the curva_capacidad result into the charts and boxes of the
' capacity, Miranda and seismic tabs.
Imports System.IO
Imports Microsoft.Win32
Partial Public Class Formulario

    Private Sub Formulario_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim lista As New ArrayList
        Dim archivo As String
        ' Cargo los parametros de los sistemas Capra
        cargaparametros.directorio = My.Application.Info.DirectoryPath
        cargaparametros.archivo = "BD_parametros.mdb"

        ' The database path joins the program folder with the file name set just above, so
        ' BD_parametros.mdb must sit beside the executable; each item in the returned list becomes
        ' an entry of ComboCurvas2.
        lista = datos.consulta_parametro(cargaparametros.directorio & "\" & cargaparametros.archivo, "SELECT * FROM SistemasCAPRA", 0)
        ComboCurvas2.Items.AddRange(lista.ToArray)

        ComboBox3.Items.AddRange(Environment.GetLogicalDrives())

        ' Cargo los listados de carpetas y archivos
        TextBoxDir.Text = My.Application.Info.DirectoryPath + "\"
        ListBox8.Items.Clear()
        ' TextBoxDir ends in a backslash, so both listing calls get a folder path with its
        ' separator already in place.
        ListBox8.Items.AddRange(listado.CargaListaDir(TextBoxDir.Text))
        ListBox7.Items.Clear()
        ListBox7.Items.AddRange(listado.CargaListaFiles(TextBoxDir.Text, "fvu")) 'filtro fvu
        ' Reading Items(0) needs the list to hold at least one entry; the list is disabled when
        ' that entry is the placeholder text rather than a file name.
        ListBox7.Enabled = ListBox7.Items.Item(0) <> "Lista Archivos *.fvu"
        ' The result is converted to the Integer Left, so a form 800 wide on a 1920-wide screen
        ' gets Left = 560.
        Left = (Screen.PrimaryScreen.Bounds.Width - Width) / 2
        Top = (Screen.PrimaryScreen.Bounds.Height - Height) / 2
        '' Compruebo que existe el archivo con el acuerdo de liciencia
        Ayuda()
        ' A relative path is resolved against the current working directory, which may differ from
        ' the program folder; End stops the whole application at once.
        If Not File.Exists("ACUERDO DE LICENCIA.rtf") Then
            MsgBox("No se encuentra el archivo de acuerdo de licencia", vbOKOnly, "Error")
            End
        End If
        ''  inserto la ruta del ejecutable en el registro
        archivo = "Software\" & "WELTEZO\" & My.Application.Info.AssemblyName
        Dim ruta As String
        ruta = My.Application.Info.DirectoryPath
        ' OpenSubKey opens the key read-only, so every write below goes through CreateSubKey,
        ' which opens an existing key for writing or creates a missing one.
        Dim key As RegistryKey = My.Computer.Registry.CurrentUser.OpenSubKey(archivo)
        If IsNothing(key) Then
            Dim regkey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(archivo, _
               Microsoft.Win32.RegistryKeyPermissionCheck.Default)
            ' Guardo la ruta de el archivo ejecutable
            regkey.SetValue("Path", ruta)
            regkey.Close()
        Else
            ' A key that exists but lacks the Path value is filled in the same way as a new key.
            If IsNothing(key.GetValue("Path")) Then
                Dim regkey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(archivo, _
               Microsoft.Win32.RegistryKeyPermissionCheck.Default)
                ' Guardo la ruta de el archivo ejecutable
                regkey.SetValue("Path", ruta)
                regkey.Close()
            Else
                ' StartsWith is case-sensitive here, so a stored "c:\prog\" with the program in
                ' "C:\Prog" does not match and leads to a rewrite.
                Dim path1 As String = key.GetValue("Path").ToString

                ' The registry value is rewritten only when the stored path does not start with
                ' the program's folder, and the stored trailing backslash is kept; for example,
                ' with "C:\Old\" stored and the program in "C:\New", "C:\New\" is written.
                If Not path1.StartsWith(ruta) Then
                    If path1.Substring(path1.Length - 1).Equals("\") Then
                        Dim regkey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(archivo, _
                       Microsoft.Win32.RegistryKeyPermissionCheck.Default)
                        ' Guardo la ruta de el archivo ejecutable
                        regkey.SetValue("Path", ruta & "\")
                        regkey.Close()
                    Else
                        Dim regkey As RegistryKey = My.Computer.Registry.CurrentUser.CreateSubKey(archivo, _
                       Microsoft.Win32.RegistryKeyPermissionCheck.Default)
                        ' Guardo la ruta de el archivo ejecutable
                        regkey.SetValue("Path", ruta)
                        regkey.Close()
                    End If
                End If
            End If
            ' key is only non-Nothing in this branch, so it is closed here, after any write has
            ' been done through a separate handle.
            key.Close()
        End If
    End Sub

    Private Sub calcula_curvas()
        cargaparametros.carga_datos_curva(curva)
        'Cargo los datos que son comunes a todos los tipos de curva
        Nombre_Curva.Text = curva.NombreCurva
        Desc_Curva.Text = curva.descripcion
        Creador.Text = curva.creador
        Proyecto.Text = curva.proyecto
        Fecha.Value = curva.fecha

        ' Vulnerabilidad_1 and Vulnerabilidad_2 take precedence over the hazard; the hazard is
        ' only read for other curve types.
        With curva
            Select Case .TipoCurva
                Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Vulnerabilidad_2
                    cargaparametros.carga_parametros_vulnerabilidad(curva)
                    Vulnerabilidad()
                Case Else
                    Select Case .TipoAmenaza
                        Case CurvaVul.Tipo_Amenaza.Sismo
                            '  Este caso solo se da en el tipo de metodologia fragil o deformaciones
                            .TipoCurva = CurvaVul.Tipo_Curva.Capacidad
                            cargaparametros.carga_parametros_sismo_hum(curva)
                            cargaparametros.carga_parametros_capacidad(curva) ' rutina para cargar los suyo y sus valores esperados-sigma
                            cargaparametros.carga_param_miranda(curva)
                            Sismo_capacidad()
                        Case CurvaVul.Tipo_Amenaza.Inundacion
                            ' para alternativa 1 y la 2 si el caso de la fragilidad
                            cargaparametros.carga_parametros_inundacion(curva)
                            inundacion()
                        ' Any other hazard is loaded as a vulnerability curve and given type
                        ' Vulnerabilidad_1, which calcula_curva's Case Else also sets.
                        Case Else
                            'Cambiadon la alternativa que se usa para  calcular la fragilidad
                            cargaparametros.carga_parametros_vulnerabilidad(curva)
                            curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1
                            Vulnerabilidad()
                    End Select
            End Select
        End With
    End Sub

    Private Sub calcula_curva()

        With curva
            ' The hazard is checked first and the curve type second; a Sismo curve whose type is
            ' neither Capacidad nor a vulnerability type gets no display call.
            Select Case .TipoAmenaza
                Case CurvaVul.Tipo_Amenaza.Sismo
                    Select Case .TipoCurva

                        Case CurvaVul.Tipo_Curva.Capacidad
                            Sismo_capacidad()
                        Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Vulnerabilidad_2
                            Vulnerabilidad()
                    End Select
                Case CurvaVul.Tipo_Amenaza.Inundacion
                    ' A flood curve made in Gráfica mode has no param_inunda.
                    If .parametros.Contains("param_inunda") Then inundacion()
                    ' Inside this case the hazard is already Inundacion, so Vulnerabilidad runs
                    ' only for type Vulnerabilidad_1, and a Vulnerabilidad_1 flood curve with
                    ' param_inunda runs both displays.
                    If .TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1 Or .TipoAmenaza = CurvaVul.Tipo_Amenaza.Deslizamiento Then
                        Vulnerabilidad()
                    End If
                Case Else
                    .TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1
                    Vulnerabilidad()
            End Select
        End With

    End Sub

    Private Sub Sismo_capacidad()
        Dim i As Integer
        ' An unselected unit box falls back to index 0, so a value always exists to store in
        ' param_capa.
        If ComboBox_Capa_und.SelectedIndex = -1 Then ComboBox_Capa_und.SelectedIndex = 0
        Dim param_capa As Collection = curva.parametros("param_capa")
        '''''''''''''''''''setea el numero de par metros capacidad a 2 o 3
        If param_capa.Contains("und") Then param_capa.Remove("und")
        param_capa.Add(ComboBox_Capa_und.SelectedIndex, "und")
        curva.Cal_Capacidad()

        GraficaCapa.ChartData = curva.result("curva_capacidad")
        ' On first display both boxes take their indexes from curva; after that, the user's
        ' choices are kept.
        If ComboBox_Unidad.SelectedIndex = -1 Then
            ComboBox_Unidad.SelectedIndex = curva.unidades
            ComboBox_Intensidad.SelectedIndex = curva.intensidad
        End If
        ' The unit index is saved before the intensity handler runs and then set again, written to
        ' curva.unidades and applied through the unit handler.
        i = ComboBox_Unidad.SelectedIndex
        Intensidad_SelectedIndexChanged(ComboBox_Intensidad, EventArgs.Empty)
        ComboBox_Unidad.SelectedIndex = i
        curva.unidades = i
        Unidad_SelectedIndexChanged(ComboBox_Unidad, EventArgs.Empty)
        'Pestaña vulnerabilidad capacidad
        GroupBox_grafica_vul.Left = IIf(ToolStripButton_Vul_Fis.Checked And Not ToolStripButton_pondera.Checked, 531, 431)
        If ToolStripButton_Vul_Fis.Checked Then
            GraficaVul.ChartData = curva.result("curva_capa_vulnerabilidad_fis")
        Else
            GraficaVul.ChartData = curva.result("curva_capa_vulnerabilidad_hum")
        End If
        GraficaVul.DataGrid.ColumnLabel(1, 1) = "Valor esperado"
        GraficaVul.DataGrid.ColumnLabel(3, 1) = "Desviación"

        TextBox_Capa_H.Text = curva.parametros("param_capa").item("H")
        TextBox_Capa_Te.Text = curva.parametros("param_capa").item("Te")
        TextBox_Capa_Cs.Text = curva.parametros("param_capa").item("Cs")
        TextBox_Capa_g.Text = curva.parametros("param_capa").item("g")
        TextBox_Capa_l.Text = curva.parametros("param_capa").item("l")
        TextBox_Capa_m.Text = curva.parametros("param_capa").item("m")
        TextBox_Capa_a1.Text = curva.parametros("param_capa").item("a1")
        TextBox_Capa_a2.Text = curva.parametros("param_capa").item("a2")
        ' Rows 1 to 4 of curva_capacidad fill the d, y, p and u boxes, column 0 going to the Sd
        ' boxes and column 1 to the Sa boxes; Sdp2 and Sdu2 repeat the p and u Sd values.
        TextBox_Capa_Sdd.Text = curva.result("curva_capacidad")(1, 0)
        TextBox_Capa_Sad.Text = curva.result("curva_capacidad")(1, 1)
        TextBox_Capa_Sdy.Text = curva.result("curva_capacidad")(2, 0)
        TextBox_Capa_Say.Text = curva.result("curva_capacidad")(2, 1)
        TextBox_Capa_Sdp.Text = curva.result("curva_capacidad")(3, 0)
        TextBox_Capa_Sap.Text = curva.result("curva_capacidad")(3, 1)
        TextBox_Capa_Sdp2.Text = curva.result("curva_capacidad")(3, 0)
        TextBox_Capa_Sdu.Text = curva.result("curva_capacidad")(4, 0)
        TextBox_Capa_Sau.Text = curva.result("curva_capacidad")(4, 1)
        TextBox_Capa_Sdu2.Text = curva.result("curva_capacidad")(4, 0)
        TextBox_Capa_Dp.Text = curva.parametros("param_capa").Item("Da_p")
        TextBox_Capa_Du.Text = curva.parametros("param_capa").Item("Da_u")
        TextBox_Capa_Curvp.Text = curva.parametros("param_capa").Item("Curv1")
        ' The scroll bar works in tenths, so a curvature of 1.5 sets the value to 15.
        HScrollBar_Capa_Curvp.Value = CSng(TextBox_Capa_Curvp.Text) * 10
        TextBox_Capa_Curvu.Text = curva.parametros("param_capa").Item("Curv2")
        HScrollBar_Capa_Curvu.Value = CSng(TextBox_Capa_Curvu.Text) * 10

        'Pestaña miranda
        TextBox_Miranda_Npisos.Text = curva.parametros("param_miranda").item("N_pisos")
        TextBox_Miranda_AltPiso.Text = curva.parametros("param_miranda").item("Dh")
        TextBox_Miranda_alpha.Text = curva.parametros("param_miranda").item("M-alpha")
        TextBox_Miranda_a.Text = curva.parametros("param_miranda").item("M-a")
        TextBox_Miranda_Te.Text = curva.parametros("param_miranda").Item("Te")
        TextBox_Miranda_miu.Text = curva.parametros("param_miranda").Item("m")
        ' The Miranda chart is rebuilt from the param_miranda collection each time this routine
        ' runs.
        Grafica_Miranda.ChartData = curva.Metodo_Miranda(curva.parametros("param_miranda"))
        Grafica_Miranda.DataGrid.ColumnLabel(1, 1) = "Deformación"
        Grafica_Miranda.DataGrid.ColumnLabel(3, 1) = "Deriva"
        TextBox_Miranda_b1.Text = curva.parametros("param_miranda").Item("b1")
        TextBox_Miranda_b2.Text = curva.parametros("param_miranda").Item("b2")
        TextBox_Miranda_b3.Text = curva.parametros("param_miranda").Item("b3")

        'Pestaña sismo
        TextBox_Sismo_FcMedia.Text = curva.parametros("param_sismo_hum").item("FC_Media") * 100
        TextBox_Sismo_FcDesv.Text = curva.parametros("param_sismo_hum").item("FC_Desv")
        HScrollBar_Hum_Sismo_med.Value = TextBox_Sismo_FcMedia.Text

        ' The deviation scroll bar also works in tenths, so 0.3 gives 3.
        HScrollBar_Hum_Sismo_desv.Value = TextBox_Sismo_FcDesv.Text * 10
        ' Trapped and victim fractions are shown as percentages, and their scroll bars below take
        ' those percentages as values.
        TextBox_Sismo_Atrapados.Text = curva.parametros("param_sismo_hum").item("atrapados") * 100
        TextBox_Sismo_Vict.Text = curva.parametros("param_sismo_hum").item("victimas") * 100
        HScrollBar_Hum_Sismo_atrapados.Value = TextBox_Sismo_Atrapados.Text

        HScrollBar_Hum_Sismo_victimas.Value = TextBox_Sismo_Vict.Text

    End Sub
End Class
