<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Formulario
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Skip on finalizer calls or when the designer created no components, since managed
        ' objects must not be touched then.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms

    ''' <summary>
    ''' Only components added to this container are released when it is disposed. Controls placed on
    ''' the form are disposed through the form's Controls collection instead.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Formulario))
        Me.GroupBoxSismo = New System.Windows.Forms.GroupBox
        Me.GroupBox_Miranda = New System.Windows.Forms.GroupBox
        Me.TextBox_Miranda_AltPiso = New System.Windows.Forms.TextBox
        Me.TextBox_Miranda_b3 = New System.Windows.Forms.TextBox
        Me.TextBox_Miranda_b2 = New System.Windows.Forms.TextBox
        Me.TextBox_Miranda_b1 = New System.Windows.Forms.TextBox
        Me.Label76 = New System.Windows.Forms.Label
        Me.Label77 = New System.Windows.Forms.Label
        Me.Label78 = New System.Windows.Forms.Label
        Me.Label74 = New System.Windows.Forms.Label
        Me.Label75 = New System.Windows.Forms.Label
        Me.TextBox_Miranda_Npisos = New System.Windows.Forms.TextBox
        Me.Label72 = New System.Windows.Forms.Label
        Me.TextBox_Miranda_miu = New System.Windows.Forms.TextBox
        Me.Label73 = New System.Windows.Forms.Label
        Me.TextBox_Miranda_Te = New System.Windows.Forms.TextBox
        Me.Label71 = New System.Windows.Forms.Label
        Me.TextBox_Miranda_a = New System.Windows.Forms.TextBox
        Me.Label70 = New System.Windows.Forms.Label
        Me.TextBox_Miranda_alpha = New System.Windows.Forms.TextBox
        Me.Grafica_Miranda = New AxVtChartLib6.AxVtChart
        Me.Button_actualiza_Capa_a_Orig = New System.Windows.Forms.Button
        Me.Label1_2 = New System.Windows.Forms.Label
        Me.ComboCodeLevel = New System.Windows.Forms.ComboBox
        Me.TabCurva = New System.Windows.Forms.TabControl
        Me.Capacidad = New System.Windows.Forms.TabPage
        Me.Button_actualizar_Capa = New System.Windows.Forms.Button
        Me.GroupBox_param_curv_capa = New System.Windows.Forms.GroupBox
        Me.Label88 = New System.Windows.Forms.Label
        Me.TextBox_Capa_Sap = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Sdp = New System.Windows.Forms.TextBox
        Me.Label79 = New System.Windows.Forms.Label
        Me.TextBox_Capa_Sad = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Sdd = New System.Windows.Forms.TextBox
        Me.Label_Sa = New System.Windows.Forms.Label
        Me.Label_Sd = New System.Windows.Forms.Label
        Me.Label_Ultimo = New System.Windows.Forms.Label
        Me.Label_Fluencia = New System.Windows.Forms.Label
        Me.TextBox_Capa_Sau = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Say = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Sdu = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Sdy = New System.Windows.Forms.TextBox
        Me.GroupBox_param_capa = New System.Windows.Forms.GroupBox
        Me.TextBox_Capa_m = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_l = New System.Windows.Forms.TextBox
        Me.Label_m = New System.Windows.Forms.Label
        Me.Label_l = New System.Windows.Forms.Label
        Me.TextBox_Capa_a2 = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_a1 = New System.Windows.Forms.TextBox
        Me.Label_a2 = New System.Windows.Forms.Label
        Me.Label_a1 = New System.Windows.Forms.Label
        Me.TextBox_Capa_Te = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_H = New System.Windows.Forms.TextBox
        Me.Label_Te = New System.Windows.Forms.Label
        Me.Label_H = New System.Windows.Forms.Label
        Me.TextBox_Capa_g = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Cs = New System.Windows.Forms.TextBox
        Me.Label_g = New System.Windows.Forms.Label
        Me.Label_Cs = New System.Windows.Forms.Label
        Me.ComboBox_Capa_und = New System.Windows.Forms.ComboBox
        Me.GraficaCapa = New AxVtChartLib6.AxVtChart
        Me.Label_curv = New System.Windows.Forms.Label
        Me.TextBox_Capa_Curvy = New System.Windows.Forms.TextBox
        Me.HScrollBar_Capa_Curvy = New System.Windows.Forms.HScrollBar
        Me.Label_Daño = New System.Windows.Forms.Label
        Me.TextBox_Capa_Dy = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Dd = New System.Windows.Forms.TextBox
        Me.GroupBox_param_daño = New System.Windows.Forms.GroupBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label26 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.TextBox_Capa_Sdp2 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.TextBox_Capa_Sdu2 = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Curvu = New System.Windows.Forms.TextBox
        Me.HScrollBar_Capa_Curvu = New System.Windows.Forms.HScrollBar
        Me.TextBox_Capa_Du = New System.Windows.Forms.TextBox
        Me.HScrollBar_Capa_Curvp = New System.Windows.Forms.HScrollBar
        Me.TextBox_Capa_Dp = New System.Windows.Forms.TextBox
        Me.TextBox_Capa_Curvp = New System.Windows.Forms.TextBox
        Me.GroupBox_Ajusta = New System.Windows.Forms.GroupBox
        Me.HScrollBar_Ajuste_punto = New System.Windows.Forms.HScrollBar
        Me.VScrollBar_Ajusta_daño = New System.Windows.Forms.VScrollBar
        Me.HScrollBar_Ajusta_int = New System.Windows.Forms.HScrollBar
        Me.TextBox_Ajusta_Daño = New System.Windows.Forms.TextBox
        Me.TextBox_Ajusta_int = New System.Windows.Forms.TextBox
        Me.Label90 = New System.Windows.Forms.Label
        Me.Label89 = New System.Windows.Forms.Label
        Me.Button_L = New System.Windows.Forms.Button
        Me.Button_R = New System.Windows.Forms.Button
        Me.Button_D = New System.Windows.Forms.Button
        Me.Button_U = New System.Windows.Forms.Button
        Me.GroupBox_grafica_vul = New System.Windows.Forms.GroupBox
        Me.CheckBox_Ajusta = New System.Windows.Forms.CheckBox
        Me.Label91 = New System.Windows.Forms.Label
        Me.Button_Ajuste_desv = New System.Windows.Forms.Button
        Me.ComboBox_Unidad = New System.Windows.Forms.ComboBox
        Me.TextBox_SigmaE = New System.Windows.Forms.TextBox
        Me.Label30 = New System.Windows.Forms.Label
        Me.Label31 = New System.Windows.Forms.Label
        Me.Label56 = New System.Windows.Forms.Label
        Me.TextBox_SigmaMax = New System.Windows.Forms.TextBox
        Me.Label28 = New System.Windows.Forms.Label
        Me.Label27 = New System.Windows.Forms.Label
        Me.TextBox_NoPuntos = New System.Windows.Forms.TextBox
        Me.TextBox_delta = New System.Windows.Forms.TextBox
        Me.ComboBox_Intensidad = New System.Windows.Forms.ComboBox
        Me.GraficaVul = New AxVtChartLib6.AxVtChart
        Me.ComboCurvas = New System.Windows.Forms.ComboBox
        Me.Datos_Curva = New System.Windows.Forms.GroupBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Fecha = New System.Windows.Forms.DateTimePicker
        Me.Creador = New System.Windows.Forms.TextBox
        Me.Proyecto = New System.Windows.Forms.TextBox
        Me.Label1_5 = New System.Windows.Forms.Label
        Me.Nombre_Curva = New System.Windows.Forms.TextBox
        Me.Label1_4 = New System.Windows.Forms.Label
        Me.Label1_3 = New System.Windows.Forms.Label
        Me.ComboAmenaza = New System.Windows.Forms.ComboBox
        Me.Label1_1 = New System.Windows.Forms.Label
        Me.Desc_Curva = New System.Windows.Forms.TextBox
        Me.ComboCurvas2 = New System.Windows.Forms.ComboBox
        Me.GroupBox_Arch_fvu = New System.Windows.Forms.GroupBox
        Me.Label55 = New System.Windows.Forms.Label
        Me.Label54 = New System.Windows.Forms.Label
        Me.Label53 = New System.Windows.Forms.Label
        Me.Button_SubeNivel = New System.Windows.Forms.Button
        Me.TextBoxDir = New System.Windows.Forms.TextBox
        Me.ListBox8 = New System.Windows.Forms.ListBox
        Me.ComboBox3 = New System.Windows.Forms.ComboBox
        Me.ListBox7 = New System.Windows.Forms.ListBox
        Me.GroupBoxVul = New System.Windows.Forms.GroupBox
        Me.GroupBox_Inunda_hum = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox_Inund_hum_max = New System.Windows.Forms.TextBox
        Me.HScrollBar_Inunda_hum_max = New System.Windows.Forms.HScrollBar
        Me.Label60 = New System.Windows.Forms.Label
        Me.TextBox_Inunda_Vict = New System.Windows.Forms.TextBox
        Me.HScrollBar_Inunda_Vict = New System.Windows.Forms.HScrollBar
        Me.Label59 = New System.Windows.Forms.Label
        Me.TextBox_Inunda_desv = New System.Windows.Forms.TextBox
        Me.HScrollBar_Inunda_AM_desv = New System.Windows.Forms.HScrollBar
        Me.Label58 = New System.Windows.Forms.Label
        Me.TextBox_Inunda_ProfMed = New System.Windows.Forms.TextBox
        Me.HScrollBar_Inunda_AM_Med = New System.Windows.Forms.HScrollBar
        Me.GroupBox_Inunda_fis = New System.Windows.Forms.GroupBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.TextBox_Inund_fis_max = New System.Windows.Forms.TextBox
        Me.HScrollBar_Inunda_fis_max = New System.Windows.Forms.HScrollBar
        Me.Combo_Inunda_unid = New System.Windows.Forms.ComboBox
        Me.Label40 = New System.Windows.Forms.Label
        Me.TextBox_Inund_Curv = New System.Windows.Forms.TextBox
        Me.HScrollBar_Inund_Curv = New System.Windows.Forms.HScrollBar
        Me.Label39 = New System.Windows.Forms.Label
        Me.Label37 = New System.Windows.Forms.Label
        Me.Label38 = New System.Windows.Forms.Label
        Me.TextBox_Inund_DañoMed = New System.Windows.Forms.TextBox
        Me.TextBox_Inund_IntMed = New System.Windows.Forms.TextBox
        Me.Label35 = New System.Windows.Forms.Label
        Me.Label36 = New System.Windows.Forms.Label
        Me.TextBox_Inund_Dh = New System.Windows.Forms.TextBox
        Me.TextBox_Inund_Npisos = New System.Windows.Forms.TextBox
        Me.GroupBox_vul_fis = New System.Windows.Forms.GroupBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.TextBox_vul_max_fis = New System.Windows.Forms.TextBox
        Me.HScrollBar_vul_max_fis = New System.Windows.Forms.HScrollBar
        Me.Label83 = New System.Windows.Forms.Label
        Me.Label82 = New System.Windows.Forms.Label
        Me.Label80 = New System.Windows.Forms.Label
        Me.TextBox_vul_beta_fis = New System.Windows.Forms.TextBox
        Me.HScrollBar_vul_beta_fis = New System.Windows.Forms.HScrollBar
        Me.Label81 = New System.Windows.Forms.Label
        Me.TextBox_vul_miu_fis = New System.Windows.Forms.TextBox
        Me.HScrollBar_vul_miu_fis = New System.Windows.Forms.HScrollBar
        Me.GroupBox_vul_hum = New System.Windows.Forms.GroupBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.TextBox_vul_max_hum = New System.Windows.Forms.TextBox
        Me.HScrollBar_vul_max_hum = New System.Windows.Forms.HScrollBar
        Me.Label84 = New System.Windows.Forms.Label
        Me.Label86 = New System.Windows.Forms.Label
        Me.TextBox_vul_beta_hum = New System.Windows.Forms.TextBox
        Me.HScrollBar_vul_beta_hum = New System.Windows.Forms.HScrollBar
        Me.TextBox_vul_miu_hum = New System.Windows.Forms.TextBox
        Me.HScrollBar_vul_miu_hum = New System.Windows.Forms.HScrollBar
        Me.GroupBox_Viento_fis = New System.Windows.Forms.GroupBox
        Me.Combo_Viento_unid = New System.Windows.Forms.ComboBox
        Me.Label41 = New System.Windows.Forms.Label
        Me.TextBox_Viento_Curv = New System.Windows.Forms.TextBox
        Me.HScrollBar_Viento_Curv = New System.Windows.Forms.HScrollBar
        Me.Label34 = New System.Windows.Forms.Label
        Me.Label33 = New System.Windows.Forms.Label
        Me.Label32 = New System.Windows.Forms.Label
        Me.TextBox_Viento_ro = New System.Windows.Forms.TextBox
        Me.TextBox_Viento_b = New System.Windows.Forms.TextBox
        Me.TextBox_Viento_g = New System.Windows.Forms.TextBox
        Me.GroupBox_FlujoViento_hum = New System.Windows.Forms.GroupBox
        Me.Label61 = New System.Windows.Forms.Label
        Me.TextBox_FlujoViento_Victimas = New System.Windows.Forms.TextBox
        Me.HScrollBar_FlujoViento_Victimas = New System.Windows.Forms.HScrollBar
        Me.Label62 = New System.Windows.Forms.Label
        Me.TextBox_FlujoViento_heridos = New System.Windows.Forms.TextBox
        Me.HScrollBar_FlujoViento_heridos = New System.Windows.Forms.HScrollBar
        Me.GroupBox_Sismo_hum = New System.Windows.Forms.GroupBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label69 = New System.Windows.Forms.Label
        Me.TextBox_Sismo_Vict = New System.Windows.Forms.TextBox
        Me.HScrollBar_Hum_Sismo_victimas = New System.Windows.Forms.HScrollBar
        Me.Label66 = New System.Windows.Forms.Label
        Me.TextBox_Sismo_Atrapados = New System.Windows.Forms.TextBox
        Me.HScrollBar_Hum_Sismo_atrapados = New System.Windows.Forms.HScrollBar
        Me.Label67 = New System.Windows.Forms.Label
        Me.TextBox_Sismo_FcDesv = New System.Windows.Forms.TextBox
        Me.HScrollBar_Hum_Sismo_desv = New System.Windows.Forms.HScrollBar
        Me.Label68 = New System.Windows.Forms.Label
        Me.TextBox_Sismo_FcMedia = New System.Windows.Forms.TextBox
        Me.HScrollBar_Hum_Sismo_med = New System.Windows.Forms.HScrollBar
        Me.GroupBox_Flujos_fis = New System.Windows.Forms.GroupBox
        Me.Combo_Flujo_unid = New System.Windows.Forms.ComboBox
        Me.Label42 = New System.Windows.Forms.Label
        Me.TextBox_Flujo_Curv = New System.Windows.Forms.TextBox
        Me.HScrollBar_Flujo_Curv = New System.Windows.Forms.HScrollBar
        Me.Label43 = New System.Windows.Forms.Label
        Me.Label44 = New System.Windows.Forms.Label
        Me.Label45 = New System.Windows.Forms.Label
        Me.TextBox_Flujo_ro = New System.Windows.Forms.TextBox
        Me.TextBox_Flujo_b = New System.Windows.Forms.TextBox
        Me.TextBox_Flujo_g = New System.Windows.Forms.TextBox
        Me.GroupBox_Tephra_fis = New System.Windows.Forms.GroupBox
        Me.Label47 = New System.Windows.Forms.Label
        Me.Label48 = New System.Windows.Forms.Label
        Me.Label46 = New System.Windows.Forms.Label
        Me.TextBox_Tephra_Curv = New System.Windows.Forms.TextBox
        Me.HScrollBar_Tephra_Curv = New System.Windows.Forms.HScrollBar
        Me.TextBox_Tephra_b = New System.Windows.Forms.TextBox
        Me.TextBox_Tephra_g = New System.Windows.Forms.TextBox
        Me.Label49 = New System.Windows.Forms.Label
        Me.Label50 = New System.Windows.Forms.Label
        Me.TextBox_Tephra_ro = New System.Windows.Forms.TextBox
        Me.TextBox_Tephra_CargaDiseño = New System.Windows.Forms.TextBox
        Me.GroupBox_Tephra_hum = New System.Windows.Forms.GroupBox
        Me.Label63 = New System.Windows.Forms.Label
        Me.TextBox_Tephra_Herid = New System.Windows.Forms.TextBox
        Me.HScrollBar_Tephra_Herid = New System.Windows.Forms.HScrollBar
        Me.Label64 = New System.Windows.Forms.Label
        Me.TextBox_Tephra_Vict = New System.Windows.Forms.TextBox
        Me.HScrollBar_Tephra_Vict = New System.Windows.Forms.HScrollBar
        Me.Label65 = New System.Windows.Forms.Label
        Me.TextBox_Tephra_Ocup = New System.Windows.Forms.TextBox
        Me.HScrollBar_Tephra_Ocup = New System.Windows.Forms.HScrollBar
        Me.GroupBox_List_Archivos = New System.Windows.Forms.GroupBox
        Me.Button_Elimina_ArchPond = New System.Windows.Forms.Button
        Me.TextBox_Pond_Archio = New System.Windows.Forms.TextBox
        Me.TextBox_Pond_Fact = New System.Windows.Forms.TextBox
        Me.Button_Pond_Calc = New System.Windows.Forms.Button
        Me.ListBox_Archivos = New System.Windows.Forms.ListBox
        Me.GroupBox_vul_puntos = New System.Windows.Forms.GroupBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.TextBox_vul_puntos_deltaInt = New System.Windows.Forms.TextBox
        Me.TextBox_vul_puntos_NoPuntos = New System.Windows.Forms.TextBox
        Me.TabControl_Vul_puntos = New System.Windows.Forms.TabControl
        Me.Fisica = New System.Windows.Forms.TabPage
        Me.DataGridView_vul_puntos_fis = New System.Windows.Forms.DataGridView
        Me.Intensidad = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Daño = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Sigma = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Humana = New System.Windows.Forms.TabPage
        Me.DataGridView_vul_puntos_hum = New System.Windows.Forms.DataGridView
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton_abrir = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_guardar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_cerrar = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_grafica = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_puntos = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_pondera = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton_Vul_Fis = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton_Vul_Hum = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel_Acerca_de = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripButton_ayuda = New System.Windows.Forms.ToolStripButton
        Me.GroupBoxSismo.SuspendLayout()
        Me.GroupBox_Miranda.SuspendLayout()
        CType(Me.Grafica_Miranda, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabCurva.SuspendLayout()
        Me.Capacidad.SuspendLayout()
        Me.GroupBox_param_curv_capa.SuspendLayout()
        Me.GroupBox_param_capa.SuspendLayout()
        CType(Me.GraficaCapa, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_param_daño.SuspendLayout()
        Me.GroupBox_Ajusta.SuspendLayout()
        Me.GroupBox_grafica_vul.SuspendLayout()
        CType(Me.GraficaVul, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Datos_Curva.SuspendLayout()
        Me.GroupBox_Arch_fvu.SuspendLayout()
        Me.GroupBoxVul.SuspendLayout()
        Me.GroupBox_Inunda_hum.SuspendLayout()
        Me.GroupBox_Inunda_fis.SuspendLayout()
        Me.GroupBox_vul_fis.SuspendLayout()
        Me.GroupBox_vul_hum.SuspendLayout()
        Me.GroupBox_Viento_fis.SuspendLayout()
        Me.GroupBox_FlujoViento_hum.SuspendLayout()
        Me.GroupBox_Sismo_hum.SuspendLayout()
        Me.GroupBox_Flujos_fis.SuspendLayout()
        Me.GroupBox_Tephra_fis.SuspendLayout()
        Me.GroupBox_Tephra_hum.SuspendLayout()
        Me.GroupBox_List_Archivos.SuspendLayout()
        Me.GroupBox_vul_puntos.SuspendLayout()
        Me.TabControl_Vul_puntos.SuspendLayout()
        Me.Fisica.SuspendLayout()
        CType(Me.DataGridView_vul_puntos_fis, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Humana.SuspendLayout()
        CType(Me.DataGridView_vul_puntos_hum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBoxSismo
        '
        Me.GroupBoxSismo.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBoxSismo.Controls.Add(Me.GroupBox_Miranda)
        Me.GroupBoxSismo.Controls.Add(Me.Button_actualiza_Capa_a_Orig)
        Me.GroupBoxSismo.Controls.Add(Me.Label1_2)
        Me.GroupBoxSismo.Controls.Add(Me.ComboCodeLevel)
        Me.GroupBoxSismo.Controls.Add(Me.TabCurva)
        Me.GroupBoxSismo.Controls.Add(Me.GroupBox_param_daño)
        resources.ApplyResources(Me.GroupBoxSismo, "GroupBoxSismo")
        Me.GroupBoxSismo.Name = "GroupBoxSismo"
        Me.GroupBoxSismo.TabStop = False
        '
        'GroupBox_Miranda
        '
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_AltPiso)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_b3)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_b2)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_b1)
        Me.GroupBox_Miranda.Controls.Add(Me.Label76)
        Me.GroupBox_Miranda.Controls.Add(Me.Label77)
        Me.GroupBox_Miranda.Controls.Add(Me.Label78)
        Me.GroupBox_Miranda.Controls.Add(Me.Label74)
        Me.GroupBox_Miranda.Controls.Add(Me.Label75)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_Npisos)
        Me.GroupBox_Miranda.Controls.Add(Me.Label72)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_miu)
        Me.GroupBox_Miranda.Controls.Add(Me.Label73)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_Te)
        Me.GroupBox_Miranda.Controls.Add(Me.Label71)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_a)
        Me.GroupBox_Miranda.Controls.Add(Me.Label70)
        Me.GroupBox_Miranda.Controls.Add(Me.TextBox_Miranda_alpha)
        Me.GroupBox_Miranda.Controls.Add(Me.Grafica_Miranda)
        resources.ApplyResources(Me.GroupBox_Miranda, "GroupBox_Miranda")
        Me.GroupBox_Miranda.Name = "GroupBox_Miranda"
        Me.GroupBox_Miranda.TabStop = False
        '
        'TextBox_Miranda_AltPiso
        '
        resources.ApplyResources(Me.TextBox_Miranda_AltPiso, "TextBox_Miranda_AltPiso")
        Me.TextBox_Miranda_AltPiso.Name = "TextBox_Miranda_AltPiso"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_AltPiso, resources.GetString("TextBox_Miranda_AltPiso.ToolTip"))
        '
        'TextBox_Miranda_b3
        '
        Me.TextBox_Miranda_b3.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Miranda_b3.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Miranda_b3, "TextBox_Miranda_b3")
        Me.TextBox_Miranda_b3.Name = "TextBox_Miranda_b3"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_b3, resources.GetString("TextBox_Miranda_b3.ToolTip"))
        '
        'TextBox_Miranda_b2
        '
        Me.TextBox_Miranda_b2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Miranda_b2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Miranda_b2, "TextBox_Miranda_b2")
        Me.TextBox_Miranda_b2.Name = "TextBox_Miranda_b2"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_b2, resources.GetString("TextBox_Miranda_b2.ToolTip"))
        '
        'TextBox_Miranda_b1
        '
        Me.TextBox_Miranda_b1.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Miranda_b1.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Miranda_b1, "TextBox_Miranda_b1")
        Me.TextBox_Miranda_b1.Name = "TextBox_Miranda_b1"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_b1, resources.GetString("TextBox_Miranda_b1.ToolTip"))
        '
        'Label76
        '
        resources.ApplyResources(Me.Label76, "Label76")
        Me.Label76.Name = "Label76"
        '
        'Label77
        '
        resources.ApplyResources(Me.Label77, "Label77")
        Me.Label77.Name = "Label77"
        '
        'Label78
        '
        resources.ApplyResources(Me.Label78, "Label78")
        Me.Label78.Name = "Label78"
        '
        'Label74
        '
        resources.ApplyResources(Me.Label74, "Label74")
        Me.Label74.Name = "Label74"
        '
        'Label75
        '
        resources.ApplyResources(Me.Label75, "Label75")
        Me.Label75.Name = "Label75"
        '
        'TextBox_Miranda_Npisos
        '
        resources.ApplyResources(Me.TextBox_Miranda_Npisos, "TextBox_Miranda_Npisos")
        Me.TextBox_Miranda_Npisos.Name = "TextBox_Miranda_Npisos"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_Npisos, resources.GetString("TextBox_Miranda_Npisos.ToolTip"))
        '
        'Label72
        '
        resources.ApplyResources(Me.Label72, "Label72")
        Me.Label72.Name = "Label72"
        '
        'TextBox_Miranda_miu
        '
        resources.ApplyResources(Me.TextBox_Miranda_miu, "TextBox_Miranda_miu")
        Me.TextBox_Miranda_miu.Name = "TextBox_Miranda_miu"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_miu, resources.GetString("TextBox_Miranda_miu.ToolTip"))
        '
        'Label73
        '
        resources.ApplyResources(Me.Label73, "Label73")
        Me.Label73.Name = "Label73"
        '
        'TextBox_Miranda_Te
        '
        resources.ApplyResources(Me.TextBox_Miranda_Te, "TextBox_Miranda_Te")
        Me.TextBox_Miranda_Te.Name = "TextBox_Miranda_Te"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_Te, resources.GetString("TextBox_Miranda_Te.ToolTip"))
        '
        'Label71
        '
        resources.ApplyResources(Me.Label71, "Label71")
        Me.Label71.Name = "Label71"
        '
        'TextBox_Miranda_a
        '
        resources.ApplyResources(Me.TextBox_Miranda_a, "TextBox_Miranda_a")
        Me.TextBox_Miranda_a.Name = "TextBox_Miranda_a"
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_a, resources.GetString("TextBox_Miranda_a.ToolTip"))
        '
        'Label70
        '
        resources.ApplyResources(Me.Label70, "Label70")
        Me.Label70.Name = "Label70"
        '
        'TextBox_Miranda_alpha
        '
        resources.ApplyResources(Me.TextBox_Miranda_alpha, "TextBox_Miranda_alpha")
        Me.TextBox_Miranda_alpha.Name = "TextBox_Miranda_alpha"
        Me.TextBox_Miranda_alpha.Tag = ""
        Me.ToolTip1.SetToolTip(Me.TextBox_Miranda_alpha, resources.GetString("TextBox_Miranda_alpha.ToolTip"))
        '
        'Grafica_Miranda
        '
        resources.ApplyResources(Me.Grafica_Miranda, "Grafica_Miranda")
        Me.Grafica_Miranda.Name = "Grafica_Miranda"
        Me.Grafica_Miranda.OcxState = CType(resources.GetObject("Grafica_Miranda.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'Button_actualiza_Capa_a_Orig
        '
        resources.ApplyResources(Me.Button_actualiza_Capa_a_Orig, "Button_actualiza_Capa_a_Orig")
        Me.Button_actualiza_Capa_a_Orig.Name = "Button_actualiza_Capa_a_Orig"
        Me.Button_actualiza_Capa_a_Orig.UseVisualStyleBackColor = True
        '
        'Label1_2
        '
        resources.ApplyResources(Me.Label1_2, "Label1_2")
        Me.Label1_2.Name = "Label1_2"
        '
        'ComboCodeLevel
        '
        Me.ComboCodeLevel.FormattingEnabled = True
        Me.ComboCodeLevel.Items.AddRange(New Object() {resources.GetString("ComboCodeLevel.Items"), resources.GetString("ComboCodeLevel.Items1"), resources.GetString("ComboCodeLevel.Items2"), resources.GetString("ComboCodeLevel.Items3")})
        resources.ApplyResources(Me.ComboCodeLevel, "ComboCodeLevel")
        Me.ComboCodeLevel.Name = "ComboCodeLevel"
        Me.ToolTip1.SetToolTip(Me.ComboCodeLevel, resources.GetString("ComboCodeLevel.ToolTip"))
        '
        'TabCurva
        '
        Me.TabCurva.Controls.Add(Me.Capacidad)
        resources.ApplyResources(Me.TabCurva, "TabCurva")
        Me.TabCurva.Name = "TabCurva"
        Me.TabCurva.SelectedIndex = 0
        '
        'Capacidad
        '
        Me.Capacidad.BackColor = System.Drawing.SystemColors.Window
        Me.Capacidad.Controls.Add(Me.Button_actualizar_Capa)
        Me.Capacidad.Controls.Add(Me.GroupBox_param_curv_capa)
        Me.Capacidad.Controls.Add(Me.GroupBox_param_capa)
        Me.Capacidad.Controls.Add(Me.ComboBox_Capa_und)
        Me.Capacidad.Controls.Add(Me.GraficaCapa)
        Me.Capacidad.Controls.Add(Me.Label_curv)
        Me.Capacidad.Controls.Add(Me.TextBox_Capa_Curvy)
        Me.Capacidad.Controls.Add(Me.HScrollBar_Capa_Curvy)
        Me.Capacidad.Controls.Add(Me.Label_Daño)
        Me.Capacidad.Controls.Add(Me.TextBox_Capa_Dy)
        Me.Capacidad.Controls.Add(Me.TextBox_Capa_Dd)
        resources.ApplyResources(Me.Capacidad, "Capacidad")
        Me.Capacidad.Name = "Capacidad"
        '
        'Button_actualizar_Capa
        '
        resources.ApplyResources(Me.Button_actualizar_Capa, "Button_actualizar_Capa")
        Me.Button_actualizar_Capa.Name = "Button_actualizar_Capa"
        Me.Button_actualizar_Capa.UseVisualStyleBackColor = True
        '
        'GroupBox_param_curv_capa
        '
        Me.GroupBox_param_curv_capa.Controls.Add(Me.Label88)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sap)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sdp)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.Label79)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sad)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sdd)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.Label_Sa)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.Label_Sd)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.Label_Ultimo)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.Label_Fluencia)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sau)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Say)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sdu)
        Me.GroupBox_param_curv_capa.Controls.Add(Me.TextBox_Capa_Sdy)
        resources.ApplyResources(Me.GroupBox_param_curv_capa, "GroupBox_param_curv_capa")
        Me.GroupBox_param_curv_capa.Name = "GroupBox_param_curv_capa"
        Me.GroupBox_param_curv_capa.TabStop = False
        '
        'Label88
        '
        resources.ApplyResources(Me.Label88, "Label88")
        Me.Label88.Name = "Label88"
        '
        'TextBox_Capa_Sap
        '
        resources.ApplyResources(Me.TextBox_Capa_Sap, "TextBox_Capa_Sap")
        Me.TextBox_Capa_Sap.Name = "TextBox_Capa_Sap"
        '
        'TextBox_Capa_Sdp
        '
        resources.ApplyResources(Me.TextBox_Capa_Sdp, "TextBox_Capa_Sdp")
        Me.TextBox_Capa_Sdp.Name = "TextBox_Capa_Sdp"
        '
        'Label79
        '
        resources.ApplyResources(Me.Label79, "Label79")
        Me.Label79.Name = "Label79"
        '
        'TextBox_Capa_Sad
        '
        resources.ApplyResources(Me.TextBox_Capa_Sad, "TextBox_Capa_Sad")
        Me.TextBox_Capa_Sad.Name = "TextBox_Capa_Sad"
        '
        'TextBox_Capa_Sdd
        '
        resources.ApplyResources(Me.TextBox_Capa_Sdd, "TextBox_Capa_Sdd")
        Me.TextBox_Capa_Sdd.Name = "TextBox_Capa_Sdd"
        '
        'Label_Sa
        '
        resources.ApplyResources(Me.Label_Sa, "Label_Sa")
        Me.Label_Sa.Name = "Label_Sa"
        '
        'Label_Sd
        '
        resources.ApplyResources(Me.Label_Sd, "Label_Sd")
        Me.Label_Sd.Name = "Label_Sd"
        '
        'Label_Ultimo
        '
        resources.ApplyResources(Me.Label_Ultimo, "Label_Ultimo")
        Me.Label_Ultimo.Name = "Label_Ultimo"
        '
        'Label_Fluencia
        '
        resources.ApplyResources(Me.Label_Fluencia, "Label_Fluencia")
        Me.Label_Fluencia.Name = "Label_Fluencia"
        '
        'TextBox_Capa_Sau
        '
        resources.ApplyResources(Me.TextBox_Capa_Sau, "TextBox_Capa_Sau")
        Me.TextBox_Capa_Sau.Name = "TextBox_Capa_Sau"
        '
        'TextBox_Capa_Say
        '
        resources.ApplyResources(Me.TextBox_Capa_Say, "TextBox_Capa_Say")
        Me.TextBox_Capa_Say.Name = "TextBox_Capa_Say"
        '
        'TextBox_Capa_Sdu
        '
        resources.ApplyResources(Me.TextBox_Capa_Sdu, "TextBox_Capa_Sdu")
        Me.TextBox_Capa_Sdu.Name = "TextBox_Capa_Sdu"
        '
        'TextBox_Capa_Sdy
        '
        resources.ApplyResources(Me.TextBox_Capa_Sdy, "TextBox_Capa_Sdy")
        Me.TextBox_Capa_Sdy.Name = "TextBox_Capa_Sdy"
        '
        'GroupBox_param_capa
        '
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_m)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_l)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_m)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_l)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_a2)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_a1)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_a2)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_a1)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_Te)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_H)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_Te)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_H)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_g)
        Me.GroupBox_param_capa.Controls.Add(Me.TextBox_Capa_Cs)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_g)
        Me.GroupBox_param_capa.Controls.Add(Me.Label_Cs)
        resources.ApplyResources(Me.GroupBox_param_capa, "GroupBox_param_capa")
        Me.GroupBox_param_capa.Name = "GroupBox_param_capa"
        Me.GroupBox_param_capa.TabStop = False
        '
        'TextBox_Capa_m
        '
        resources.ApplyResources(Me.TextBox_Capa_m, "TextBox_Capa_m")
        Me.TextBox_Capa_m.Name = "TextBox_Capa_m"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_m, resources.GetString("TextBox_Capa_m.ToolTip"))
        '
        'TextBox_Capa_l
        '
        resources.ApplyResources(Me.TextBox_Capa_l, "TextBox_Capa_l")
        Me.TextBox_Capa_l.Name = "TextBox_Capa_l"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_l, resources.GetString("TextBox_Capa_l.ToolTip"))
        '
        'Label_m
        '
        resources.ApplyResources(Me.Label_m, "Label_m")
        Me.Label_m.Name = "Label_m"
        '
        'Label_l
        '
        resources.ApplyResources(Me.Label_l, "Label_l")
        Me.Label_l.Name = "Label_l"
        '
        'TextBox_Capa_a2
        '
        resources.ApplyResources(Me.TextBox_Capa_a2, "TextBox_Capa_a2")
        Me.TextBox_Capa_a2.Name = "TextBox_Capa_a2"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_a2, resources.GetString("TextBox_Capa_a2.ToolTip"))
        '
        'TextBox_Capa_a1
        '
        resources.ApplyResources(Me.TextBox_Capa_a1, "TextBox_Capa_a1")
        Me.TextBox_Capa_a1.Name = "TextBox_Capa_a1"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_a1, resources.GetString("TextBox_Capa_a1.ToolTip"))
        '
        'Label_a2
        '
        resources.ApplyResources(Me.Label_a2, "Label_a2")
        Me.Label_a2.Name = "Label_a2"
        '
        'Label_a1
        '
        resources.ApplyResources(Me.Label_a1, "Label_a1")
        Me.Label_a1.Name = "Label_a1"
        '
        'TextBox_Capa_Te
        '
        resources.ApplyResources(Me.TextBox_Capa_Te, "TextBox_Capa_Te")
        Me.TextBox_Capa_Te.Name = "TextBox_Capa_Te"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Te, resources.GetString("TextBox_Capa_Te.ToolTip"))
        '
        'TextBox_Capa_H
        '
        resources.ApplyResources(Me.TextBox_Capa_H, "TextBox_Capa_H")
        Me.TextBox_Capa_H.Name = "TextBox_Capa_H"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_H, resources.GetString("TextBox_Capa_H.ToolTip"))
        '
        'Label_Te
        '
        resources.ApplyResources(Me.Label_Te, "Label_Te")
        Me.Label_Te.Name = "Label_Te"
        '
        'Label_H
        '
        resources.ApplyResources(Me.Label_H, "Label_H")
        Me.Label_H.Name = "Label_H"
        '
        'TextBox_Capa_g
        '
        resources.ApplyResources(Me.TextBox_Capa_g, "TextBox_Capa_g")
        Me.TextBox_Capa_g.Name = "TextBox_Capa_g"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_g, resources.GetString("TextBox_Capa_g.ToolTip"))
        '
        'TextBox_Capa_Cs
        '
        resources.ApplyResources(Me.TextBox_Capa_Cs, "TextBox_Capa_Cs")
        Me.TextBox_Capa_Cs.Name = "TextBox_Capa_Cs"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Cs, resources.GetString("TextBox_Capa_Cs.ToolTip"))
        '
        'Label_g
        '
        resources.ApplyResources(Me.Label_g, "Label_g")
        Me.Label_g.Name = "Label_g"
        '
        'Label_Cs
        '
        resources.ApplyResources(Me.Label_Cs, "Label_Cs")
        Me.Label_Cs.Name = "Label_Cs"
        '
        'ComboBox_Capa_und
        '
        resources.ApplyResources(Me.ComboBox_Capa_und, "ComboBox_Capa_und")
        Me.ComboBox_Capa_und.Items.AddRange(New Object() {resources.GetString("ComboBox_Capa_und.Items"), resources.GetString("ComboBox_Capa_und.Items1")})
        Me.ComboBox_Capa_und.Name = "ComboBox_Capa_und"
        Me.ToolTip1.SetToolTip(Me.ComboBox_Capa_und, resources.GetString("ComboBox_Capa_und.ToolTip"))
        '
        'GraficaCapa
        '
        resources.ApplyResources(Me.GraficaCapa, "GraficaCapa")
        Me.GraficaCapa.Name = "GraficaCapa"
        Me.GraficaCapa.OcxState = CType(resources.GetObject("GraficaCapa.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'Label_curv
        '
        resources.ApplyResources(Me.Label_curv, "Label_curv")
        Me.Label_curv.Name = "Label_curv"
        '
        'TextBox_Capa_Curvy
        '
        resources.ApplyResources(Me.TextBox_Capa_Curvy, "TextBox_Capa_Curvy")
        Me.TextBox_Capa_Curvy.Name = "TextBox_Capa_Curvy"
        '
        'HScrollBar_Capa_Curvy
        '
        resources.ApplyResources(Me.HScrollBar_Capa_Curvy, "HScrollBar_Capa_Curvy")
        Me.HScrollBar_Capa_Curvy.LargeChange = 1
        Me.HScrollBar_Capa_Curvy.Maximum = 109
        Me.HScrollBar_Capa_Curvy.Name = "HScrollBar_Capa_Curvy"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Capa_Curvy, resources.GetString("HScrollBar_Capa_Curvy.ToolTip"))
        '
        'Label_Daño
        '
        resources.ApplyResources(Me.Label_Daño, "Label_Daño")
        Me.Label_Daño.Name = "Label_Daño"
        '
        'TextBox_Capa_Dy
        '
        resources.ApplyResources(Me.TextBox_Capa_Dy, "TextBox_Capa_Dy")
        Me.TextBox_Capa_Dy.Name = "TextBox_Capa_Dy"
        '
        'TextBox_Capa_Dd
        '
        resources.ApplyResources(Me.TextBox_Capa_Dd, "TextBox_Capa_Dd")
        Me.TextBox_Capa_Dd.Name = "TextBox_Capa_Dd"
        '
        'GroupBox_param_daño
        '
        Me.GroupBox_param_daño.Controls.Add(Me.Label8)
        Me.GroupBox_param_daño.Controls.Add(Me.Label26)
        Me.GroupBox_param_daño.Controls.Add(Me.Label3)
        Me.GroupBox_param_daño.Controls.Add(Me.TextBox_Capa_Sdp2)
        Me.GroupBox_param_daño.Controls.Add(Me.Label4)
        Me.GroupBox_param_daño.Controls.Add(Me.TextBox_Capa_Sdu2)
        Me.GroupBox_param_daño.Controls.Add(Me.TextBox_Capa_Curvu)
        Me.GroupBox_param_daño.Controls.Add(Me.HScrollBar_Capa_Curvu)
        Me.GroupBox_param_daño.Controls.Add(Me.TextBox_Capa_Du)
        Me.GroupBox_param_daño.Controls.Add(Me.HScrollBar_Capa_Curvp)
        Me.GroupBox_param_daño.Controls.Add(Me.TextBox_Capa_Dp)
        Me.GroupBox_param_daño.Controls.Add(Me.TextBox_Capa_Curvp)
        resources.ApplyResources(Me.GroupBox_param_daño, "GroupBox_param_daño")
        Me.GroupBox_param_daño.Name = "GroupBox_param_daño"
        Me.GroupBox_param_daño.TabStop = False
        '
        'Label8
        '
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.Name = "Label8"
        '
        'Label26
        '
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.Name = "Label26"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.Name = "Label3"
        '
        'TextBox_Capa_Sdp2
        '
        Me.TextBox_Capa_Sdp2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Capa_Sdp2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Capa_Sdp2, "TextBox_Capa_Sdp2")
        Me.TextBox_Capa_Sdp2.Name = "TextBox_Capa_Sdp2"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Sdp2, resources.GetString("TextBox_Capa_Sdp2.ToolTip"))
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.Name = "Label4"
        '
        'TextBox_Capa_Sdu2
        '
        Me.TextBox_Capa_Sdu2.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Capa_Sdu2.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Capa_Sdu2, "TextBox_Capa_Sdu2")
        Me.TextBox_Capa_Sdu2.Name = "TextBox_Capa_Sdu2"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Sdu2, resources.GetString("TextBox_Capa_Sdu2.ToolTip"))
        '
        'TextBox_Capa_Curvu
        '
        Me.TextBox_Capa_Curvu.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Capa_Curvu.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Capa_Curvu, "TextBox_Capa_Curvu")
        Me.TextBox_Capa_Curvu.Name = "TextBox_Capa_Curvu"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Curvu, resources.GetString("TextBox_Capa_Curvu.ToolTip"))
        '
        'HScrollBar_Capa_Curvu
        '
        resources.ApplyResources(Me.HScrollBar_Capa_Curvu, "HScrollBar_Capa_Curvu")
        Me.HScrollBar_Capa_Curvu.LargeChange = 1
        Me.HScrollBar_Capa_Curvu.Maximum = 109
        Me.HScrollBar_Capa_Curvu.Name = "HScrollBar_Capa_Curvu"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Capa_Curvu, resources.GetString("HScrollBar_Capa_Curvu.ToolTip"))
        '
        'TextBox_Capa_Du
        '
        resources.ApplyResources(Me.TextBox_Capa_Du, "TextBox_Capa_Du")
        Me.TextBox_Capa_Du.Name = "TextBox_Capa_Du"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Du, resources.GetString("TextBox_Capa_Du.ToolTip"))
        '
        'HScrollBar_Capa_Curvp
        '
        resources.ApplyResources(Me.HScrollBar_Capa_Curvp, "HScrollBar_Capa_Curvp")
        Me.HScrollBar_Capa_Curvp.LargeChange = 1
        Me.HScrollBar_Capa_Curvp.Maximum = 109
        Me.HScrollBar_Capa_Curvp.Name = "HScrollBar_Capa_Curvp"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Capa_Curvp, resources.GetString("HScrollBar_Capa_Curvp.ToolTip"))
        '
        'TextBox_Capa_Dp
        '
        resources.ApplyResources(Me.TextBox_Capa_Dp, "TextBox_Capa_Dp")
        Me.TextBox_Capa_Dp.Name = "TextBox_Capa_Dp"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Dp, resources.GetString("TextBox_Capa_Dp.ToolTip"))
        '
        'TextBox_Capa_Curvp
        '
        Me.TextBox_Capa_Curvp.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Capa_Curvp.ForeColor = System.Drawing.SystemColors.ControlDarkDark
        resources.ApplyResources(Me.TextBox_Capa_Curvp, "TextBox_Capa_Curvp")
        Me.TextBox_Capa_Curvp.Name = "TextBox_Capa_Curvp"
        Me.ToolTip1.SetToolTip(Me.TextBox_Capa_Curvp, resources.GetString("TextBox_Capa_Curvp.ToolTip"))
        '
        'GroupBox_Ajusta
        '
        Me.GroupBox_Ajusta.Controls.Add(Me.HScrollBar_Ajuste_punto)
        Me.GroupBox_Ajusta.Controls.Add(Me.VScrollBar_Ajusta_daño)
        Me.GroupBox_Ajusta.Controls.Add(Me.HScrollBar_Ajusta_int)
        Me.GroupBox_Ajusta.Controls.Add(Me.TextBox_Ajusta_Daño)
        Me.GroupBox_Ajusta.Controls.Add(Me.TextBox_Ajusta_int)
        Me.GroupBox_Ajusta.Controls.Add(Me.Label90)
        Me.GroupBox_Ajusta.Controls.Add(Me.Label89)
        Me.GroupBox_Ajusta.Controls.Add(Me.Button_L)
        Me.GroupBox_Ajusta.Controls.Add(Me.Button_R)
        Me.GroupBox_Ajusta.Controls.Add(Me.Button_D)
        Me.GroupBox_Ajusta.Controls.Add(Me.Button_U)
        resources.ApplyResources(Me.GroupBox_Ajusta, "GroupBox_Ajusta")
        Me.GroupBox_Ajusta.Name = "GroupBox_Ajusta"
        Me.GroupBox_Ajusta.TabStop = False
        '
        'HScrollBar_Ajuste_punto
        '
        resources.ApplyResources(Me.HScrollBar_Ajuste_punto, "HScrollBar_Ajuste_punto")
        Me.HScrollBar_Ajuste_punto.LargeChange = 1
        Me.HScrollBar_Ajuste_punto.Name = "HScrollBar_Ajuste_punto"
        '
        'VScrollBar_Ajusta_daño
        '
        resources.ApplyResources(Me.VScrollBar_Ajusta_daño, "VScrollBar_Ajusta_daño")
        Me.VScrollBar_Ajusta_daño.LargeChange = 1
        Me.VScrollBar_Ajusta_daño.Maximum = 1000
        Me.VScrollBar_Ajusta_daño.Name = "VScrollBar_Ajusta_daño"
        Me.VScrollBar_Ajusta_daño.Value = 10
        '
        'HScrollBar_Ajusta_int
        '
        resources.ApplyResources(Me.HScrollBar_Ajusta_int, "HScrollBar_Ajusta_int")
        Me.HScrollBar_Ajusta_int.LargeChange = 1
        Me.HScrollBar_Ajusta_int.Name = "HScrollBar_Ajusta_int"
        Me.HScrollBar_Ajusta_int.Value = 10
        '
        'TextBox_Ajusta_Daño
        '
        Me.TextBox_Ajusta_Daño.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBox_Ajusta_Daño, "TextBox_Ajusta_Daño")
        Me.TextBox_Ajusta_Daño.Name = "TextBox_Ajusta_Daño"
        '
        'TextBox_Ajusta_int
        '
        Me.TextBox_Ajusta_int.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Ajusta_int.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Ajusta_int, "TextBox_Ajusta_int")
        Me.TextBox_Ajusta_int.Name = "TextBox_Ajusta_int"
        '
        'Label90
        '
        resources.ApplyResources(Me.Label90, "Label90")
        Me.Label90.Name = "Label90"
        '
        'Label89
        '
        resources.ApplyResources(Me.Label89, "Label89")
        Me.Label89.Name = "Label89"
        '
        'Button_L
        '
        resources.ApplyResources(Me.Button_L, "Button_L")
        Me.Button_L.Name = "Button_L"
        Me.Button_L.UseVisualStyleBackColor = True
        '
        'Button_R
        '
        resources.ApplyResources(Me.Button_R, "Button_R")
        Me.Button_R.Name = "Button_R"
        Me.Button_R.UseVisualStyleBackColor = True
        '
        'Button_D
        '
        resources.ApplyResources(Me.Button_D, "Button_D")
        Me.Button_D.Name = "Button_D"
        Me.Button_D.UseVisualStyleBackColor = True
        '
        'Button_U
        '
        resources.ApplyResources(Me.Button_U, "Button_U")
        Me.Button_U.Name = "Button_U"
        Me.Button_U.UseVisualStyleBackColor = True
        '
        'GroupBox_grafica_vul
        '
        Me.GroupBox_grafica_vul.Controls.Add(Me.CheckBox_Ajusta)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Label91)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Button_Ajuste_desv)
        Me.GroupBox_grafica_vul.Controls.Add(Me.ComboBox_Unidad)
        Me.GroupBox_grafica_vul.Controls.Add(Me.TextBox_SigmaE)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Label30)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Label31)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Label56)
        Me.GroupBox_grafica_vul.Controls.Add(Me.TextBox_SigmaMax)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Label28)
        Me.GroupBox_grafica_vul.Controls.Add(Me.Label27)
        Me.GroupBox_grafica_vul.Controls.Add(Me.TextBox_NoPuntos)
        Me.GroupBox_grafica_vul.Controls.Add(Me.TextBox_delta)
        Me.GroupBox_grafica_vul.Controls.Add(Me.ComboBox_Intensidad)
        Me.GroupBox_grafica_vul.Controls.Add(Me.GraficaVul)
        resources.ApplyResources(Me.GroupBox_grafica_vul, "GroupBox_grafica_vul")
        Me.GroupBox_grafica_vul.Name = "GroupBox_grafica_vul"
        Me.GroupBox_grafica_vul.TabStop = False
        '
        'CheckBox_Ajusta
        '
        resources.ApplyResources(Me.CheckBox_Ajusta, "CheckBox_Ajusta")
        Me.CheckBox_Ajusta.BackColor = System.Drawing.SystemColors.Window
        Me.CheckBox_Ajusta.Name = "CheckBox_Ajusta"
        Me.ToolTip1.SetToolTip(Me.CheckBox_Ajusta, resources.GetString("CheckBox_Ajusta.ToolTip"))
        Me.CheckBox_Ajusta.UseVisualStyleBackColor = False
        '
        'Label91
        '
        resources.ApplyResources(Me.Label91, "Label91")
        Me.Label91.BackColor = System.Drawing.SystemColors.Window
        Me.Label91.Name = "Label91"
        '
        'Button_Ajuste_desv
        '
        resources.ApplyResources(Me.Button_Ajuste_desv, "Button_Ajuste_desv")
        Me.Button_Ajuste_desv.Name = "Button_Ajuste_desv"
        Me.ToolTip1.SetToolTip(Me.Button_Ajuste_desv, resources.GetString("Button_Ajuste_desv.ToolTip"))
        Me.Button_Ajuste_desv.UseVisualStyleBackColor = True
        '
        'ComboBox_Unidad
        '
        resources.ApplyResources(Me.ComboBox_Unidad, "ComboBox_Unidad")
        Me.ComboBox_Unidad.FormattingEnabled = True
        Me.ComboBox_Unidad.Items.AddRange(New Object() {resources.GetString("ComboBox_Unidad.Items"), resources.GetString("ComboBox_Unidad.Items1"), resources.GetString("ComboBox_Unidad.Items2"), resources.GetString("ComboBox_Unidad.Items3"), resources.GetString("ComboBox_Unidad.Items4"), resources.GetString("ComboBox_Unidad.Items5"), resources.GetString("ComboBox_Unidad.Items6"), resources.GetString("ComboBox_Unidad.Items7"), resources.GetString("ComboBox_Unidad.Items8")})
        Me.ComboBox_Unidad.Name = "ComboBox_Unidad"
        Me.ToolTip1.SetToolTip(Me.ComboBox_Unidad, resources.GetString("ComboBox_Unidad.ToolTip"))
        '
        'TextBox_SigmaE
        '
        Me.TextBox_SigmaE.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_SigmaE.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Me.TextBox_SigmaE, "TextBox_SigmaE")
        Me.TextBox_SigmaE.Name = "TextBox_SigmaE"
        Me.ToolTip1.SetToolTip(Me.TextBox_SigmaE, resources.GetString("TextBox_SigmaE.ToolTip"))
        '
        'Label30
        '
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.BackColor = System.Drawing.SystemColors.Window
        Me.Label30.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label30.Name = "Label30"
        '
        'Label31
        '
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.BackColor = System.Drawing.SystemColors.Window
        Me.Label31.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label31.Name = "Label31"
        '
        'Label56
        '
        resources.ApplyResources(Me.Label56, "Label56")
        Me.Label56.BackColor = System.Drawing.SystemColors.Window
        Me.Label56.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label56.Name = "Label56"
        '
        'TextBox_SigmaMax
        '
        Me.TextBox_SigmaMax.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_SigmaMax.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Me.TextBox_SigmaMax, "TextBox_SigmaMax")
        Me.TextBox_SigmaMax.Name = "TextBox_SigmaMax"
        Me.ToolTip1.SetToolTip(Me.TextBox_SigmaMax, resources.GetString("TextBox_SigmaMax.ToolTip"))
        '
        'Label28
        '
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.BackColor = System.Drawing.SystemColors.Window
        Me.Label28.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label28.Name = "Label28"
        '
        'Label27
        '
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.BackColor = System.Drawing.SystemColors.Window
        Me.Label27.ForeColor = System.Drawing.SystemColors.GrayText
        Me.Label27.Name = "Label27"
        '
        'TextBox_NoPuntos
        '
        Me.TextBox_NoPuntos.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_NoPuntos.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Me.TextBox_NoPuntos, "TextBox_NoPuntos")
        Me.TextBox_NoPuntos.Name = "TextBox_NoPuntos"
        Me.ToolTip1.SetToolTip(Me.TextBox_NoPuntos, resources.GetString("TextBox_NoPuntos.ToolTip"))
        '
        'TextBox_delta
        '
        Me.TextBox_delta.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.TextBox_delta.ForeColor = System.Drawing.SystemColors.GrayText
        resources.ApplyResources(Me.TextBox_delta, "TextBox_delta")
        Me.TextBox_delta.Name = "TextBox_delta"
        Me.ToolTip1.SetToolTip(Me.TextBox_delta, resources.GetString("TextBox_delta.ToolTip"))
        '
        'ComboBox_Intensidad
        '
        resources.ApplyResources(Me.ComboBox_Intensidad, "ComboBox_Intensidad")
        Me.ComboBox_Intensidad.FormattingEnabled = True
        Me.ComboBox_Intensidad.Items.AddRange(New Object() {resources.GetString("ComboBox_Intensidad.Items"), resources.GetString("ComboBox_Intensidad.Items1"), resources.GetString("ComboBox_Intensidad.Items2"), resources.GetString("ComboBox_Intensidad.Items3"), resources.GetString("ComboBox_Intensidad.Items4"), resources.GetString("ComboBox_Intensidad.Items5"), resources.GetString("ComboBox_Intensidad.Items6"), resources.GetString("ComboBox_Intensidad.Items7"), resources.GetString("ComboBox_Intensidad.Items8"), resources.GetString("ComboBox_Intensidad.Items9"), resources.GetString("ComboBox_Intensidad.Items10")})
        Me.ComboBox_Intensidad.Name = "ComboBox_Intensidad"
        Me.ToolTip1.SetToolTip(Me.ComboBox_Intensidad, resources.GetString("ComboBox_Intensidad.ToolTip"))
        '
        'GraficaVul
        '
        resources.ApplyResources(Me.GraficaVul, "GraficaVul")
        Me.GraficaVul.Name = "GraficaVul"
        Me.GraficaVul.OcxState = CType(resources.GetObject("GraficaVul.OcxState"), System.Windows.Forms.AxHost.State)
        '
        'ComboCurvas
        '
        resources.ApplyResources(Me.ComboCurvas, "ComboCurvas")
        Me.ComboCurvas.FormattingEnabled = True
        Me.ComboCurvas.Name = "ComboCurvas"
        '
        'Datos_Curva
        '
        Me.Datos_Curva.Controls.Add(Me.Label7)
        Me.Datos_Curva.Controls.Add(Me.Label6)
        Me.Datos_Curva.Controls.Add(Me.Label5)
        Me.Datos_Curva.Controls.Add(Me.Fecha)
        Me.Datos_Curva.Controls.Add(Me.Creador)
        Me.Datos_Curva.Controls.Add(Me.Proyecto)
        Me.Datos_Curva.Controls.Add(Me.Label1_5)
        Me.Datos_Curva.Controls.Add(Me.Nombre_Curva)
        Me.Datos_Curva.Controls.Add(Me.Label1_4)
        Me.Datos_Curva.Controls.Add(Me.Label1_3)
        Me.Datos_Curva.Controls.Add(Me.ComboAmenaza)
        Me.Datos_Curva.Controls.Add(Me.Label1_1)
        Me.Datos_Curva.Controls.Add(Me.Desc_Curva)
        Me.Datos_Curva.Controls.Add(Me.ComboCurvas2)
        Me.Datos_Curva.Controls.Add(Me.ComboCurvas)
        resources.ApplyResources(Me.Datos_Curva, "Datos_Curva")
        Me.Datos_Curva.Name = "Datos_Curva"
        Me.Datos_Curva.TabStop = False
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.Name = "Label6"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.Name = "Label5"
        '
        'Fecha
        '
        resources.ApplyResources(Me.Fecha, "Fecha")
        Me.Fecha.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.Fecha.Name = "Fecha"
        '
        'Creador
        '
        resources.ApplyResources(Me.Creador, "Creador")
        Me.Creador.Name = "Creador"
        '
        'Proyecto
        '
        resources.ApplyResources(Me.Proyecto, "Proyecto")
        Me.Proyecto.Name = "Proyecto"
        '
        'Label1_5
        '
        resources.ApplyResources(Me.Label1_5, "Label1_5")
        Me.Label1_5.Name = "Label1_5"
        '
        'Nombre_Curva
        '
        resources.ApplyResources(Me.Nombre_Curva, "Nombre_Curva")
        Me.Nombre_Curva.Name = "Nombre_Curva"
        '
        'Label1_4
        '
        resources.ApplyResources(Me.Label1_4, "Label1_4")
        Me.Label1_4.Name = "Label1_4"
        '
        'Label1_3
        '
        resources.ApplyResources(Me.Label1_3, "Label1_3")
        Me.Label1_3.Name = "Label1_3"
        '
        'ComboAmenaza
        '
        Me.ComboAmenaza.FormattingEnabled = True
        Me.ComboAmenaza.Items.AddRange(New Object() {resources.GetString("ComboAmenaza.Items"), resources.GetString("ComboAmenaza.Items1"), resources.GetString("ComboAmenaza.Items2"), resources.GetString("ComboAmenaza.Items3"), resources.GetString("ComboAmenaza.Items4"), resources.GetString("ComboAmenaza.Items5")})
        resources.ApplyResources(Me.ComboAmenaza, "ComboAmenaza")
        Me.ComboAmenaza.Name = "ComboAmenaza"
        Me.ToolTip1.SetToolTip(Me.ComboAmenaza, resources.GetString("ComboAmenaza.ToolTip"))
        '
        'Label1_1
        '
        resources.ApplyResources(Me.Label1_1, "Label1_1")
        Me.Label1_1.Name = "Label1_1"
        '
        'Desc_Curva
        '
        resources.ApplyResources(Me.Desc_Curva, "Desc_Curva")
        Me.Desc_Curva.Name = "Desc_Curva"
        Me.Desc_Curva.ShortcutsEnabled = False
        '
        'ComboCurvas2
        '
        resources.ApplyResources(Me.ComboCurvas2, "ComboCurvas2")
        Me.ComboCurvas2.FormattingEnabled = True
        Me.ComboCurvas2.Name = "ComboCurvas2"
        '
        'GroupBox_Arch_fvu
        '
        Me.GroupBox_Arch_fvu.Controls.Add(Me.Label55)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.Label54)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.Label53)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.Button_SubeNivel)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.TextBoxDir)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.ListBox8)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.ComboBox3)
        Me.GroupBox_Arch_fvu.Controls.Add(Me.ListBox7)
        resources.ApplyResources(Me.GroupBox_Arch_fvu, "GroupBox_Arch_fvu")
        Me.GroupBox_Arch_fvu.Name = "GroupBox_Arch_fvu"
        Me.GroupBox_Arch_fvu.TabStop = False
        '
        'Label55
        '
        resources.ApplyResources(Me.Label55, "Label55")
        Me.Label55.Name = "Label55"
        '
        'Label54
        '
        resources.ApplyResources(Me.Label54, "Label54")
        Me.Label54.Name = "Label54"
        '
        'Label53
        '
        resources.ApplyResources(Me.Label53, "Label53")
        Me.Label53.Name = "Label53"
        '
        'Button_SubeNivel
        '
        resources.ApplyResources(Me.Button_SubeNivel, "Button_SubeNivel")
        Me.Button_SubeNivel.Name = "Button_SubeNivel"
        Me.ToolTip1.SetToolTip(Me.Button_SubeNivel, resources.GetString("Button_SubeNivel.ToolTip"))
        Me.Button_SubeNivel.UseVisualStyleBackColor = True
        '
        'TextBoxDir
        '
        Me.TextBoxDir.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBoxDir, "TextBoxDir")
        Me.TextBoxDir.Name = "TextBoxDir"
        '
        'ListBox8
        '
        Me.ListBox8.FormattingEnabled = True
        Me.ListBox8.Items.AddRange(New Object() {resources.GetString("ListBox8.Items")})
        resources.ApplyResources(Me.ListBox8, "ListBox8")
        Me.ListBox8.Name = "ListBox8"
        Me.ToolTip1.SetToolTip(Me.ListBox8, resources.GetString("ListBox8.ToolTip"))
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox3, "ComboBox3")
        Me.ComboBox3.Name = "ComboBox3"
        '
        'ListBox7
        '
        resources.ApplyResources(Me.ListBox7, "ListBox7")
        Me.ListBox7.FormattingEnabled = True
        Me.ListBox7.Items.AddRange(New Object() {resources.GetString("ListBox7.Items")})
        Me.ListBox7.Name = "ListBox7"
        Me.ToolTip1.SetToolTip(Me.ListBox7, resources.GetString("ListBox7.ToolTip"))
        '
        'GroupBoxVul
        '
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Inunda_hum)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Inunda_fis)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_vul_fis)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_vul_hum)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Viento_fis)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_FlujoViento_hum)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Sismo_hum)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Flujos_fis)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Tephra_fis)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_Tephra_hum)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_List_Archivos)
        Me.GroupBoxVul.Controls.Add(Me.GroupBox_vul_puntos)
        resources.ApplyResources(Me.GroupBoxVul, "GroupBoxVul")
        Me.GroupBoxVul.Name = "GroupBoxVul"
        Me.GroupBoxVul.TabStop = False
        '
        'GroupBox_Inunda_hum
        '
        Me.GroupBox_Inunda_hum.Controls.Add(Me.Label18)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.TextBox_Inund_hum_max)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.HScrollBar_Inunda_hum_max)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.Label60)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.TextBox_Inunda_Vict)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.HScrollBar_Inunda_Vict)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.Label59)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.TextBox_Inunda_desv)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.HScrollBar_Inunda_AM_desv)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.Label58)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.TextBox_Inunda_ProfMed)
        Me.GroupBox_Inunda_hum.Controls.Add(Me.HScrollBar_Inunda_AM_Med)
        resources.ApplyResources(Me.GroupBox_Inunda_hum, "GroupBox_Inunda_hum")
        Me.GroupBox_Inunda_hum.Name = "GroupBox_Inunda_hum"
        Me.GroupBox_Inunda_hum.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'TextBox_Inund_hum_max
        '
        Me.TextBox_Inund_hum_max.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Inund_hum_max.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Inund_hum_max, "TextBox_Inund_hum_max")
        Me.TextBox_Inund_hum_max.Name = "TextBox_Inund_hum_max"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_hum_max, resources.GetString("TextBox_Inund_hum_max.ToolTip"))
        '
        'HScrollBar_Inunda_hum_max
        '
        resources.ApplyResources(Me.HScrollBar_Inunda_hum_max, "HScrollBar_Inunda_hum_max")
        Me.HScrollBar_Inunda_hum_max.Maximum = 109
        Me.HScrollBar_Inunda_hum_max.Minimum = 1
        Me.HScrollBar_Inunda_hum_max.Name = "HScrollBar_Inunda_hum_max"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Inunda_hum_max, resources.GetString("HScrollBar_Inunda_hum_max.ToolTip"))
        Me.HScrollBar_Inunda_hum_max.Value = 100
        '
        'Label60
        '
        resources.ApplyResources(Me.Label60, "Label60")
        Me.Label60.Name = "Label60"
        '
        'TextBox_Inunda_Vict
        '
        Me.TextBox_Inunda_Vict.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Inunda_Vict.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Inunda_Vict, "TextBox_Inunda_Vict")
        Me.TextBox_Inunda_Vict.Name = "TextBox_Inunda_Vict"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inunda_Vict, resources.GetString("TextBox_Inunda_Vict.ToolTip"))
        '
        'HScrollBar_Inunda_Vict
        '
        resources.ApplyResources(Me.HScrollBar_Inunda_Vict, "HScrollBar_Inunda_Vict")
        Me.HScrollBar_Inunda_Vict.Maximum = 109
        Me.HScrollBar_Inunda_Vict.Minimum = 1
        Me.HScrollBar_Inunda_Vict.Name = "HScrollBar_Inunda_Vict"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Inunda_Vict, resources.GetString("HScrollBar_Inunda_Vict.ToolTip"))
        Me.HScrollBar_Inunda_Vict.Value = 1
        '
        'Label59
        '
        resources.ApplyResources(Me.Label59, "Label59")
        Me.Label59.Name = "Label59"
        '
        'TextBox_Inunda_desv
        '
        Me.TextBox_Inunda_desv.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Inunda_desv.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Inunda_desv, "TextBox_Inunda_desv")
        Me.TextBox_Inunda_desv.Name = "TextBox_Inunda_desv"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inunda_desv, resources.GetString("TextBox_Inunda_desv.ToolTip"))
        '
        'HScrollBar_Inunda_AM_desv
        '
        resources.ApplyResources(Me.HScrollBar_Inunda_AM_desv, "HScrollBar_Inunda_AM_desv")
        Me.HScrollBar_Inunda_AM_desv.Maximum = 59
        Me.HScrollBar_Inunda_AM_desv.Minimum = 1
        Me.HScrollBar_Inunda_AM_desv.Name = "HScrollBar_Inunda_AM_desv"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Inunda_AM_desv, resources.GetString("HScrollBar_Inunda_AM_desv.ToolTip"))
        Me.HScrollBar_Inunda_AM_desv.Value = 1
        '
        'Label58
        '
        resources.ApplyResources(Me.Label58, "Label58")
        Me.Label58.Name = "Label58"
        '
        'TextBox_Inunda_ProfMed
        '
        Me.TextBox_Inunda_ProfMed.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Inunda_ProfMed.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Inunda_ProfMed, "TextBox_Inunda_ProfMed")
        Me.TextBox_Inunda_ProfMed.Name = "TextBox_Inunda_ProfMed"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inunda_ProfMed, resources.GetString("TextBox_Inunda_ProfMed.ToolTip"))
        '
        'HScrollBar_Inunda_AM_Med
        '
        resources.ApplyResources(Me.HScrollBar_Inunda_AM_Med, "HScrollBar_Inunda_AM_Med")
        Me.HScrollBar_Inunda_AM_Med.Maximum = 109
        Me.HScrollBar_Inunda_AM_Med.Minimum = 1
        Me.HScrollBar_Inunda_AM_Med.Name = "HScrollBar_Inunda_AM_Med"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Inunda_AM_Med, resources.GetString("HScrollBar_Inunda_AM_Med.ToolTip"))
        Me.HScrollBar_Inunda_AM_Med.Value = 1
        '
        'GroupBox_Inunda_fis
        '
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label17)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.TextBox_Inund_fis_max)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.HScrollBar_Inunda_fis_max)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Combo_Inunda_unid)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label40)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.TextBox_Inund_Curv)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.HScrollBar_Inund_Curv)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label39)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label37)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label38)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.TextBox_Inund_DañoMed)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.TextBox_Inund_IntMed)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label35)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.Label36)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.TextBox_Inund_Dh)
        Me.GroupBox_Inunda_fis.Controls.Add(Me.TextBox_Inund_Npisos)
        resources.ApplyResources(Me.GroupBox_Inunda_fis, "GroupBox_Inunda_fis")
        Me.GroupBox_Inunda_fis.Name = "GroupBox_Inunda_fis"
        Me.GroupBox_Inunda_fis.TabStop = False
        '
        'Label17
        '
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.Name = "Label17"
        '
        'TextBox_Inund_fis_max
        '
        Me.TextBox_Inund_fis_max.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_Inund_fis_max.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Inund_fis_max, "TextBox_Inund_fis_max")
        Me.TextBox_Inund_fis_max.Name = "TextBox_Inund_fis_max"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_fis_max, resources.GetString("TextBox_Inund_fis_max.ToolTip"))
        '
        'HScrollBar_Inunda_fis_max
        '
        resources.ApplyResources(Me.HScrollBar_Inunda_fis_max, "HScrollBar_Inunda_fis_max")
        Me.HScrollBar_Inunda_fis_max.Maximum = 109
        Me.HScrollBar_Inunda_fis_max.Minimum = 1
        Me.HScrollBar_Inunda_fis_max.Name = "HScrollBar_Inunda_fis_max"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Inunda_fis_max, resources.GetString("HScrollBar_Inunda_fis_max.ToolTip"))
        Me.HScrollBar_Inunda_fis_max.Value = 100
        '
        'Combo_Inunda_unid
        '
        Me.Combo_Inunda_unid.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_Inunda_unid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_Inunda_unid.FormattingEnabled = True
        Me.Combo_Inunda_unid.Items.AddRange(New Object() {resources.GetString("Combo_Inunda_unid.Items"), resources.GetString("Combo_Inunda_unid.Items1")})
        resources.ApplyResources(Me.Combo_Inunda_unid, "Combo_Inunda_unid")
        Me.Combo_Inunda_unid.Name = "Combo_Inunda_unid"
        Me.ToolTip1.SetToolTip(Me.Combo_Inunda_unid, resources.GetString("Combo_Inunda_unid.ToolTip"))
        '
        'Label40
        '
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.Name = "Label40"
        '
        'TextBox_Inund_Curv
        '
        Me.TextBox_Inund_Curv.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Inund_Curv.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Inund_Curv, "TextBox_Inund_Curv")
        Me.TextBox_Inund_Curv.Name = "TextBox_Inund_Curv"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_Curv, resources.GetString("TextBox_Inund_Curv.ToolTip"))
        '
        'HScrollBar_Inund_Curv
        '
        resources.ApplyResources(Me.HScrollBar_Inund_Curv, "HScrollBar_Inund_Curv")
        Me.HScrollBar_Inund_Curv.Maximum = 109
        Me.HScrollBar_Inund_Curv.Minimum = 1
        Me.HScrollBar_Inund_Curv.Name = "HScrollBar_Inund_Curv"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Inund_Curv, resources.GetString("HScrollBar_Inund_Curv.ToolTip"))
        Me.HScrollBar_Inund_Curv.Value = 1
        '
        'Label39
        '
        resources.ApplyResources(Me.Label39, "Label39")
        Me.Label39.Name = "Label39"
        '
        'Label37
        '
        resources.ApplyResources(Me.Label37, "Label37")
        Me.Label37.Name = "Label37"
        '
        'Label38
        '
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.Name = "Label38"
        '
        'TextBox_Inund_DañoMed
        '
        resources.ApplyResources(Me.TextBox_Inund_DañoMed, "TextBox_Inund_DañoMed")
        Me.TextBox_Inund_DañoMed.Name = "TextBox_Inund_DañoMed"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_DañoMed, resources.GetString("TextBox_Inund_DañoMed.ToolTip"))
        '
        'TextBox_Inund_IntMed
        '
        resources.ApplyResources(Me.TextBox_Inund_IntMed, "TextBox_Inund_IntMed")
        Me.TextBox_Inund_IntMed.Name = "TextBox_Inund_IntMed"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_IntMed, resources.GetString("TextBox_Inund_IntMed.ToolTip"))
        '
        'Label35
        '
        resources.ApplyResources(Me.Label35, "Label35")
        Me.Label35.Name = "Label35"
        '
        'Label36
        '
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.Name = "Label36"
        '
        'TextBox_Inund_Dh
        '
        resources.ApplyResources(Me.TextBox_Inund_Dh, "TextBox_Inund_Dh")
        Me.TextBox_Inund_Dh.Name = "TextBox_Inund_Dh"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_Dh, resources.GetString("TextBox_Inund_Dh.ToolTip"))
        '
        'TextBox_Inund_Npisos
        '
        resources.ApplyResources(Me.TextBox_Inund_Npisos, "TextBox_Inund_Npisos")
        Me.TextBox_Inund_Npisos.Name = "TextBox_Inund_Npisos"
        Me.ToolTip1.SetToolTip(Me.TextBox_Inund_Npisos, resources.GetString("TextBox_Inund_Npisos.ToolTip"))
        '
        'GroupBox_vul_fis
        '
        Me.GroupBox_vul_fis.Controls.Add(Me.Label13)
        Me.GroupBox_vul_fis.Controls.Add(Me.Label14)
        Me.GroupBox_vul_fis.Controls.Add(Me.TextBox_vul_max_fis)
        Me.GroupBox_vul_fis.Controls.Add(Me.HScrollBar_vul_max_fis)
        Me.GroupBox_vul_fis.Controls.Add(Me.Label83)
        Me.GroupBox_vul_fis.Controls.Add(Me.Label82)
        Me.GroupBox_vul_fis.Controls.Add(Me.Label80)
        Me.GroupBox_vul_fis.Controls.Add(Me.TextBox_vul_beta_fis)
        Me.GroupBox_vul_fis.Controls.Add(Me.HScrollBar_vul_beta_fis)
        Me.GroupBox_vul_fis.Controls.Add(Me.Label81)
        Me.GroupBox_vul_fis.Controls.Add(Me.TextBox_vul_miu_fis)
        Me.GroupBox_vul_fis.Controls.Add(Me.HScrollBar_vul_miu_fis)
        resources.ApplyResources(Me.GroupBox_vul_fis, "GroupBox_vul_fis")
        Me.GroupBox_vul_fis.Name = "GroupBox_vul_fis"
        Me.GroupBox_vul_fis.TabStop = False
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.Name = "Label14"
        '
        'TextBox_vul_max_fis
        '
        Me.TextBox_vul_max_fis.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_vul_max_fis.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_vul_max_fis, "TextBox_vul_max_fis")
        Me.TextBox_vul_max_fis.Name = "TextBox_vul_max_fis"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_max_fis, resources.GetString("TextBox_vul_max_fis.ToolTip"))
        '
        'HScrollBar_vul_max_fis
        '
        resources.ApplyResources(Me.HScrollBar_vul_max_fis, "HScrollBar_vul_max_fis")
        Me.HScrollBar_vul_max_fis.Maximum = 109
        Me.HScrollBar_vul_max_fis.Minimum = 1
        Me.HScrollBar_vul_max_fis.Name = "HScrollBar_vul_max_fis"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_vul_max_fis, resources.GetString("HScrollBar_vul_max_fis.ToolTip"))
        Me.HScrollBar_vul_max_fis.Value = 100
        '
        'Label83
        '
        resources.ApplyResources(Me.Label83, "Label83")
        Me.Label83.Name = "Label83"
        '
        'Label82
        '
        resources.ApplyResources(Me.Label82, "Label82")
        Me.Label82.Name = "Label82"
        '
        'Label80
        '
        resources.ApplyResources(Me.Label80, "Label80")
        Me.Label80.Name = "Label80"
        '
        'TextBox_vul_beta_fis
        '
        Me.TextBox_vul_beta_fis.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_vul_beta_fis.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_vul_beta_fis, "TextBox_vul_beta_fis")
        Me.TextBox_vul_beta_fis.Name = "TextBox_vul_beta_fis"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_beta_fis, resources.GetString("TextBox_vul_beta_fis.ToolTip"))
        '
        'HScrollBar_vul_beta_fis
        '
        resources.ApplyResources(Me.HScrollBar_vul_beta_fis, "HScrollBar_vul_beta_fis")
        Me.HScrollBar_vul_beta_fis.Maximum = 109
        Me.HScrollBar_vul_beta_fis.Minimum = 1
        Me.HScrollBar_vul_beta_fis.Name = "HScrollBar_vul_beta_fis"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_vul_beta_fis, resources.GetString("HScrollBar_vul_beta_fis.ToolTip"))
        Me.HScrollBar_vul_beta_fis.Value = 1
        '
        'Label81
        '
        resources.ApplyResources(Me.Label81, "Label81")
        Me.Label81.Name = "Label81"
        '
        'TextBox_vul_miu_fis
        '
        Me.TextBox_vul_miu_fis.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_vul_miu_fis.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_vul_miu_fis, "TextBox_vul_miu_fis")
        Me.TextBox_vul_miu_fis.Name = "TextBox_vul_miu_fis"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_miu_fis, resources.GetString("TextBox_vul_miu_fis.ToolTip"))
        '
        'HScrollBar_vul_miu_fis
        '
        resources.ApplyResources(Me.HScrollBar_vul_miu_fis, "HScrollBar_vul_miu_fis")
        Me.HScrollBar_vul_miu_fis.LargeChange = 100
        Me.HScrollBar_vul_miu_fis.Maximum = 1009
        Me.HScrollBar_vul_miu_fis.Minimum = 1
        Me.HScrollBar_vul_miu_fis.Name = "HScrollBar_vul_miu_fis"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_vul_miu_fis, resources.GetString("HScrollBar_vul_miu_fis.ToolTip"))
        Me.HScrollBar_vul_miu_fis.Value = 1
        '
        'GroupBox_vul_hum
        '
        Me.GroupBox_vul_hum.Controls.Add(Me.Label16)
        Me.GroupBox_vul_hum.Controls.Add(Me.Label15)
        Me.GroupBox_vul_hum.Controls.Add(Me.TextBox_vul_max_hum)
        Me.GroupBox_vul_hum.Controls.Add(Me.HScrollBar_vul_max_hum)
        Me.GroupBox_vul_hum.Controls.Add(Me.Label84)
        Me.GroupBox_vul_hum.Controls.Add(Me.Label86)
        Me.GroupBox_vul_hum.Controls.Add(Me.TextBox_vul_beta_hum)
        Me.GroupBox_vul_hum.Controls.Add(Me.HScrollBar_vul_beta_hum)
        Me.GroupBox_vul_hum.Controls.Add(Me.TextBox_vul_miu_hum)
        Me.GroupBox_vul_hum.Controls.Add(Me.HScrollBar_vul_miu_hum)
        resources.ApplyResources(Me.GroupBox_vul_hum, "GroupBox_vul_hum")
        Me.GroupBox_vul_hum.Name = "GroupBox_vul_hum"
        Me.GroupBox_vul_hum.TabStop = False
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.Name = "Label15"
        '
        'TextBox_vul_max_hum
        '
        Me.TextBox_vul_max_hum.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_vul_max_hum.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_vul_max_hum, "TextBox_vul_max_hum")
        Me.TextBox_vul_max_hum.Name = "TextBox_vul_max_hum"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_max_hum, resources.GetString("TextBox_vul_max_hum.ToolTip"))
        '
        'HScrollBar_vul_max_hum
        '
        resources.ApplyResources(Me.HScrollBar_vul_max_hum, "HScrollBar_vul_max_hum")
        Me.HScrollBar_vul_max_hum.Maximum = 109
        Me.HScrollBar_vul_max_hum.Minimum = 1
        Me.HScrollBar_vul_max_hum.Name = "HScrollBar_vul_max_hum"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_vul_max_hum, resources.GetString("HScrollBar_vul_max_hum.ToolTip"))
        Me.HScrollBar_vul_max_hum.Value = 100
        '
        'Label84
        '
        resources.ApplyResources(Me.Label84, "Label84")
        Me.Label84.Name = "Label84"
        '
        'Label86
        '
        resources.ApplyResources(Me.Label86, "Label86")
        Me.Label86.Name = "Label86"
        '
        'TextBox_vul_beta_hum
        '
        Me.TextBox_vul_beta_hum.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_vul_beta_hum.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_vul_beta_hum, "TextBox_vul_beta_hum")
        Me.TextBox_vul_beta_hum.Name = "TextBox_vul_beta_hum"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_beta_hum, resources.GetString("TextBox_vul_beta_hum.ToolTip"))
        '
        'HScrollBar_vul_beta_hum
        '
        resources.ApplyResources(Me.HScrollBar_vul_beta_hum, "HScrollBar_vul_beta_hum")
        Me.HScrollBar_vul_beta_hum.Maximum = 109
        Me.HScrollBar_vul_beta_hum.Minimum = 1
        Me.HScrollBar_vul_beta_hum.Name = "HScrollBar_vul_beta_hum"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_vul_beta_hum, resources.GetString("HScrollBar_vul_beta_hum.ToolTip"))
        Me.HScrollBar_vul_beta_hum.Value = 1
        '
        'TextBox_vul_miu_hum
        '
        Me.TextBox_vul_miu_hum.BackColor = System.Drawing.SystemColors.Window
        Me.TextBox_vul_miu_hum.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_vul_miu_hum, "TextBox_vul_miu_hum")
        Me.TextBox_vul_miu_hum.Name = "TextBox_vul_miu_hum"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_miu_hum, resources.GetString("TextBox_vul_miu_hum.ToolTip"))
        '
        'HScrollBar_vul_miu_hum
        '
        resources.ApplyResources(Me.HScrollBar_vul_miu_hum, "HScrollBar_vul_miu_hum")
        Me.HScrollBar_vul_miu_hum.LargeChange = 100
        Me.HScrollBar_vul_miu_hum.Maximum = 10009
        Me.HScrollBar_vul_miu_hum.Minimum = 1
        Me.HScrollBar_vul_miu_hum.Name = "HScrollBar_vul_miu_hum"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_vul_miu_hum, resources.GetString("HScrollBar_vul_miu_hum.ToolTip"))
        Me.HScrollBar_vul_miu_hum.Value = 1
        '
        'GroupBox_Viento_fis
        '
        Me.GroupBox_Viento_fis.Controls.Add(Me.Combo_Viento_unid)
        Me.GroupBox_Viento_fis.Controls.Add(Me.Label41)
        Me.GroupBox_Viento_fis.Controls.Add(Me.TextBox_Viento_Curv)
        Me.GroupBox_Viento_fis.Controls.Add(Me.HScrollBar_Viento_Curv)
        Me.GroupBox_Viento_fis.Controls.Add(Me.Label34)
        Me.GroupBox_Viento_fis.Controls.Add(Me.Label33)
        Me.GroupBox_Viento_fis.Controls.Add(Me.Label32)
        Me.GroupBox_Viento_fis.Controls.Add(Me.TextBox_Viento_ro)
        Me.GroupBox_Viento_fis.Controls.Add(Me.TextBox_Viento_b)
        Me.GroupBox_Viento_fis.Controls.Add(Me.TextBox_Viento_g)
        resources.ApplyResources(Me.GroupBox_Viento_fis, "GroupBox_Viento_fis")
        Me.GroupBox_Viento_fis.Name = "GroupBox_Viento_fis"
        Me.GroupBox_Viento_fis.TabStop = False
        '
        'Combo_Viento_unid
        '
        Me.Combo_Viento_unid.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_Viento_unid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_Viento_unid.FormattingEnabled = True
        Me.Combo_Viento_unid.Items.AddRange(New Object() {resources.GetString("Combo_Viento_unid.Items"), resources.GetString("Combo_Viento_unid.Items1")})
        resources.ApplyResources(Me.Combo_Viento_unid, "Combo_Viento_unid")
        Me.Combo_Viento_unid.Name = "Combo_Viento_unid"
        Me.ToolTip1.SetToolTip(Me.Combo_Viento_unid, resources.GetString("Combo_Viento_unid.ToolTip"))
        '
        'Label41
        '
        resources.ApplyResources(Me.Label41, "Label41")
        Me.Label41.Name = "Label41"
        '
        'TextBox_Viento_Curv
        '
        Me.TextBox_Viento_Curv.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBox_Viento_Curv, "TextBox_Viento_Curv")
        Me.TextBox_Viento_Curv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Viento_Curv.Name = "TextBox_Viento_Curv"
        '
        'HScrollBar_Viento_Curv
        '
        resources.ApplyResources(Me.HScrollBar_Viento_Curv, "HScrollBar_Viento_Curv")
        Me.HScrollBar_Viento_Curv.Maximum = 209
        Me.HScrollBar_Viento_Curv.Minimum = 1
        Me.HScrollBar_Viento_Curv.Name = "HScrollBar_Viento_Curv"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Viento_Curv, resources.GetString("HScrollBar_Viento_Curv.ToolTip"))
        Me.HScrollBar_Viento_Curv.Value = 1
        '
        'Label34
        '
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.Name = "Label34"
        '
        'Label33
        '
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.Name = "Label33"
        '
        'Label32
        '
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.Name = "Label32"
        '
        'TextBox_Viento_ro
        '
        resources.ApplyResources(Me.TextBox_Viento_ro, "TextBox_Viento_ro")
        Me.TextBox_Viento_ro.Name = "TextBox_Viento_ro"
        '
        'TextBox_Viento_b
        '
        resources.ApplyResources(Me.TextBox_Viento_b, "TextBox_Viento_b")
        Me.TextBox_Viento_b.Name = "TextBox_Viento_b"
        '
        'TextBox_Viento_g
        '
        resources.ApplyResources(Me.TextBox_Viento_g, "TextBox_Viento_g")
        Me.TextBox_Viento_g.Name = "TextBox_Viento_g"
        '
        'GroupBox_FlujoViento_hum
        '
        Me.GroupBox_FlujoViento_hum.Controls.Add(Me.Label61)
        Me.GroupBox_FlujoViento_hum.Controls.Add(Me.TextBox_FlujoViento_Victimas)
        Me.GroupBox_FlujoViento_hum.Controls.Add(Me.HScrollBar_FlujoViento_Victimas)
        Me.GroupBox_FlujoViento_hum.Controls.Add(Me.Label62)
        Me.GroupBox_FlujoViento_hum.Controls.Add(Me.TextBox_FlujoViento_heridos)
        Me.GroupBox_FlujoViento_hum.Controls.Add(Me.HScrollBar_FlujoViento_heridos)
        resources.ApplyResources(Me.GroupBox_FlujoViento_hum, "GroupBox_FlujoViento_hum")
        Me.GroupBox_FlujoViento_hum.Name = "GroupBox_FlujoViento_hum"
        Me.GroupBox_FlujoViento_hum.TabStop = False
        '
        'Label61
        '
        resources.ApplyResources(Me.Label61, "Label61")
        Me.Label61.Name = "Label61"
        '
        'TextBox_FlujoViento_Victimas
        '
        Me.TextBox_FlujoViento_Victimas.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_FlujoViento_Victimas.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_FlujoViento_Victimas, "TextBox_FlujoViento_Victimas")
        Me.TextBox_FlujoViento_Victimas.Name = "TextBox_FlujoViento_Victimas"
        '
        'HScrollBar_FlujoViento_Victimas
        '
        resources.ApplyResources(Me.HScrollBar_FlujoViento_Victimas, "HScrollBar_FlujoViento_Victimas")
        Me.HScrollBar_FlujoViento_Victimas.Maximum = 109
        Me.HScrollBar_FlujoViento_Victimas.Minimum = 1
        Me.HScrollBar_FlujoViento_Victimas.Name = "HScrollBar_FlujoViento_Victimas"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_FlujoViento_Victimas, resources.GetString("HScrollBar_FlujoViento_Victimas.ToolTip"))
        Me.HScrollBar_FlujoViento_Victimas.Value = 1
        '
        'Label62
        '
        resources.ApplyResources(Me.Label62, "Label62")
        Me.Label62.Name = "Label62"
        '
        'TextBox_FlujoViento_heridos
        '
        Me.TextBox_FlujoViento_heridos.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_FlujoViento_heridos.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_FlujoViento_heridos, "TextBox_FlujoViento_heridos")
        Me.TextBox_FlujoViento_heridos.Name = "TextBox_FlujoViento_heridos"
        '
        'HScrollBar_FlujoViento_heridos
        '
        resources.ApplyResources(Me.HScrollBar_FlujoViento_heridos, "HScrollBar_FlujoViento_heridos")
        Me.HScrollBar_FlujoViento_heridos.Maximum = 109
        Me.HScrollBar_FlujoViento_heridos.Minimum = 1
        Me.HScrollBar_FlujoViento_heridos.Name = "HScrollBar_FlujoViento_heridos"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_FlujoViento_heridos, resources.GetString("HScrollBar_FlujoViento_heridos.ToolTip"))
        Me.HScrollBar_FlujoViento_heridos.Value = 1
        '
        'GroupBox_Sismo_hum
        '
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label12)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label11)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label2)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label1)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label69)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.TextBox_Sismo_Vict)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.HScrollBar_Hum_Sismo_victimas)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label66)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.TextBox_Sismo_Atrapados)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.HScrollBar_Hum_Sismo_atrapados)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label67)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.TextBox_Sismo_FcDesv)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.HScrollBar_Hum_Sismo_desv)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.Label68)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.TextBox_Sismo_FcMedia)
        Me.GroupBox_Sismo_hum.Controls.Add(Me.HScrollBar_Hum_Sismo_med)
        resources.ApplyResources(Me.GroupBox_Sismo_hum, "GroupBox_Sismo_hum")
        Me.GroupBox_Sismo_hum.Name = "GroupBox_Sismo_hum"
        Me.GroupBox_Sismo_hum.TabStop = False
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.Name = "Label12"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.Name = "Label11"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.Name = "Label2"
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.Name = "Label1"
        '
        'Label69
        '
        resources.ApplyResources(Me.Label69, "Label69")
        Me.Label69.Name = "Label69"
        '
        'TextBox_Sismo_Vict
        '
        Me.TextBox_Sismo_Vict.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Sismo_Vict.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Sismo_Vict, "TextBox_Sismo_Vict")
        Me.TextBox_Sismo_Vict.Name = "TextBox_Sismo_Vict"
        '
        'HScrollBar_Hum_Sismo_victimas
        '
        resources.ApplyResources(Me.HScrollBar_Hum_Sismo_victimas, "HScrollBar_Hum_Sismo_victimas")
        Me.HScrollBar_Hum_Sismo_victimas.Maximum = 109
        Me.HScrollBar_Hum_Sismo_victimas.Name = "HScrollBar_Hum_Sismo_victimas"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Hum_Sismo_victimas, resources.GetString("HScrollBar_Hum_Sismo_victimas.ToolTip"))
        Me.HScrollBar_Hum_Sismo_victimas.Value = 1
        '
        'Label66
        '
        resources.ApplyResources(Me.Label66, "Label66")
        Me.Label66.Name = "Label66"
        '
        'TextBox_Sismo_Atrapados
        '
        Me.TextBox_Sismo_Atrapados.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Sismo_Atrapados.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Sismo_Atrapados, "TextBox_Sismo_Atrapados")
        Me.TextBox_Sismo_Atrapados.Name = "TextBox_Sismo_Atrapados"
        '
        'HScrollBar_Hum_Sismo_atrapados
        '
        resources.ApplyResources(Me.HScrollBar_Hum_Sismo_atrapados, "HScrollBar_Hum_Sismo_atrapados")
        Me.HScrollBar_Hum_Sismo_atrapados.Maximum = 109
        Me.HScrollBar_Hum_Sismo_atrapados.Minimum = 1
        Me.HScrollBar_Hum_Sismo_atrapados.Name = "HScrollBar_Hum_Sismo_atrapados"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Hum_Sismo_atrapados, resources.GetString("HScrollBar_Hum_Sismo_atrapados.ToolTip"))
        Me.HScrollBar_Hum_Sismo_atrapados.Value = 1
        '
        'Label67
        '
        resources.ApplyResources(Me.Label67, "Label67")
        Me.Label67.Name = "Label67"
        '
        'TextBox_Sismo_FcDesv
        '
        Me.TextBox_Sismo_FcDesv.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Sismo_FcDesv.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Sismo_FcDesv, "TextBox_Sismo_FcDesv")
        Me.TextBox_Sismo_FcDesv.Name = "TextBox_Sismo_FcDesv"
        Me.ToolTip1.SetToolTip(Me.TextBox_Sismo_FcDesv, resources.GetString("TextBox_Sismo_FcDesv.ToolTip"))
        '
        'HScrollBar_Hum_Sismo_desv
        '
        resources.ApplyResources(Me.HScrollBar_Hum_Sismo_desv, "HScrollBar_Hum_Sismo_desv")
        Me.HScrollBar_Hum_Sismo_desv.Maximum = 59
        Me.HScrollBar_Hum_Sismo_desv.Minimum = 1
        Me.HScrollBar_Hum_Sismo_desv.Name = "HScrollBar_Hum_Sismo_desv"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Hum_Sismo_desv, resources.GetString("HScrollBar_Hum_Sismo_desv.ToolTip"))
        Me.HScrollBar_Hum_Sismo_desv.Value = 1
        '
        'Label68
        '
        resources.ApplyResources(Me.Label68, "Label68")
        Me.Label68.Name = "Label68"
        '
        'TextBox_Sismo_FcMedia
        '
        Me.TextBox_Sismo_FcMedia.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Sismo_FcMedia.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Sismo_FcMedia, "TextBox_Sismo_FcMedia")
        Me.TextBox_Sismo_FcMedia.Name = "TextBox_Sismo_FcMedia"
        Me.ToolTip1.SetToolTip(Me.TextBox_Sismo_FcMedia, resources.GetString("TextBox_Sismo_FcMedia.ToolTip"))
        '
        'HScrollBar_Hum_Sismo_med
        '
        resources.ApplyResources(Me.HScrollBar_Hum_Sismo_med, "HScrollBar_Hum_Sismo_med")
        Me.HScrollBar_Hum_Sismo_med.Maximum = 109
        Me.HScrollBar_Hum_Sismo_med.Minimum = 1
        Me.HScrollBar_Hum_Sismo_med.Name = "HScrollBar_Hum_Sismo_med"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Hum_Sismo_med, resources.GetString("HScrollBar_Hum_Sismo_med.ToolTip"))
        Me.HScrollBar_Hum_Sismo_med.Value = 1
        '
        'GroupBox_Flujos_fis
        '
        Me.GroupBox_Flujos_fis.Controls.Add(Me.Combo_Flujo_unid)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.Label42)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.TextBox_Flujo_Curv)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.HScrollBar_Flujo_Curv)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.Label43)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.Label44)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.Label45)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.TextBox_Flujo_ro)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.TextBox_Flujo_b)
        Me.GroupBox_Flujos_fis.Controls.Add(Me.TextBox_Flujo_g)
        resources.ApplyResources(Me.GroupBox_Flujos_fis, "GroupBox_Flujos_fis")
        Me.GroupBox_Flujos_fis.Name = "GroupBox_Flujos_fis"
        Me.GroupBox_Flujos_fis.TabStop = False
        '
        'Combo_Flujo_unid
        '
        Me.Combo_Flujo_unid.BackColor = System.Drawing.SystemColors.Control
        Me.Combo_Flujo_unid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.Combo_Flujo_unid.FormattingEnabled = True
        Me.Combo_Flujo_unid.Items.AddRange(New Object() {resources.GetString("Combo_Flujo_unid.Items"), resources.GetString("Combo_Flujo_unid.Items1")})
        resources.ApplyResources(Me.Combo_Flujo_unid, "Combo_Flujo_unid")
        Me.Combo_Flujo_unid.Name = "Combo_Flujo_unid"
        Me.ToolTip1.SetToolTip(Me.Combo_Flujo_unid, resources.GetString("Combo_Flujo_unid.ToolTip"))
        '
        'Label42
        '
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.Name = "Label42"
        '
        'TextBox_Flujo_Curv
        '
        Me.TextBox_Flujo_Curv.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.TextBox_Flujo_Curv, "TextBox_Flujo_Curv")
        Me.TextBox_Flujo_Curv.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TextBox_Flujo_Curv.Name = "TextBox_Flujo_Curv"
        '
        'HScrollBar_Flujo_Curv
        '
        resources.ApplyResources(Me.HScrollBar_Flujo_Curv, "HScrollBar_Flujo_Curv")
        Me.HScrollBar_Flujo_Curv.Maximum = 59
        Me.HScrollBar_Flujo_Curv.Minimum = 1
        Me.HScrollBar_Flujo_Curv.Name = "HScrollBar_Flujo_Curv"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Flujo_Curv, resources.GetString("HScrollBar_Flujo_Curv.ToolTip"))
        Me.HScrollBar_Flujo_Curv.Value = 1
        '
        'Label43
        '
        resources.ApplyResources(Me.Label43, "Label43")
        Me.Label43.Name = "Label43"
        '
        'Label44
        '
        resources.ApplyResources(Me.Label44, "Label44")
        Me.Label44.Name = "Label44"
        '
        'Label45
        '
        resources.ApplyResources(Me.Label45, "Label45")
        Me.Label45.Name = "Label45"
        '
        'TextBox_Flujo_ro
        '
        resources.ApplyResources(Me.TextBox_Flujo_ro, "TextBox_Flujo_ro")
        Me.TextBox_Flujo_ro.Name = "TextBox_Flujo_ro"
        '
        'TextBox_Flujo_b
        '
        resources.ApplyResources(Me.TextBox_Flujo_b, "TextBox_Flujo_b")
        Me.TextBox_Flujo_b.Name = "TextBox_Flujo_b"
        '
        'TextBox_Flujo_g
        '
        resources.ApplyResources(Me.TextBox_Flujo_g, "TextBox_Flujo_g")
        Me.TextBox_Flujo_g.Name = "TextBox_Flujo_g"
        '
        'GroupBox_Tephra_fis
        '
        Me.GroupBox_Tephra_fis.Controls.Add(Me.Label47)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.Label48)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.Label46)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.TextBox_Tephra_Curv)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.HScrollBar_Tephra_Curv)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.TextBox_Tephra_b)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.TextBox_Tephra_g)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.Label49)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.Label50)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.TextBox_Tephra_ro)
        Me.GroupBox_Tephra_fis.Controls.Add(Me.TextBox_Tephra_CargaDiseño)
        resources.ApplyResources(Me.GroupBox_Tephra_fis, "GroupBox_Tephra_fis")
        Me.GroupBox_Tephra_fis.Name = "GroupBox_Tephra_fis"
        Me.GroupBox_Tephra_fis.TabStop = False
        '
        'Label47
        '
        resources.ApplyResources(Me.Label47, "Label47")
        Me.Label47.Name = "Label47"
        '
        'Label48
        '
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.Name = "Label48"
        '
        'Label46
        '
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.Name = "Label46"
        '
        'TextBox_Tephra_Curv
        '
        Me.TextBox_Tephra_Curv.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Tephra_Curv.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Tephra_Curv, "TextBox_Tephra_Curv")
        Me.TextBox_Tephra_Curv.Name = "TextBox_Tephra_Curv"
        '
        'HScrollBar_Tephra_Curv
        '
        resources.ApplyResources(Me.HScrollBar_Tephra_Curv, "HScrollBar_Tephra_Curv")
        Me.HScrollBar_Tephra_Curv.Maximum = 59
        Me.HScrollBar_Tephra_Curv.Minimum = 1
        Me.HScrollBar_Tephra_Curv.Name = "HScrollBar_Tephra_Curv"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Tephra_Curv, resources.GetString("HScrollBar_Tephra_Curv.ToolTip"))
        Me.HScrollBar_Tephra_Curv.Value = 1
        '
        'TextBox_Tephra_b
        '
        resources.ApplyResources(Me.TextBox_Tephra_b, "TextBox_Tephra_b")
        Me.TextBox_Tephra_b.Name = "TextBox_Tephra_b"
        '
        'TextBox_Tephra_g
        '
        resources.ApplyResources(Me.TextBox_Tephra_g, "TextBox_Tephra_g")
        Me.TextBox_Tephra_g.Name = "TextBox_Tephra_g"
        '
        'Label49
        '
        resources.ApplyResources(Me.Label49, "Label49")
        Me.Label49.Name = "Label49"
        '
        'Label50
        '
        resources.ApplyResources(Me.Label50, "Label50")
        Me.Label50.Name = "Label50"
        '
        'TextBox_Tephra_ro
        '
        resources.ApplyResources(Me.TextBox_Tephra_ro, "TextBox_Tephra_ro")
        Me.TextBox_Tephra_ro.Name = "TextBox_Tephra_ro"
        '
        'TextBox_Tephra_CargaDiseño
        '
        resources.ApplyResources(Me.TextBox_Tephra_CargaDiseño, "TextBox_Tephra_CargaDiseño")
        Me.TextBox_Tephra_CargaDiseño.Name = "TextBox_Tephra_CargaDiseño"
        '
        'GroupBox_Tephra_hum
        '
        Me.GroupBox_Tephra_hum.Controls.Add(Me.Label63)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.TextBox_Tephra_Herid)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.HScrollBar_Tephra_Herid)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.Label64)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.TextBox_Tephra_Vict)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.HScrollBar_Tephra_Vict)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.Label65)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.TextBox_Tephra_Ocup)
        Me.GroupBox_Tephra_hum.Controls.Add(Me.HScrollBar_Tephra_Ocup)
        resources.ApplyResources(Me.GroupBox_Tephra_hum, "GroupBox_Tephra_hum")
        Me.GroupBox_Tephra_hum.Name = "GroupBox_Tephra_hum"
        Me.GroupBox_Tephra_hum.TabStop = False
        '
        'Label63
        '
        resources.ApplyResources(Me.Label63, "Label63")
        Me.Label63.Name = "Label63"
        '
        'TextBox_Tephra_Herid
        '
        Me.TextBox_Tephra_Herid.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Tephra_Herid.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Tephra_Herid, "TextBox_Tephra_Herid")
        Me.TextBox_Tephra_Herid.Name = "TextBox_Tephra_Herid"
        '
        'HScrollBar_Tephra_Herid
        '
        resources.ApplyResources(Me.HScrollBar_Tephra_Herid, "HScrollBar_Tephra_Herid")
        Me.HScrollBar_Tephra_Herid.Maximum = 109
        Me.HScrollBar_Tephra_Herid.Minimum = 1
        Me.HScrollBar_Tephra_Herid.Name = "HScrollBar_Tephra_Herid"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Tephra_Herid, resources.GetString("HScrollBar_Tephra_Herid.ToolTip"))
        Me.HScrollBar_Tephra_Herid.Value = 1
        '
        'Label64
        '
        resources.ApplyResources(Me.Label64, "Label64")
        Me.Label64.Name = "Label64"
        '
        'TextBox_Tephra_Vict
        '
        Me.TextBox_Tephra_Vict.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Tephra_Vict.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Tephra_Vict, "TextBox_Tephra_Vict")
        Me.TextBox_Tephra_Vict.Name = "TextBox_Tephra_Vict"
        '
        'HScrollBar_Tephra_Vict
        '
        resources.ApplyResources(Me.HScrollBar_Tephra_Vict, "HScrollBar_Tephra_Vict")
        Me.HScrollBar_Tephra_Vict.Maximum = 109
        Me.HScrollBar_Tephra_Vict.Minimum = 1
        Me.HScrollBar_Tephra_Vict.Name = "HScrollBar_Tephra_Vict"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Tephra_Vict, resources.GetString("HScrollBar_Tephra_Vict.ToolTip"))
        Me.HScrollBar_Tephra_Vict.Value = 1
        '
        'Label65
        '
        resources.ApplyResources(Me.Label65, "Label65")
        Me.Label65.Name = "Label65"
        '
        'TextBox_Tephra_Ocup
        '
        Me.TextBox_Tephra_Ocup.BackColor = System.Drawing.SystemColors.Control
        Me.TextBox_Tephra_Ocup.ForeColor = System.Drawing.SystemColors.WindowText
        resources.ApplyResources(Me.TextBox_Tephra_Ocup, "TextBox_Tephra_Ocup")
        Me.TextBox_Tephra_Ocup.Name = "TextBox_Tephra_Ocup"
        '
        'HScrollBar_Tephra_Ocup
        '
        resources.ApplyResources(Me.HScrollBar_Tephra_Ocup, "HScrollBar_Tephra_Ocup")
        Me.HScrollBar_Tephra_Ocup.Maximum = 109
        Me.HScrollBar_Tephra_Ocup.Minimum = 1
        Me.HScrollBar_Tephra_Ocup.Name = "HScrollBar_Tephra_Ocup"
        Me.ToolTip1.SetToolTip(Me.HScrollBar_Tephra_Ocup, resources.GetString("HScrollBar_Tephra_Ocup.ToolTip"))
        Me.HScrollBar_Tephra_Ocup.Value = 1
        '
        'GroupBox_List_Archivos
        '
        Me.GroupBox_List_Archivos.Controls.Add(Me.Button_Elimina_ArchPond)
        Me.GroupBox_List_Archivos.Controls.Add(Me.TextBox_Pond_Archio)
        Me.GroupBox_List_Archivos.Controls.Add(Me.TextBox_Pond_Fact)
        Me.GroupBox_List_Archivos.Controls.Add(Me.Button_Pond_Calc)
        Me.GroupBox_List_Archivos.Controls.Add(Me.ListBox_Archivos)
        resources.ApplyResources(Me.GroupBox_List_Archivos, "GroupBox_List_Archivos")
        Me.GroupBox_List_Archivos.Name = "GroupBox_List_Archivos"
        Me.GroupBox_List_Archivos.TabStop = False
        '
        'Button_Elimina_ArchPond
        '
        resources.ApplyResources(Me.Button_Elimina_ArchPond, "Button_Elimina_ArchPond")
        Me.Button_Elimina_ArchPond.Name = "Button_Elimina_ArchPond"
        Me.ToolTip1.SetToolTip(Me.Button_Elimina_ArchPond, resources.GetString("Button_Elimina_ArchPond.ToolTip"))
        Me.Button_Elimina_ArchPond.UseVisualStyleBackColor = True
        '
        'TextBox_Pond_Archio
        '
        resources.ApplyResources(Me.TextBox_Pond_Archio, "TextBox_Pond_Archio")
        Me.TextBox_Pond_Archio.Name = "TextBox_Pond_Archio"
        Me.ToolTip1.SetToolTip(Me.TextBox_Pond_Archio, resources.GetString("TextBox_Pond_Archio.ToolTip"))
        '
        'TextBox_Pond_Fact
        '
        resources.ApplyResources(Me.TextBox_Pond_Fact, "TextBox_Pond_Fact")
        Me.TextBox_Pond_Fact.Name = "TextBox_Pond_Fact"
        Me.ToolTip1.SetToolTip(Me.TextBox_Pond_Fact, resources.GetString("TextBox_Pond_Fact.ToolTip"))
        '
        'Button_Pond_Calc
        '
        resources.ApplyResources(Me.Button_Pond_Calc, "Button_Pond_Calc")
        Me.Button_Pond_Calc.Name = "Button_Pond_Calc"
        Me.Button_Pond_Calc.UseVisualStyleBackColor = True
        '
        'ListBox_Archivos
        '
        Me.ListBox_Archivos.FormattingEnabled = True
        resources.ApplyResources(Me.ListBox_Archivos, "ListBox_Archivos")
        Me.ListBox_Archivos.Name = "ListBox_Archivos"
        '
        'GroupBox_vul_puntos
        '
        Me.GroupBox_vul_puntos.Controls.Add(Me.Label9)
        Me.GroupBox_vul_puntos.Controls.Add(Me.Label10)
        Me.GroupBox_vul_puntos.Controls.Add(Me.TextBox_vul_puntos_deltaInt)
        Me.GroupBox_vul_puntos.Controls.Add(Me.TextBox_vul_puntos_NoPuntos)
        Me.GroupBox_vul_puntos.Controls.Add(Me.TabControl_Vul_puntos)
        resources.ApplyResources(Me.GroupBox_vul_puntos, "GroupBox_vul_puntos")
        Me.GroupBox_vul_puntos.Name = "GroupBox_vul_puntos"
        Me.GroupBox_vul_puntos.TabStop = False
        '
        'Label9
        '
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.Name = "Label9"
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.Name = "Label10"
        '
        'TextBox_vul_puntos_deltaInt
        '
        resources.ApplyResources(Me.TextBox_vul_puntos_deltaInt, "TextBox_vul_puntos_deltaInt")
        Me.TextBox_vul_puntos_deltaInt.Name = "TextBox_vul_puntos_deltaInt"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_puntos_deltaInt, resources.GetString("TextBox_vul_puntos_deltaInt.ToolTip"))
        '
        'TextBox_vul_puntos_NoPuntos
        '
        resources.ApplyResources(Me.TextBox_vul_puntos_NoPuntos, "TextBox_vul_puntos_NoPuntos")
        Me.TextBox_vul_puntos_NoPuntos.Name = "TextBox_vul_puntos_NoPuntos"
        Me.ToolTip1.SetToolTip(Me.TextBox_vul_puntos_NoPuntos, resources.GetString("TextBox_vul_puntos_NoPuntos.ToolTip"))
        '
        'TabControl_Vul_puntos
        '
        Me.TabControl_Vul_puntos.Controls.Add(Me.Fisica)
        Me.TabControl_Vul_puntos.Controls.Add(Me.Humana)
        resources.ApplyResources(Me.TabControl_Vul_puntos, "TabControl_Vul_puntos")
        Me.TabControl_Vul_puntos.Name = "TabControl_Vul_puntos"
        Me.TabControl_Vul_puntos.SelectedIndex = 0
        '
        'Fisica
        '
        Me.Fisica.Controls.Add(Me.DataGridView_vul_puntos_fis)
        resources.ApplyResources(Me.Fisica, "Fisica")
        Me.Fisica.Name = "Fisica"
        Me.Fisica.UseVisualStyleBackColor = True
        '
        'DataGridView_vul_puntos_fis
        '
        Me.DataGridView_vul_puntos_fis.AllowUserToAddRows = False
        Me.DataGridView_vul_puntos_fis.AllowUserToDeleteRows = False
        Me.DataGridView_vul_puntos_fis.AllowUserToResizeColumns = False
        Me.DataGridView_vul_puntos_fis.AllowUserToResizeRows = False
        Me.DataGridView_vul_puntos_fis.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_vul_puntos_fis.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Intensidad, Me.Daño, Me.Sigma})
        resources.ApplyResources(Me.DataGridView_vul_puntos_fis, "DataGridView_vul_puntos_fis")
        Me.DataGridView_vul_puntos_fis.Name = "DataGridView_vul_puntos_fis"
        '
        'Intensidad
        '
        resources.ApplyResources(Me.Intensidad, "Intensidad")
        Me.Intensidad.Name = "Intensidad"
        '
        'Daño
        '
        resources.ApplyResources(Me.Daño, "Daño")
        Me.Daño.Name = "Daño"
        '
        'Sigma
        '
        resources.ApplyResources(Me.Sigma, "Sigma")
        Me.Sigma.Name = "Sigma"
        '
        'Humana
        '
        Me.Humana.Controls.Add(Me.DataGridView_vul_puntos_hum)
        resources.ApplyResources(Me.Humana, "Humana")
        Me.Humana.Name = "Humana"
        Me.Humana.UseVisualStyleBackColor = True
        '
        'DataGridView_vul_puntos_hum
        '
        Me.DataGridView_vul_puntos_hum.AllowUserToAddRows = False
        Me.DataGridView_vul_puntos_hum.AllowUserToDeleteRows = False
        Me.DataGridView_vul_puntos_hum.AllowUserToResizeColumns = False
        Me.DataGridView_vul_puntos_hum.AllowUserToResizeRows = False
        Me.DataGridView_vul_puntos_hum.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_vul_puntos_hum.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3})
        resources.ApplyResources(Me.DataGridView_vul_puntos_hum, "DataGridView_vul_puntos_hum")
        Me.DataGridView_vul_puntos_hum.Name = "DataGridView_vul_puntos_hum"
        '
        'DataGridViewTextBoxColumn1
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        '
        'DataGridViewTextBoxColumn2
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        '
        'DataGridViewTextBoxColumn3
        '
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'SaveFileDialog1
        '
        Me.SaveFileDialog1.DefaultExt = "fvu"
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton_abrir, Me.ToolStripButton_guardar, Me.ToolStripButton_cerrar, Me.ToolStripSeparator1, Me.ToolStripButton_grafica, Me.ToolStripButton_puntos, Me.ToolStripButton_pondera, Me.ToolStripSeparator2, Me.ToolStripButton_Vul_Fis, Me.ToolStripButton_Vul_Hum, Me.ToolStripSeparator3, Me.ToolStripLabel_Acerca_de, Me.ToolStripButton_ayuda})
        resources.ApplyResources(Me.ToolStrip1, "ToolStrip1")
        Me.ToolStrip1.Name = "ToolStrip1"
        '
        'ToolStripButton_abrir
        '
        Me.ToolStripButton_abrir.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_abrir, "ToolStripButton_abrir")
        Me.ToolStripButton_abrir.Name = "ToolStripButton_abrir"
        '
        'ToolStripButton_guardar
        '
        Me.ToolStripButton_guardar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_guardar, "ToolStripButton_guardar")
        Me.ToolStripButton_guardar.Name = "ToolStripButton_guardar"
        '
        'ToolStripButton_cerrar
        '
        Me.ToolStripButton_cerrar.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_cerrar, "ToolStripButton_cerrar")
        Me.ToolStripButton_cerrar.Name = "ToolStripButton_cerrar"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'ToolStripButton_grafica
        '
        Me.ToolStripButton_grafica.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_grafica, "ToolStripButton_grafica")
        Me.ToolStripButton_grafica.Name = "ToolStripButton_grafica"
        '
        'ToolStripButton_puntos
        '
        Me.ToolStripButton_puntos.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_puntos, "ToolStripButton_puntos")
        Me.ToolStripButton_puntos.Name = "ToolStripButton_puntos"
        '
        'ToolStripButton_pondera
        '
        Me.ToolStripButton_pondera.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStripButton_pondera.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripButton_pondera, "ToolStripButton_pondera")
        Me.ToolStripButton_pondera.Name = "ToolStripButton_pondera"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'ToolStripButton_Vul_Fis
        '
        Me.ToolStripButton_Vul_Fis.Checked = True
        Me.ToolStripButton_Vul_Fis.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolStripButton_Vul_Fis.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripButton_Vul_Fis, "ToolStripButton_Vul_Fis")
        Me.ToolStripButton_Vul_Fis.Name = "ToolStripButton_Vul_Fis"
        '
        'ToolStripButton_Vul_Hum
        '
        Me.ToolStripButton_Vul_Hum.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        resources.ApplyResources(Me.ToolStripButton_Vul_Hum, "ToolStripButton_Vul_Hum")
        Me.ToolStripButton_Vul_Hum.Name = "ToolStripButton_Vul_Hum"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'ToolStripLabel_Acerca_de
        '
        Me.ToolStripLabel_Acerca_de.Name = "ToolStripLabel_Acerca_de"
        resources.ApplyResources(Me.ToolStripLabel_Acerca_de, "ToolStripLabel_Acerca_de")
        '
        'ToolStripButton_ayuda
        '
        Me.ToolStripButton_ayuda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        resources.ApplyResources(Me.ToolStripButton_ayuda, "ToolStripButton_ayuda")
        Me.ToolStripButton_ayuda.Name = "ToolStripButton_ayuda"
        '
        'Formulario
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GroupBox_grafica_vul)
        Me.Controls.Add(Me.GroupBox_Ajusta)
        Me.Controls.Add(Me.GroupBox_Arch_fvu)
        Me.Controls.Add(Me.Datos_Curva)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBoxVul)
        Me.Controls.Add(Me.GroupBoxSismo)
        Me.Name = "Formulario"
        Me.GroupBoxSismo.ResumeLayout(False)
        Me.GroupBoxSismo.PerformLayout()
        Me.GroupBox_Miranda.ResumeLayout(False)
        Me.GroupBox_Miranda.PerformLayout()
        CType(Me.Grafica_Miranda, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabCurva.ResumeLayout(False)
        Me.Capacidad.ResumeLayout(False)
        Me.Capacidad.PerformLayout()
        Me.GroupBox_param_curv_capa.ResumeLayout(False)
        Me.GroupBox_param_curv_capa.PerformLayout()
        Me.GroupBox_param_capa.ResumeLayout(False)
        Me.GroupBox_param_capa.PerformLayout()
        CType(Me.GraficaCapa, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_param_daño.ResumeLayout(False)
        Me.GroupBox_param_daño.PerformLayout()
        Me.GroupBox_Ajusta.ResumeLayout(False)
        Me.GroupBox_Ajusta.PerformLayout()
        Me.GroupBox_grafica_vul.ResumeLayout(False)
        Me.GroupBox_grafica_vul.PerformLayout()
        CType(Me.GraficaVul, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Datos_Curva.ResumeLayout(False)
        Me.Datos_Curva.PerformLayout()
        Me.GroupBox_Arch_fvu.ResumeLayout(False)
        Me.GroupBox_Arch_fvu.PerformLayout()
        Me.GroupBoxVul.ResumeLayout(False)
        Me.GroupBox_Inunda_hum.ResumeLayout(False)
        Me.GroupBox_Inunda_hum.PerformLayout()
        Me.GroupBox_Inunda_fis.ResumeLayout(False)
        Me.GroupBox_Inunda_fis.PerformLayout()
        Me.GroupBox_vul_fis.ResumeLayout(False)
        Me.GroupBox_vul_fis.PerformLayout()
        Me.GroupBox_vul_hum.ResumeLayout(False)
        Me.GroupBox_vul_hum.PerformLayout()
        Me.GroupBox_Viento_fis.ResumeLayout(False)
        Me.GroupBox_Viento_fis.PerformLayout()
        Me.GroupBox_FlujoViento_hum.ResumeLayout(False)
        Me.GroupBox_FlujoViento_hum.PerformLayout()
        Me.GroupBox_Sismo_hum.ResumeLayout(False)
        Me.GroupBox_Sismo_hum.PerformLayout()
        Me.GroupBox_Flujos_fis.ResumeLayout(False)
        Me.GroupBox_Flujos_fis.PerformLayout()
        Me.GroupBox_Tephra_fis.ResumeLayout(False)
        Me.GroupBox_Tephra_fis.PerformLayout()
        Me.GroupBox_Tephra_hum.ResumeLayout(False)
        Me.GroupBox_Tephra_hum.PerformLayout()
        Me.GroupBox_List_Archivos.ResumeLayout(False)
        Me.GroupBox_List_Archivos.PerformLayout()
        Me.GroupBox_vul_puntos.ResumeLayout(False)
        Me.GroupBox_vul_puntos.PerformLayout()
        Me.TabControl_Vul_puntos.ResumeLayout(False)
        Me.Fisica.ResumeLayout(False)
        CType(Me.DataGridView_vul_puntos_fis, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Humana.ResumeLayout(False)
        CType(Me.DataGridView_vul_puntos_hum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents GroupBoxSismo As System.Windows.Forms.GroupBox
    Friend WithEvents TabCurva As System.Windows.Forms.TabControl
    Friend WithEvents Capacidad As System.Windows.Forms.TabPage
    Friend WithEvents ComboCurvas As System.Windows.Forms.ComboBox
    Friend WithEvents Datos_Curva As System.Windows.Forms.GroupBox
    Friend WithEvents Label1_5 As System.Windows.Forms.Label
    Friend WithEvents Nombre_Curva As System.Windows.Forms.TextBox
    Friend WithEvents Label1_4 As System.Windows.Forms.Label
    Friend WithEvents Label1_3 As System.Windows.Forms.Label
    Friend WithEvents ComboAmenaza As System.Windows.Forms.ComboBox
    Friend WithEvents Label1_1 As System.Windows.Forms.Label
    Friend WithEvents Desc_Curva As System.Windows.Forms.TextBox
    Friend WithEvents ComboCurvas2 As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_Capa_g As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Cs As System.Windows.Forms.TextBox
    Friend WithEvents Label_g As System.Windows.Forms.Label
    Friend WithEvents Label_Cs As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_m As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_l As System.Windows.Forms.TextBox
    Friend WithEvents Label_m As System.Windows.Forms.Label
    Friend WithEvents Label_l As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_a2 As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_a1 As System.Windows.Forms.TextBox
    Friend WithEvents Label_a2 As System.Windows.Forms.Label
    Friend WithEvents Label_a1 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Te As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_H As System.Windows.Forms.TextBox
    Friend WithEvents Label_Te As System.Windows.Forms.Label
    Friend WithEvents Label_H As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Sdu As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Sdy As System.Windows.Forms.TextBox
    Friend WithEvents Label_Sd As System.Windows.Forms.Label
    Friend WithEvents Label_Ultimo As System.Windows.Forms.Label
    Friend WithEvents Label_Fluencia As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Dy As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Sau As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Say As System.Windows.Forms.TextBox
    Friend WithEvents Label_Daño As System.Windows.Forms.Label
    Friend WithEvents Label_Sa As System.Windows.Forms.Label
    Friend WithEvents HScrollBar_Capa_Curvy As System.Windows.Forms.HScrollBar
    Friend WithEvents Label_curv As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Curvy As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Intensidad As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents TextBox_NoPuntos As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_delta As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents GroupBox_Arch_fvu As System.Windows.Forms.GroupBox
    Friend WithEvents Button_SubeNivel As System.Windows.Forms.Button
    Friend WithEvents TextBoxDir As System.Windows.Forms.TextBox
    Friend WithEvents ListBox8 As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents ListBox7 As System.Windows.Forms.ListBox
    Friend WithEvents GroupBoxVul As System.Windows.Forms.GroupBox
    Friend WithEvents Label55 As System.Windows.Forms.Label
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label53 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Fecha As System.Windows.Forms.DateTimePicker
    Friend WithEvents Creador As System.Windows.Forms.TextBox
    Friend WithEvents Proyecto As System.Windows.Forms.TextBox
    Friend WithEvents Label1_2 As System.Windows.Forms.Label
    Friend WithEvents ComboCodeLevel As System.Windows.Forms.ComboBox
    Friend WithEvents TextBox_SigmaE As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label56 As System.Windows.Forms.Label
    Friend WithEvents TextBox_SigmaMax As System.Windows.Forms.TextBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents GroupBox_List_Archivos As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Pond_Archio As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Pond_Fact As System.Windows.Forms.TextBox
    Friend WithEvents Button_Pond_Calc As System.Windows.Forms.Button
    Friend WithEvents ListBox_Archivos As System.Windows.Forms.ListBox
    Friend WithEvents Button_Elimina_ArchPond As System.Windows.Forms.Button
    Friend WithEvents GroupBox_Inunda_hum As System.Windows.Forms.GroupBox
    Friend WithEvents Label60 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inunda_Vict As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_Vict As System.Windows.Forms.HScrollBar
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inunda_desv As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_AM_desv As System.Windows.Forms.HScrollBar
    Friend WithEvents Label58 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inunda_ProfMed As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_AM_Med As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox_Tephra_hum As System.Windows.Forms.GroupBox
    Friend WithEvents Label63 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Tephra_Herid As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Tephra_Herid As System.Windows.Forms.HScrollBar
    Friend WithEvents Label64 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Tephra_Vict As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Tephra_Vict As System.Windows.Forms.HScrollBar
    Friend WithEvents Label65 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Tephra_Ocup As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Tephra_Ocup As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox_Sismo_hum As System.Windows.Forms.GroupBox
    Friend WithEvents Label69 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Sismo_Vict As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Hum_Sismo_victimas As System.Windows.Forms.HScrollBar
    Friend WithEvents Label66 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Sismo_Atrapados As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Hum_Sismo_atrapados As System.Windows.Forms.HScrollBar
    Friend WithEvents Label67 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Sismo_FcDesv As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Hum_Sismo_desv As System.Windows.Forms.HScrollBar
    Friend WithEvents Label68 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Sismo_FcMedia As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Hum_Sismo_med As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox_FlujoViento_hum As System.Windows.Forms.GroupBox
    Friend WithEvents Label61 As System.Windows.Forms.Label
    Friend WithEvents TextBox_FlujoViento_Victimas As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_FlujoViento_Victimas As System.Windows.Forms.HScrollBar
    Friend WithEvents Label62 As System.Windows.Forms.Label
    Friend WithEvents TextBox_FlujoViento_heridos As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_FlujoViento_heridos As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox_Tephra_fis As System.Windows.Forms.GroupBox
    Friend WithEvents Label47 As System.Windows.Forms.Label
    Friend WithEvents Label48 As System.Windows.Forms.Label
    Friend WithEvents Label46 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Tephra_Curv As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Tephra_Curv As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox_Tephra_b As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Tephra_g As System.Windows.Forms.TextBox
    Friend WithEvents Label49 As System.Windows.Forms.Label
    Friend WithEvents Label50 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Tephra_ro As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Tephra_CargaDiseño As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Inunda_fis As System.Windows.Forms.GroupBox
    Friend WithEvents Label40 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inund_Curv As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inund_Curv As System.Windows.Forms.HScrollBar
    Friend WithEvents Label39 As System.Windows.Forms.Label
    Friend WithEvents Label37 As System.Windows.Forms.Label
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inund_DañoMed As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Inund_IntMed As System.Windows.Forms.TextBox
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label36 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inund_Dh As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Inund_Npisos As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Viento_fis As System.Windows.Forms.GroupBox
    Friend WithEvents Label41 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Viento_Curv As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Viento_Curv As System.Windows.Forms.HScrollBar
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Viento_ro As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Viento_b As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Viento_g As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_Flujos_fis As System.Windows.Forms.GroupBox
    Friend WithEvents Label42 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Flujo_Curv As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Flujo_Curv As System.Windows.Forms.HScrollBar
    Friend WithEvents Label43 As System.Windows.Forms.Label
    Friend WithEvents Label44 As System.Windows.Forms.Label
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Flujo_ro As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Flujo_b As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Flujo_g As System.Windows.Forms.TextBox
    Friend WithEvents GraficaCapa As AxVtChartLib6.AxVtChart
    Friend WithEvents GroupBox_Miranda As System.Windows.Forms.GroupBox
    Friend WithEvents Label70 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_alpha As System.Windows.Forms.TextBox
    Friend WithEvents Label76 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_b3 As System.Windows.Forms.TextBox
    Friend WithEvents Label77 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_b2 As System.Windows.Forms.TextBox
    Friend WithEvents Label78 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_b1 As System.Windows.Forms.TextBox
    Friend WithEvents Label74 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_AltPiso As System.Windows.Forms.TextBox
    Friend WithEvents Label75 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_Npisos As System.Windows.Forms.TextBox
    Friend WithEvents Label72 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_miu As System.Windows.Forms.TextBox
    Friend WithEvents Label73 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_Te As System.Windows.Forms.TextBox
    Friend WithEvents Label71 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Miranda_a As System.Windows.Forms.TextBox
    Friend WithEvents Grafica_Miranda As AxVtChartLib6.AxVtChart
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label79 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Sad As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Sdd As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_vul_fis As System.Windows.Forms.GroupBox
    Friend WithEvents Label83 As System.Windows.Forms.Label
    Friend WithEvents Label82 As System.Windows.Forms.Label
    Friend WithEvents Label80 As System.Windows.Forms.Label
    Friend WithEvents TextBox_vul_beta_fis As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_vul_beta_fis As System.Windows.Forms.HScrollBar
    Friend WithEvents Label81 As System.Windows.Forms.Label
    Friend WithEvents TextBox_vul_miu_fis As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_vul_miu_fis As System.Windows.Forms.HScrollBar
    Friend WithEvents GroupBox_vul_hum As System.Windows.Forms.GroupBox
    Friend WithEvents Label84 As System.Windows.Forms.Label
    Friend WithEvents Label86 As System.Windows.Forms.Label
    Friend WithEvents TextBox_vul_beta_hum As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_vul_beta_hum As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox_vul_miu_hum As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_vul_miu_hum As System.Windows.Forms.HScrollBar
    Friend WithEvents Label88 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Sdp As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Unidad As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_Ajusta As System.Windows.Forms.GroupBox
    Friend WithEvents HScrollBar_Ajuste_punto As System.Windows.Forms.HScrollBar
    Friend WithEvents VScrollBar_Ajusta_daño As System.Windows.Forms.VScrollBar
    Friend WithEvents HScrollBar_Ajusta_int As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox_Ajusta_Daño As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Ajusta_int As System.Windows.Forms.TextBox
    Friend WithEvents Label90 As System.Windows.Forms.Label
    Friend WithEvents Label89 As System.Windows.Forms.Label
    Friend WithEvents Button_L As System.Windows.Forms.Button
    Friend WithEvents Button_R As System.Windows.Forms.Button
    Friend WithEvents Button_D As System.Windows.Forms.Button
    Friend WithEvents Button_U As System.Windows.Forms.Button
    Friend WithEvents Button_Ajuste_desv As System.Windows.Forms.Button
    Friend WithEvents Label91 As System.Windows.Forms.Label
    Friend WithEvents CheckBox_Ajusta As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox_grafica_vul As System.Windows.Forms.GroupBox
    Friend WithEvents GraficaVul As AxVtChartLib6.AxVtChart
    Friend WithEvents TextBox_Capa_Dd As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Sap As System.Windows.Forms.TextBox
    Friend WithEvents ComboBox_Capa_und As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox_param_daño As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox_Capa_Curvu As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Capa_Curvu As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox_Capa_Du As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Capa_Curvp As System.Windows.Forms.HScrollBar
    Friend WithEvents TextBox_Capa_Dp As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_Capa_Curvp As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Sdp2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Capa_Sdu2 As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox_param_curv_capa As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_param_capa As System.Windows.Forms.GroupBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Combo_Flujo_unid As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Viento_unid As System.Windows.Forms.ComboBox
    Friend WithEvents Combo_Inunda_unid As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton_abrir As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_guardar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_cerrar As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_grafica As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_pondera As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel_Acerca_de As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripButton_puntos As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton_Vul_Fis As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton_Vul_Hum As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox_vul_puntos As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TextBox_vul_puntos_deltaInt As System.Windows.Forms.TextBox
    Friend WithEvents TextBox_vul_puntos_NoPuntos As System.Windows.Forms.TextBox
    Friend WithEvents TabControl_Vul_puntos As System.Windows.Forms.TabControl
    Friend WithEvents Fisica As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView_vul_puntos_fis As System.Windows.Forms.DataGridView
    Friend WithEvents Intensidad As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Daño As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Sigma As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Humana As System.Windows.Forms.TabPage
    Friend WithEvents DataGridView_vul_puntos_hum As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Button_actualiza_Capa_a_Orig As System.Windows.Forms.Button
    Friend WithEvents Button_actualizar_Capa As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents ToolStripButton_ayuda As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TextBox_vul_max_fis As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_vul_max_fis As System.Windows.Forms.HScrollBar
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TextBox_vul_max_hum As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_vul_max_hum As System.Windows.Forms.HScrollBar
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inund_fis_max As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_fis_max As System.Windows.Forms.HScrollBar
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TextBox_Inund_hum_max As System.Windows.Forms.TextBox
    Friend WithEvents HScrollBar_Inunda_hum_max As System.Windows.Forms.HScrollBar

End Class
