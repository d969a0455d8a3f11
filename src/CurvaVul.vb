' Builds loss curves for several hazards and converts their intensity axis. Calc_Vulnerabilidad
' and the hazard Cal_ methods each read one parameter Collection from parametros by key. They
' sample NoPuntos intensities stepped by delta and fill a physical and a human array whose columns
' are intensity, loss, intensity again and a spread from Cal_Sigma. The arrays go into result
' under fixed keys, replacing older entries. cambia_intensidad rescales the intensity columns of
' given arrays between displacement, spectral and drift measures, using coefficients that
' Metodo_Miranda writes into param_miranda, and updates intensidad and unidades to match.
' Cal_Vul_Ponderada loads saved curves through ArchivosASCII and returns a new CurvaVul holding
' their weighted sum.
Imports Microsoft.Office.Interop

Public Class CurvaVul

    ''' <summary>
    ''' Hazard kind of the curve; it is only stored and copied here, and no method in this class
    ''' branches on it.
    ''' </summary>
    Public Enum Tipo_Amenaza
        Sismo = 1
        Inundacion = 2
        Viento = 3
        Flujos_Piroclasticos = 4
        Lluvia_Cenizas = 5
        Deslizamiento = 6
        Tsunami = 7
    End Enum

    ''' <summary>
    ''' Selects the formula in Calc_Vulnerabilidad, where only Vulnerabilidad_1 and Vulnerabilidad_2
    ''' produce values. The numbers do not follow declaration order: Vulnerabilidad_2 is 6 and
    ''' Por_puntos is 5.
    ''' </summary>
    Enum Tipo_Curva
        Capacidad = 1
        Fragilidad = 2
        Daño = 3
        Vulnerabilidad_1 = 4
        Vulnerabilidad_2 = 6
        Por_puntos = 5
        generica = 7
    End Enum

    ''' <summary>
    ''' Intensity measure of the curve's first column. cambia_intensidad converts among
    ''' Desplazamiento_maximo, the four spectral values and Deriva. Cal_Capacidad, Cal_Inundacion,
    ''' Cal_viento_flujo and Cal_tephra set it to the measure they sample.
    ''' </summary>
    Public Enum Tipo_Intensidad
        Aceleracion_maxima = 0
        Velocidad_maxima = 1
        Desplazamiento_maximo = 2
        Sa_inelastico = 3
        Sd_inelastico = 4
        Sa_elastico = 5
        Sd_elastico = 6
        Deriva = 7
        Profundidad_Agua = 8
        Espesor = 9
        Factor_inseguridad = 10
    End Enum

    ''' <summary>
    ''' Unit of the intensity column, counted from g = 0. Before converting, cambia_intensidad
    ''' rescales m, gal and m_s2, and it sets cm, g or deriva on its result.
    ''' </summary>
    Public Enum Tipo_unidad
        g = 0
        gal
        m_s2
        m_s
        km_h
        m
        cm
        deriva
        F_InS
    End Enum

    ''' <summary>
    ''' Late-bound Excel instance, created anew by Calc_Vulnerabilidad for Vulnerabilidad_2 and by
    ''' Cal_tephra. The shown code calls only its NormSDist worksheet function.
    ''' </summary>
    Dim aplicacion_Excel As Excel.Application

    Public IdCurva As String
    ' Empty until given, so that a curve made by parameters or by points can be written.
    Public code As String = "", NombreCurva As String = "", descripcion As String = "", creador As String = "", proyecto As String = ""
    ''' <summary>
    ''' Set to Date.Today on the curve that Cal_Vul_Ponderada returns.
    ''' </summary>
    Public fecha As Date
    ''' <summary>
    ''' Collection of parameter Collections keyed param_vul, param_capa, param_sismo_hum,
    ''' param_inunda, param_viento_flujo, param_ceniza and param_miranda. Each calculation reads the
    ''' ones it needs and raises an error on a missing key.
    ''' </summary>
    Public parametros As New Collection
    ''' <summary>
    ''' Output arrays keyed by curve name. Each calculation removes its keys before adding them,
    ''' because Collection.Add raises an error on a key already present.
    ''' </summary>
    Public result As New Collection
    ''' <summary>
    ''' Row count of every sampled array. Rows run from 0 to NoPuntos - 1, so zero gives empty
    ''' arrays that are still stored.
    ''' </summary>
    Public NoPuntos As Integer 'No.Puntos
    ''' <summary>
    ''' Five shape values for Cal_Sigma: element 0 is an exponent, 3 is the loss where the spread
    ''' peaks and 4 is the peak spread. Cal_Sigma recomputes elements 1 and 2 into this same array
    ''' on each call, so the 3 and 1.6 listed here are replaced. With 3, 0.5 and 0.1 they come back
    ''' as 3 and 1.6.
    ''' </summary>
    Public Param_Sigma_fis() As Single = {3, 3, 1.6, 0.5, 0.1}
    Public Param_Sigma_hum() As Single = {3, 3, 1.6, 0.5, 0.1}
    ''' <summary>
    ''' Intensity step and first intensity. Calc_Vulnerabilidad starts at 0.0001, Cal_Capacidad at
    ''' 0.0001 rounded to 3 decimals, which is 0, and Cal_viento_flujo at 0; none of these read
    ''' Int_minima. Cal_Inundacion overwrites delta.
    ''' </summary>
    Public delta, Int_minima As Single
    Public TipoAmenaza As Tipo_Amenaza
    Public TipoCurva As Tipo_Curva
    Public intensidad As Tipo_Intensidad
    Public unidades As Tipo_unidad

    ''' <summary>
    ''' Fills NoPuntos rows with the Vulnerabilidad_1 or Vulnerabilidad_2 form and stores them as
    ''' curva_vulnerabilidad_fis and curva_vulnerabilidad_hum. Unlike the hazard Cal_ methods, it
    ''' leaves intensidad and unidades untouched.
    ''' </summary>
    Public Sub Calc_Vulnerabilidad()

        Dim vul_fis(NoPuntos - 1, 3), vul_hum(NoPuntos - 1, 3) As Single
        Dim param_vul As Collection

        param_vul = parametros.Item("param_vul") 'carga los parametros del sismo

        Select Case TipoCurva

            ' Any other curve type leaves both arrays at zero but still stores them.
            Case Tipo_Curva.Vulnerabilidad_1

                For i = 0 To NoPuntos - 1
                    ' The 0.0001 offset keeps the intensity above zero, so the Log in the
                    ' Vulnerabilidad_2 branch stays finite at row 0.
                    vul_fis(i, 0) = 0.0001 + i * delta
                    ' Reaches half its ceiling at x = media_fis, with desviacion_fis as the
                    ' exponent, and is rounded to 3 decimals before scaling by daño_fis_max / 100.
                    ' Example: media_fis 0.3, desviacion_fis 2 and x 0.3 give 1 - exp(ln 0.5) =
                    ' 0.5, and daño_fis_max 80 makes that 0.4.
                    vul_fis(i, 1) = Math.Round(1 - Math.Exp(Math.Log(0.5) * (vul_fis(i, 0) / param_vul("media_fis")) ^ param_vul("desviacion_fis")), 3) * param_vul("daño_fis_max") / 100
                    vul_fis(i, 2) = vul_fis(i, 0)
                    vul_fis(i, 3) = Cal_Sigma(vul_fis(i, 1), Param_Sigma_fis)


                    vul_hum(i, 0) = vul_fis(i, 0)
                    ' The human curve is sampled at the physical intensities and uses the _hum
                    ' median, exponent and ceiling.
                    vul_hum(i, 1) = Math.Round(1 - Math.Exp(Math.Log(0.5) * (vul_fis(i, 0) / param_vul("media_hum")) ^ param_vul("desviacion_hum")), 3) * param_vul("daño_hum_max") / 100
                    vul_hum(i, 2) = vul_hum(i, 0)
                    vul_hum(i, 3) = Cal_Sigma(vul_hum(i, 1), Param_Sigma_hum)

                Next

            Case Tipo_Curva.Vulnerabilidad_2

                ' A new Excel.Application object is created on each call with this curve type, and
                ' NormSDist is called through it twice per row.
                aplicacion_Excel = CreateObject("Excel.Application")

                For i = 0 To NoPuntos - 1
                    vul_fis(i, 0) = 0.0001 + i * delta
                    ' Lognormal curve: the standard normal CDF of ln(x/desviacion_fis)/media_fis,
                    ' from the same param_vul keys as Vulnerabilidad_1. The result is 0.5 at x =
                    ' desviacion_fis, and media_fis acts as the log dispersion.
                    vul_fis(i, 1) = aplicacion_Excel.NormSDist(1 / param_vul("media_fis") * Math.Log(vul_fis(i, 0) / param_vul("desviacion_fis")))

                    vul_fis(i, 2) = vul_fis(i, 0)
                    vul_fis(i, 3) = Cal_Sigma(vul_fis(i, 1), Param_Sigma_fis)


                    ' The human curve takes the same form with the _hum keys.
                    vul_hum(i, 0) = vul_fis(i, 0)
                    vul_hum(i, 1) = aplicacion_Excel.NormSDist(1 / param_vul("media_hum") * Math.Log(vul_fis(i, 0) / param_vul("desviacion_hum")))
                    vul_hum(i, 2) = vul_hum(i, 0)
                    vul_hum(i, 3) = Cal_Sigma(vul_hum(i, 1), Param_Sigma_hum)

                Next

        End Select

        If result.Contains("curva_vulnerabilidad_fis") Then result.Remove("curva_vulnerabilidad_fis")
        result.Add(vul_fis, "curva_vulnerabilidad_fis")

        If result.Contains("curva_vulnerabilidad_hum") Then result.Remove("curva_vulnerabilidad_hum")
        result.Add(vul_hum, "curva_vulnerabilidad_hum")

    End Sub

    ''' <summary>
    ''' Builds a five-point capacity curve from param_capa, then a two-branch damage curve over
    ''' displacement and a human curve from param_sismo_hum. It stores curva_capacidad,
    ''' curva_capa_vulnerabilidad_fis and curva_capa_vulnerabilidad_hum, sets intensidad to
    ''' Desplazamiento_maximo and unidades to cm, and writes Curv1 and Curv2 into param_capa.
    ''' </summary>
    Public Sub Cal_Capacidad()

        Dim k0, Cs, K1, K2, K3, K, Sy, Sy_cy As Single
        Dim curva_capacidad(4, 1) As Single
        Dim Vul_capa_fis(NoPuntos - 1, 3) As Single
        Dim Vul_capa_hum(NoPuntos - 1, 3) As Single
        Dim param_capacidad As Collection
        Dim param_sismo As Collection

        param_capacidad = parametros.Item("param_capa") 'carga los parametros de la estructura y la curva de capacidad
        param_sismo = parametros.Item("param_sismo_hum") 'carga los parametros del sismo
        Cs = param_capacidad("Cs")
        ' k0 is the abscissa paired with ordinate Cs. Example: Cs 0.2 and Te 0.5 give 0.2 × 981 ×
        ' 0.25 / 39.48 ≈ 1.24.
        k0 = Cs * 981 * param_capacidad("Te") ^ 2 / (4 * Math.PI ^ 2)
        ' K1 and K2 scale Cs and k0 by the g parameter, and K3 scales K2 by l. K is the ordinate
        ' paired with K3.
        K1 = param_capacidad("Cs") * param_capacidad("g")
        K2 = k0 * param_capacidad("g")
        K3 = K2 * param_capacidad("l")
        K = K1 + (K3 - K2) * (4 * Math.PI ^ 2 / (981 * param_capacidad("Te") ^ 2)) * ((param_capacidad("l") - 1) / (param_capacidad("l") * param_capacidad("m") - 1))

        ' Sy and Sy_cy form the last point: l·K1 on the ordinate and l·m·K2 on the abscissa.
        Sy = param_capacidad("l") * K1
        Sy_cy = param_capacidad("l") * param_capacidad("m") * K2

        curva_capacidad(0, 0) = 0
        curva_capacidad(0, 1) = 0
        ' When und is 0, each abscissa is divided by H, since 100 / (H × 100) is 1 / H; any other
        ' und keeps it. Example: H 3 turns k0 1.24 into 0.41.
        curva_capacidad(1, 0) = k0 * IIf(param_capacidad("und") = 0, 100 / (param_capacidad("H") * 100), 1)
        curva_capacidad(1, 1) = Cs
        curva_capacidad(2, 0) = K2 * IIf(param_capacidad("und") = 0, 100 / (param_capacidad("H") * 100), 1)
        curva_capacidad(2, 1) = K1
        curva_capacidad(3, 0) = K3 * IIf(param_capacidad("und") = 0, 100 / (param_capacidad("H") * 100), 1)
        curva_capacidad(3, 1) = K
        curva_capacidad(4, 0) = Sy_cy * IIf(param_capacidad("und") = 0, 100 / (param_capacidad("H") * 100), 1)
        curva_capacidad(4, 1) = Sy

        unidades = Tipo_unidad.cm
        intensidad = Tipo_Intensidad.Desplazamiento_maximo
        'CALCULA LA CURVA DE FRAGILIDAD
        Dim Curv2, Curv1 As Single
        ' Chosen so the curve reaches 0.95 of Da_u at x = Sy_cy. Solving 1 - exp(ln(1 - Da_p)·(x /
        ' K3)^c) = 0.95 gives c = ln(ln 0.05 / ln(1 - Da_p)) / ln(Sy_cy / K3). Any exponent gives
        ' Da_p at x = K3, so K3 is where the two branches meet.
        Curv2 = Math.Log(Math.Log((1 - 0.95) / 1) / Math.Log(1 - param_capacidad("Da_p"))) / Math.Log(Sy_cy / K3)
        ' Same solve for 0.01 of Da_u at x = k0, which fixes the lower branch.
        Curv1 = Math.Log(Math.Log((1 - 0.01) / 1) / Math.Log(1 - param_capacidad("Da_p"))) / Math.Log(k0 / K3)


        ' Stored only when Curv2 is missing, so a second call on the same param_capa keeps the
        ' exponents from the first call. The loop below reads them from param_capa, not from the
        ' locals.
        If param_capacidad.Contains("Curv2") = False Then param_capacidad.Add(Curv1, "Curv1") : param_capacidad.Add(Curv2, "Curv2")


        For i = 0 To NoPuntos - 1
            Dim y1 As Single
            Dim vic_hum() As Double
            ' Rounding to 3 decimals turns row 0's 0.0001 into 0.
            Vul_capa_fis(i, 0) = Math.Round(0.0001 + delta * i, 3)


            ' A trial value on the lower branch decides the segment: below Da_p × Da_u it is kept,
            ' otherwise the point is recomputed with Curv2. For a positive Curv1 this switch falls
            ' at x = K3.
            y1 = Math.Round((1 - Math.Exp(Math.Log(1 - param_capacidad("Da_p")) * (Vul_capa_fis(i, 0) / K3) ^ param_capacidad("Curv1"))) * param_capacidad("Da_u"), 4)
            If y1 < param_capacidad("Da_p") * param_capacidad("Da_u") Then
                Vul_capa_fis(i, 1) = Math.Round((1 - Math.Exp(Math.Log(1 - param_capacidad("Da_p")) * (Vul_capa_fis(i, 0) / K3) ^ param_capacidad("Curv1"))) * param_capacidad("Da_u"), 4)
                Vul_capa_fis(i, 2) = Vul_capa_fis(i, 0)
                Vul_capa_fis(i, 3) = Cal_Sigma(Vul_capa_fis(i, 1), Param_Sigma_fis)

                ' Human loss takes only element 0 from Cal_sismo_hum, the share counted through
                ' victimas.
                vic_hum = Cal_sismo_hum(Vul_capa_fis(i, 1), param_sismo) 'calcula los estados de daño en cada punto de la curva de matriz_vul_fis

                Vul_capa_hum(i, 0) = Vul_capa_fis(i, 0)
                Vul_capa_hum(i, 1) = vic_hum(0)
                Vul_capa_hum(i, 2) = Vul_capa_hum(i, 0)
                Vul_capa_hum(i, 3) = Cal_Sigma(vic_hum(0), Param_Sigma_hum)
            Else
                ' Upper branch: the same form with Curv2, bending the curve toward 0.95 × Da_u at
                ' Sy_cy.
                Vul_capa_fis(i, 1) = Math.Round((1 - Math.Exp(Math.Log(1 - param_capacidad("Da_p")) * (Vul_capa_fis(i, 0) / K3) ^ param_capacidad("Curv2"))) * param_capacidad("Da_u"), 4)
                Vul_capa_fis(i, 2) = Vul_capa_fis(i, 0)
                Vul_capa_fis(i, 3) = Cal_Sigma(Vul_capa_fis(i, 1), Param_Sigma_fis)

                vic_hum = Cal_sismo_hum(Vul_capa_fis(i, 1), param_sismo) 'calcula los estados de daño en cada punto de la curva de matriz_vul_fis

                Vul_capa_hum(i, 0) = Vul_capa_fis(i, 0)
                Vul_capa_hum(i, 1) = vic_hum(0)
                Vul_capa_hum(i, 2) = Vul_capa_hum(i, 0)
                Vul_capa_hum(i, 3) = Cal_Sigma(vic_hum(0), Param_Sigma_hum)

            End If
        Next

        If result.Contains("curva_capacidad") Then result.Remove("curva_capacidad")
        result.Add(curva_capacidad, "curva_capacidad")

        If result.Contains("curva_capa_vulnerabilidad_fis") Then result.Remove("curva_capa_vulnerabilidad_fis")
        result.Add(Vul_capa_fis, "curva_capa_vulnerabilidad_fis")

        If result.Contains("curva_capa_vulnerabilidad_hum") Then result.Remove("curva_capa_vulnerabilidad_hum")
        result.Add(Vul_capa_hum, "curva_capa_vulnerabilidad_hum")


    End Sub

    ''' <summary>
    ''' Samples water depth from Int_minima up to about Npisos × Altura_entrepiso and stores
    ''' vul_fis_inundacion and vul_hum_inundacion. It sets intensidad to Profundidad_Agua and
    ''' overwrites delta.
    ''' </summary>
    Public Sub Cal_Inundacion()

        Dim vul_fis(NoPuntos - 1, 3) As Single
        Dim vul_hum(NoPuntos - 1, 3) As Single
        Dim i_max As Integer

        Dim param_inunda As Collection

        param_inunda = parametros.Item("param_inunda")

        intensidad = Tipo_Intensidad.Profundidad_Agua

        ' Spreads NoPuntos steps over the building height. Example: 2 floors of 3 with 60 points
        ' give delta 0.1.
        delta = param_inunda("Npisos") * param_inunda("Altura_entrepiso") / NoPuntos

        For i = 0 To NoPuntos - 1

            vul_fis(i, 0) = Math.Round(i * delta + Int_minima, 4)
            ' Int rounds down, giving the number of floors fully flooded at this depth.
            i_max = Int(vul_fis(i, 0) / param_inunda("Altura_entrepiso"))
            ' Loss is the flooded floors' share plus a partial term for the current floor, both
            ' divided by Npisos, then scaled by daño_fis_max. Example: depth 4.5 with
            ' Altura_entrepiso 3 and Npisos 2 gives i_max 1 and a base of 0.5, and the remaining
            ' 1.5 of water feeds the partial term.
            vul_fis(i, 1) = Math.Round(i_max / param_inunda("Npisos") + (1 - Math.Exp(Math.Log(1 - param_inunda("%_daño")) * ((vul_fis(i, 0) - i_max * param_inunda("Altura_entrepiso")) / (param_inunda("Int_daño") * (param_inunda("Altura_entrepiso") + param_inunda("Int_daño")))) ^ param_inunda("Curv"))) / param_inunda("Npisos"), 4) * param_inunda("daño_fis_max")
            vul_fis(i, 2) = vul_fis(i, 0)
            vul_fis(i, 3) = Cal_Sigma(vul_fis(i, 1), Param_Sigma_fis)
        Next

        For i = 0 To NoPuntos - 1

            vul_hum(i, 0) = vul_fis(i, 0)
            ' Human loss depends on depth alone through AM_Media and AM_desv, reaching half at
            ' AM_Media, and is then scaled by %_victimas and daño_hum_max.
            vul_hum(i, 1) = Math.Round(1 - Math.Exp(Math.Log(0.5) * (vul_hum(i, 0) / param_inunda("AM_Media")) ^ param_inunda("AM_desv")), 4) * param_inunda("%_victimas") * param_inunda("daño_hum_max")
            vul_hum(i, 2) = vul_fis(i, 0)
            vul_hum(i, 3) = Cal_Sigma(vul_hum(i, 1), Param_Sigma_hum)

        Next

        If result.Contains("vul_fis_inundacion") Then result.Remove("vul_fis_inundacion")
        result.Add(vul_fis, "vul_fis_inundacion")

        If result.Contains("vul_hum_inundacion") Then result.Remove("vul_hum_inundacion")
        result.Add(vul_hum, "vul_hum_inundacion")

    End Sub

    ''' <summary>
    ''' Samples velocity from 0 in steps of delta and stores vul_fis_viento_flujo and
    ''' vul_hum_viento_flujo, with intensidad set to Velocidad_maxima.
    ''' </summary>
    Public Sub Cal_viento_flujo()

        Dim vul_fis(NoPuntos - 1, 3) As Single
        ' The human array has six columns; only columns 0 to 3 are written and the rest stay 0.
        Dim vul_hum(NoPuntos - 1, 5) As Single

        Dim param_viento_flujo As Collection

        param_viento_flujo = parametros("param_viento_flujo")

        intensidad = Tipo_Intensidad.Velocidad_maxima

        For i = 0 To NoPuntos - 1

            vul_fis(i, 0) = Math.Round(i * delta, 4)
            ' Velocity is scaled by Densidad_aire_flujo / 1.2 before comparison with
            ' int_daño_medio, so loss reaches 0.5 when the scaled velocity equals it. For a
            ' positive desv, row 0 has velocity 0 and loss 0.
            vul_fis(i, 1) = Math.Round(1 - Math.Exp(Math.Log(0.5) * ((param_viento_flujo("Densidad_aire_flujo") / 1.2 * vul_fis(i, 0)) / param_viento_flujo("int_daño_medio")) ^ param_viento_flujo("desv")), 4)
            vul_fis(i, 2) = vul_fis(i, 0)
            vul_fis(i, 3) = Cal_Sigma(vul_fis(i, 1), Param_Sigma_fis)
        Next

        For i = 0 To NoPuntos - 1

            vul_hum(i, 0) = vul_fis(i, 0)
            ' Human loss is the physical loss times %_victimas times %_heridos, with no separate
            ' curve shape.
            vul_hum(i, 1) = vul_fis(i, 1) * param_viento_flujo("%_victimas") * param_viento_flujo("%_heridos")
            vul_hum(i, 2) = vul_fis(i, 0)
            vul_hum(i, 3) = Cal_Sigma(vul_hum(i, 1), Param_Sigma_hum)
        Next


        If result.Contains("vul_fis_viento_flujo") Then result.Remove("vul_fis_viento_flujo")
        result.Add(vul_fis, "vul_fis_viento_flujo")

        If result.Contains("vul_hum_viento_flujo") Then result.Remove("vul_hum_viento_flujo")
        result.Add(vul_hum, "vul_hum_viento_flujo")

    End Sub


    ''' <summary>
    ''' Samples deposit thickness from Int_minima and stores vul_fis_tephra and vul_hum_tephra, with
    ''' intensidad set to Espesor. The physical and human curves each have their own median and
    ''' exponent.
    ''' </summary>
    Public Sub Cal_tephra()

        Dim vul_fis(NoPuntos - 1, 3) As Single
        ' As in Cal_viento_flujo, only columns 0 to 3 of the human array are filled.
        Dim vul_hum(NoPuntos - 1, 5) As Single

        Dim param_ceniza As Collection

        param_ceniza = parametros("param_ceniza")
        aplicacion_Excel = CreateObject("Excel.Application")

        intensidad = Tipo_Intensidad.Espesor


        For i = 0 To NoPuntos - 1
            vul_fis(i, 0) = Math.Round(i * delta + Int_minima, 4)
            ' Half loss at x = int_daño_medio, rounded to 3 decimals with no ceiling applied, so
            ' the value tends to 1 as thickness grows.
            vul_fis(i, 1) = Math.Round(1 - Math.Exp(Math.Log(0.5) * (vul_fis(i, 0) / param_ceniza("int_daño_medio")) ^ param_ceniza("desv")), 3)
            vul_fis(i, 2) = vul_fis(i, 0)
            vul_fis(i, 3) = Cal_Sigma(vul_fis(i, 1), Param_Sigma_fis)
        Next

        For i = 0 To NoPuntos - 1
            vul_hum(i, 0) = vul_fis(i, 0)
            vul_hum(i, 1) = Math.Round(1 - Math.Exp(Math.Log(0.5) * (vul_fis(i, 0) / param_ceniza("int_daño_medio_hum")) ^ param_ceniza("desv_hum")), 3)
            vul_hum(i, 2) = vul_fis(i, 0)
            vul_hum(i, 3) = Cal_Sigma(vul_hum(i, 1), Param_Sigma_hum)
        Next

        If result.Contains("vul_fis_tephra") Then result.Remove("vul_fis_tephra")
        result.Add(vul_fis, "vul_fis_tephra")

        If result.Contains("vul_hum_tephra") Then result.Remove("vul_hum_tephra")
        result.Add(vul_hum, "vul_hum_tephra")

    End Sub


    ''' <summary>
    ''' Spread of loss E, shaped like a beta density: sigma² = p4 × p2 × E^(p0 - 1) × (1 - E)^(p1 -
    ''' 1). It is 0 at E = 0 and E = 1 and peaks at E = p3 with value p4. With the defaults, E 0.5
    ''' gives √(0.0625 × 0.1 × 1.6) = 0.1 and E 0.2 gives √(0.0256 × 0.16) ≈ 0.064. The return type
    ''' is undeclared, so callers receive an Object.
    ''' </summary>
    Function Cal_Sigma(ByVal E As Single, ByVal parametros() As Single)

        ' p1 is solved so that the mode of E^(p0 - 1)(1 - E)^(p1 - 1), which is (p0 - 1) / (p0 +
        ' p1 - 2), falls at p3. ByVal passes the array reference, so this writes into the caller's
        ' Param_Sigma field.
        parametros(1) = (parametros(0) - 1) / parametros(3) + 2 - parametros(0)
        ' p2 rescales the product to 1 at E = p3, so sigma there equals √(p4 × p4) = p4.
        parametros(2) = parametros(4) / ((parametros(3) ^ (parametros(0) - 1)) * (1 - parametros(3)) ^ (parametros(1) - 1))

        ' A loss outside 0 to 1 can give NaN when p1 - 1 is not a whole number, since a negative
        ' base is then raised to a fractional power.
        Return Math.Round(Math.Sqrt(E ^ (parametros(0) - 1) * (1 - E) ^ (parametros(1) - 1) * parametros(4) * parametros(2)), 4)
    End Function

    ''' <summary>
    ''' p_e2 reaches 0.5 when daño equals FC_Media, with FC_Desv as the exponent. Element 0 is p_e2
    ''' × atrapados × victimas and element 1 is the rest of the trapped share, so together they make
    ''' p_e2 × atrapados. Example: p_e2 0.5, atrapados 0.2 and victimas 0.3 give 0.03 and 0.07.
    ''' </summary>
    Private Function Cal_sismo_hum(ByVal daño As Single, ByVal param As Collection) As Double()

        Dim p_e2 As Double = 1 - Math.Exp(Math.Log(0.5) * (daño / param("FC_Media")) ^ param("FC_Desv"))

        Dim vic_hum(1) As Double
        vic_hum(0) = Math.Round(p_e2 * param("atrapados") * param("victimas"), 4)
        vic_hum(1) = Math.Round(p_e2 * param("atrapados") * (1 - param("victimas")), 4)

        Return vic_hum

    End Function


    ''' <summary>
    ''' Combines curves read from files as a weighted sum of column 1. Weights are not normalized,
    ''' so they must add up to 1 to give an average. Returns Nothing after a message when the curves
    ''' differ in intensity, point count, start or step, and Nothing when fewer than two are given.
    ''' </summary>
    Public Function Cal_Vul_Ponderada(ByVal Archivos() As String, ByVal ponderacion() As Single) As CurvaVul

        ' Lee_archivo is given each new CurvaVul with its path. The checks below then read
        ' intensidad, NoPuntos, Int_minima and delta from that curve.
        Dim ArchivoASCII As New ArchivosASCII
        Dim M_Vul_ponderada(,) As Single, M_Vul_ponderada_hum(,) As Single

        Dim curvas(UBound(Archivos)) As CurvaVul
        Dim curvaResult As New CurvaVul
        Dim seleccion As Boolean = True

        ' Metadata comes from the second curve, so at least two files are needed.
        If UBound(Archivos) < 1 Then Return Nothing
        ReDim M_Vul_ponderada(1, -1) : ReDim M_Vul_ponderada_hum(1, -1)

        For i = 0 To UBound(curvas)
            curvas(i) = New CurvaVul
            ArchivoASCII.Lee_archivo(curvas(i), Archivos(i))

            ' Each curve is compared with the one before it. A mismatch returns at once, so
            ' passing every pair means all curves share intensity, point count, start and step.
            If i >= 1 Then seleccion = curvas(i - 1).intensidad = curvas(i).intensidad
            If i >= 1 Then seleccion = seleccion And curvas(i - 1).NoPuntos = curvas(i).NoPuntos
            If i >= 1 Then seleccion = seleccion And curvas(i - 1).Int_minima = curvas(i).Int_minima
            If i >= 1 Then seleccion = seleccion And curvas(i - 1).delta = curvas(i).delta

            If Not seleccion Then
                MsgBox("Una o mas curvas no tiene la misma intensidad y/o unidades", MsgBoxStyle.Information)
                Return Nothing
            End If

        Next


        ' InputBox returns an empty string when the user cancels, and that becomes the name.
        curvaResult.NombreCurva = InputBox("Nombre de la curva ponderada de resultado...", "nombre curva", "Nombre curva")

        For j = 0 To UBound(curvas)

            ArchivoASCII.Lee_archivo(curvas(j), Archivos(j))

            Dim Vul_fis(,) As Single, Vul_hum(,) As Single

            Vul_fis = curvas(j).result("Curv_Vul_Fis")
            Vul_hum = curvas(j).result("Curv_Vul_Hum")

            If j = 0 Then
                ' The first file sets the sum arrays to the size of its own arrays, with every
                ' element 0.
                ReDim M_Vul_ponderada(UBound(Vul_fis), UBound(Vul_fis, 2)) : ReDim M_Vul_ponderada_hum(UBound(Vul_hum), UBound(Vul_hum, 2))
            Else
                ' ReDim Preserve may change only the last dimension; the earlier NoPuntos check
                ' keeps the row count the same, so the running sums survive.
                ReDim Preserve M_Vul_ponderada(UBound(Vul_fis), UBound(Vul_fis, 2)) : ReDim Preserve M_Vul_ponderada_hum(UBound(Vul_hum), UBound(Vul_hum, 2))
            End If

            For i = 0 To UBound(Vul_fis)

                M_Vul_ponderada(i, 0) = Vul_fis(i, 0)
                ' Adds each file's weighted loss. Example: losses 0.5 and 0.2 with weights 0.6 and
                ' 0.4 give 0.3 + 0.08 = 0.38.
                M_Vul_ponderada(i, 1) = M_Vul_ponderada(i, 1) + Vul_fis(i, 1) * ponderacion(j)
                M_Vul_ponderada(i, 2) = Vul_fis(i, 0)
                ' The spread is not combined: each pass overwrites it, so the result keeps the
                ' last file's column 3.
                M_Vul_ponderada(i, 3) = Vul_fis(i, 3)

                M_Vul_ponderada_hum(i, 0) = Vul_hum(i, 0)
                M_Vul_ponderada_hum(i, 1) = M_Vul_ponderada_hum(i, 1) + Vul_hum(i, 1) * ponderacion(j)
                M_Vul_ponderada_hum(i, 2) = Vul_hum(i, 2)
                M_Vul_ponderada_hum(i, 3) = Vul_hum(i, 3)

            Next

        Next

        ' Metadata comes from the second curve. ponderacion needs one entry per file.
        curvaResult.TipoAmenaza = curvas(1).TipoAmenaza
        ' The result holds only Curv_Vul_Fis and Curv_Vul_Hum, the results of a curve by points.
        curvaResult.TipoCurva = Tipo_Curva.Por_puntos
        curvaResult.descripcion = curvas(1).descripcion
        curvaResult.proyecto = curvas(1).proyecto
        curvaResult.creador = curvas(1).creador
        curvaResult.fecha = Date.Today
        curvaResult.intensidad = curvas(1).intensidad
        curvaResult.unidades = curvas(1).unidades
        curvaResult.Int_minima = curvas(1).Int_minima
        curvaResult.delta = curvas(1).delta
        curvaResult.NoPuntos = curvas(1).NoPuntos

        ' The new curve starts with an empty result, so these Adds cannot meet an existing key.
        curvaResult.result.Add(M_Vul_ponderada, "Curv_Vul_Fis")
        curvaResult.result.Add(M_Vul_ponderada_hum, "Curv_Vul_Hum")

        Return curvaResult

    End Function

    ''' <summary>
    ''' Builds a height profile of normalized displacement from M-a and M-alpha and derives b1, b2
    ''' and b3. It reads its inputs from param but writes the coefficients into
    ''' parametros("param_miranda"); cambia_intensidad passes that same Collection. It returns
    ''' N_Pisos + 1 rows holding displacement, floor, drift and floor.
    ''' </summary>
    Function Metodo_Miranda(ByVal param As Collection) As Single(,)

        Dim b3 As Single
        Dim Te, m, Dh, N_Pisos As Single

        Dim a, b_alfa As Single 'a y b_alfa necesarios para funciones de miranda
        Dim r(2), p(4) As Single 'vectores para solución de coeficientes
        Dim v_derivadas(,) As Single
        Dim suma_d, d_acumm, coef_miranda As Single
        Dim deriva_max As Single
        Dim i As Integer

        b_alfa = param("M-alpha") : a = param("M-a")

        Te = param("Te")
        N_Pisos = param("N_Pisos")
        Dh = param("Dh")
        m = param("m")

        ' r and p are the coefficients of the profile. Each denominator contains a² - b_alfa², a
        ' or b_alfa, so a must differ from b_alfa and neither may be 0.
        r(0) = (b_alfa ^ 2 * Math.Exp(-a) - a ^ 2 * Math.Exp(-a) - a ^ 3 + (a * b_alfa ^ 2) - b_alfa ^ 2) / (a * b_alfa ^ 3 * (a ^ 2 - b_alfa ^ 2))
        r(1) = (a ^ 2 * Math.Exp(-a) - b_alfa ^ 2 * Math.Exp(-a) + a ^ 3 - a * b_alfa ^ 2 + b_alfa ^ 2) / (a * b_alfa ^ 3 * (a ^ 2 - b_alfa ^ 2)) * (Math.Sinh(b_alfa) / Math.Cosh(b_alfa)) + ((b_alfa ^ 2) * Math.Exp(-a) + a ^ 2 - b_alfa ^ 2) / (b_alfa ^ 4 * (a ^ 2 - b_alfa ^ 2)) * (1 / Math.Cosh(b_alfa))
        r(2) = -1 / (a ^ 2 * (a ^ 2 - b_alfa ^ 2))

        p(1) = -1 / (2 * b_alfa ^ 2)
        p(2) = (a ^ 2 * Math.Exp(-a) - b_alfa ^ 2 * Math.Exp(-a) + a ^ 3 - a * b_alfa ^ 2) / (a * b_alfa ^ 2 * (a ^ 2 - b_alfa ^ 2))

        p(3) = (b_alfa ^ 2 * Math.Exp(-a) - a ^ 2 * Math.Exp(-a) - a ^ 3 + a * b_alfa ^ 2 - b_alfa ^ 2) / (a * b_alfa ^ 3 * (a ^ 2 - b_alfa ^ 2)) * (Math.Sinh(b_alfa) / Math.Cosh(b_alfa)) + 1 / (a ^ 2 * (a ^ 2 - b_alfa ^ 2)) - (b_alfa ^ 2 * Math.Exp(-a) + a ^ 2 - b_alfa ^ 2) / (b_alfa ^ 4 * (a ^ 2 - b_alfa ^ 2)) * (1 / Math.Cosh(b_alfa))

        d_acumm = 0 : suma_d = 0 : deriva_max = 0

        ' Rows 0 to N_Pisos, one per floor level including the base. The columns are floor,
        ' relative height, normalized displacement, its square and drift.
        ReDim v_derivadas(N_Pisos, 4) 'vector para almacenar valores calculados de Sy, d, h/H, derivas y diferencia derivas para calcular coeficientes Miranda
        For i = 0 To N_Pisos
            v_derivadas(i, 0) = i 'pisos
            v_derivadas(i, 1) = i * (1 / N_Pisos) 'H/H

            ' Dividing by the same expression evaluated at relative height 1 makes the top row
            ' exactly 1 before rounding to 4 decimals.
            v_derivadas(i, 2) = Math.Round((r(0) * Math.Sinh(b_alfa * (v_derivadas(i, 1))) + r(1) * Math.Cosh(b_alfa * (v_derivadas(i, 1))) + r(2) * Math.Exp(-a * (v_derivadas(i, 1))) + p(1) * v_derivadas(i, 1) ^ 2 + p(2) * v_derivadas(i, 1) + p(3)) / (r(0) * Math.Sinh(b_alfa) + r(1) * Math.Cosh(b_alfa) + r(2) * Math.Exp(-a) + p(1) + p(2) + p(3)), 4)
            v_derivadas(i, 3) = v_derivadas(i, 2) ^ 2
            ' The difference from the floor below times N_Pisos, which is the slope per unit of
            ' relative height; row 0 has none.
            If i = 0 Then v_derivadas(i, 4) = 0 Else v_derivadas(i, 4) = (v_derivadas(i, 2) - v_derivadas(i - 1, 2)) * N_Pisos
            suma_d = suma_d + v_derivadas(i, 2) : d_acumm = d_acumm + v_derivadas(i, 3)
            ' b2 keeps the largest slope, rounded to 3 decimals; later comparisons use the rounded
            ' stored value.
            If deriva_max < v_derivadas(i, 4) Then deriva_max = Math.Round(v_derivadas(i, 4), 3)
        Next
        ' b1 = Σφ / Σφ². Example: φ values 0, 0.6 and 1 give 1.6 / 1.36 ≈ 1.176.
        coef_miranda = Math.Round(suma_d / d_acumm, 3)

        ' b3 depends on Te and m alone. Example: m 2 and Te 0.5 give 2^-0.8 ≈ 0.574 and exp(-12 ×
        ' 0.5 × 0.574) ≈ 0.032, so b3 = 1 / (1 - 0.5 × 0.032) ≈ 1.016.
        b3 = Math.Round((1 + (1 / m - 1) * Math.Exp(-12 * Te * m ^ (-0.8))) ^ -1, 3)

        Dim M_Vul_co(N_Pisos, 3) As Single

        For i = 0 To Math.Round(N_Pisos)

            M_Vul_co(i, 0) = v_derivadas(i, 2)
            M_Vul_co(i, 1) = v_derivadas(i, 0)
            M_Vul_co(i, 2) = v_derivadas(i, 4)
            M_Vul_co(i, 3) = v_derivadas(i, 0)
        Next

        ' Old coefficients are removed first, because Collection.Add raises an error on an
        ' existing key.
        If parametros("param_miranda").Contains("b1") Then parametros("param_miranda").Remove("b1")
        parametros("param_miranda").Add(coef_miranda, "b1")

        If parametros("param_miranda").Contains("b2") Then parametros("param_miranda").Remove("b2")
        parametros("param_miranda").Add(deriva_max, "b2")

        If parametros("param_miranda").Contains("b3") Then parametros("param_miranda").Remove("b3")
        parametros("param_miranda").Add(b3, "b3")


        Return M_Vul_co


    End Function

    ''' <summary>
    ''' Multiplies column 0 of both arrays by factor and copies it into column 2. ByVal passes the
    ''' array references, so the caller's arrays change. vul_hum needs at least as many rows as
    ''' vul_fis.
    ''' </summary>
    Sub cambia_unidades(ByVal vul_fis(,) As Single, vul_hum(,) As Single, ByVal factor As Single)

        For i = 0 To UBound(vul_fis)
            vul_fis(i, 0) = vul_fis(i, 0) * factor
            vul_fis(i, 2) = vul_fis(i, 0)

            vul_hum(i, 0) = vul_hum(i, 0) * factor
            vul_hum(i, 2) = vul_hum(i, 0)
        Next

    End Sub


    ''' <summary>
    ''' Converts the intensity columns in place from the current intensidad to res_int, then sets
    ''' intensidad and unidades to the target. Each source first rescales its units, then applies
    ''' fimax, b1, b3 and N_pisos × Dh. Both arrays end with the intensities of vul_fis in columns 0
    ''' and 2.
    ''' </summary>
    Sub cambia_intensidad(ByVal vul_fis(,) As Single, vul_hum(,) As Single, ByVal res_int As Tipo_Intensidad)

        Dim fimax, Te, b1, b2, b3 As Single
        Dim M_Vul_co(,) As Single

        ' Metodo_Miranda runs on every call, so param_miranda must hold Te, N_Pisos, Dh, m, M-a
        ' and M-alpha. Collection keys ignore case, so N_pisos below finds N_Pisos.
        Dim param_miranda As Collection = parametros.Item("param_miranda")

        ' Must run before b1, b2 and b3 are read, because it writes them into param_miranda.
        M_Vul_co = Metodo_Miranda(param_miranda)
        Te = param_miranda("Te")
        b1 = param_miranda("b1")
        b2 = param_miranda("b2")
        b3 = param_miranda("b3")
        ' fimax = 981 × Te² / (4π²) links the ordinates as Sd = Sa × fimax. Example: Te 0.5 gives
        ' 245.25 / 39.48 ≈ 6.21, so Sa 2 maps to Sd ≈ 12.4.
        fimax = 981 * Te ^ 2 / (4 * Math.PI ^ 2)

        ' Dispatches on the intensidad field, not on the arrays, so the field must describe them
        ' when the call starts.
        Select Case intensidad

            ' Peak acceleration and peak velocity curves, like any source with no case here, are
            ' left unchanged.
            Case Tipo_Intensidad.Aceleracion_maxima

            Case Tipo_Intensidad.Velocidad_maxima

            Case Tipo_Intensidad.Desplazamiento_maximo

                ' Converting to the same measure leaves the arrays and fields as they are.
                If res_int = Tipo_Intensidad.Desplazamiento_maximo Then Exit Select

                ' Values in m are multiplied by 100; any other unit is kept as it is.
                cambia_unidades(vul_fis, vul_hum, IIf(unidades = Tipo_unidad.m, 100, 1))

                Select Case res_int
                    Case Tipo_Intensidad.Sa_inelastico
                        intensidad = Tipo_Intensidad.Sa_inelastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            ' Sd_inelastico = D / b1 and Sa = Sd / fimax. Example: D 10, b1 1.25
                            ' and fimax 6.21 give 8 and ≈ 1.29.
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax ^ -1 / b1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sd_inelastico
                        intensidad = Tipo_Intensidad.Sd_inelastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) / b1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sa_elastico

                        intensidad = Tipo_Intensidad.Sa_elastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            ' Elastic values further divide the inelastic ones by b3.
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax ^ -1 / (b1 * b3)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sd_elastico

                        intensidad = Tipo_Intensidad.Sd_elastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) / (b1 * b3)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Deriva

                        intensidad = Tipo_Intensidad.Deriva
                        unidades = Tipo_unidad.deriva

                        For i = 0 To UBound(vul_fis)
                            ' Drift is D / (N_pisos × Dh), because the two factors of 100 cancel.
                            ' Example: D 18, N_pisos 3 and Dh 3 give 2.
                            vul_fis(i, 0) = vul_fis(i, 0) * 100 / (param_miranda("N_pisos") * param_miranda("Dh") * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                End Select

            Case Tipo_Intensidad.Sa_inelastico

                If res_int = Tipo_Intensidad.Sa_inelastico Then Exit Select

                ' gal and m_s2 values are multiplied by fixed factors before converting, and every
                ' other unit is left as it is.
                cambia_unidades(vul_fis, vul_hum, IIf(unidades = Tipo_unidad.gal, 0.0010193679918450561, IIf(unidades = Tipo_unidad.m_s2, 0.1019367991845056, 1)))

                Select Case res_int

                    Case Tipo_Intensidad.Sd_inelastico

                        intensidad = Tipo_Intensidad.Sd_inelastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            ' The inverse of the Sd-to-Sa step: Sd = Sa × fimax.
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sa_elastico
                        intensidad = Tipo_Intensidad.Sa_elastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            ' Sa_elastico = Sa_inelastico / b3, while the branch from Sa_elastico
                            ' multiplies by b3 to return.
                            vul_fis(i, 0) = vul_fis(i, 0) / b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sd_elastico
                        intensidad = Tipo_Intensidad.Sd_elastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax / b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Deriva

                        intensidad = Tipo_Intensidad.Deriva
                        unidades = Tipo_unidad.deriva

                        For i = 0 To UBound(vul_fis)
                            ' Chains Sa to D (× fimax × b1) and then D to drift (÷ N_pisos × Dh).
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax * b1 * 100 / (param_miranda("N_pisos") * param_miranda("Dh") * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Desplazamiento_maximo

                        intensidad = Tipo_Intensidad.Desplazamiento_maximo
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax * b1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next
                End Select

            Case Tipo_Intensidad.Sd_inelastico

                If res_int = Tipo_Intensidad.Sd_inelastico Then Exit Select

                cambia_unidades(vul_fis, vul_hum, IIf(unidades = Tipo_unidad.m, 100, 1))

                Select Case res_int
                    Case Tipo_Intensidad.Sa_inelastico

                        intensidad = Tipo_Intensidad.Sa_inelastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax ^ -1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sa_elastico

                        intensidad = Tipo_Intensidad.Sa_elastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax ^ -1 / b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sd_elastico

                        intensidad = Tipo_Intensidad.Sd_elastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) / b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Deriva

                        intensidad = Tipo_Intensidad.Deriva
                        unidades = Tipo_unidad.deriva

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b1 * 100 / (param_miranda("N_pisos") * param_miranda("Dh") * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Desplazamiento_maximo

                        intensidad = Tipo_Intensidad.Desplazamiento_maximo
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                End Select

            Case Tipo_Intensidad.Sa_elastico

                If res_int = Tipo_Intensidad.Sa_elastico Then Exit Select

                cambia_unidades(vul_fis, vul_hum, IIf(unidades = Tipo_unidad.gal, 0.0010193679918450561, IIf(unidades = Tipo_unidad.m_s2, 0.1019367991845056, 1)))


                Select Case res_int
                    Case Tipo_Intensidad.Sa_inelastico

                        intensidad = Tipo_Intensidad.Sa_inelastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sd_inelastico

                        intensidad = Tipo_Intensidad.Sd_inelastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b3 * fimax
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sd_elastico

                        intensidad = Tipo_Intensidad.Sd_elastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Deriva

                        intensidad = Tipo_Intensidad.Deriva
                        unidades = Tipo_unidad.deriva

                        For i = 0 To UBound(vul_fis)
                            ' Goes back to D through b3, fimax and b1, then divides by N_pisos ×
                            ' Dh.
                            vul_fis(i, 0) = vul_fis(i, 0) * b1 * b3 * fimax * 100 / (param_miranda("N_pisos") * param_miranda("Dh") * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Desplazamiento_maximo

                        intensidad = Tipo_Intensidad.Desplazamiento_maximo
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b1 * b3 * fimax
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                End Select

            Case Tipo_Intensidad.Sd_elastico

                If res_int = Tipo_Intensidad.Sd_elastico Then Exit Select

                cambia_unidades(vul_fis, vul_hum, IIf(unidades = Tipo_unidad.m, 100, 1))

                Select Case res_int
                    Case Tipo_Intensidad.Sa_inelastico

                        intensidad = Tipo_Intensidad.Sa_inelastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b3 * fimax ^ -1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sd_inelastico

                        intensidad = Tipo_Intensidad.Sd_inelastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sa_elastico

                        intensidad = Tipo_Intensidad.Sa_elastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax ^ -1
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Deriva

                        intensidad = Tipo_Intensidad.Deriva
                        unidades = Tipo_unidad.deriva

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b1 * b3 * 100 / (param_miranda("N_pisos") * param_miranda("Dh") * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Desplazamiento_maximo

                        intensidad = Tipo_Intensidad.Desplazamiento_maximo
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * b1 * b3
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                End Select

            Case Tipo_Intensidad.Deriva

                ' Drift values get no unit step before conversion.
                If res_int = Tipo_Intensidad.Deriva Then Exit Select

                Select Case res_int

                    Case Tipo_Intensidad.Sa_inelastico

                        intensidad = Tipo_Intensidad.Sa_inelastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            ' Goes from drift to D to Sd_inelastico to Sa, so it multiplies by
                            ' N_pisos × Dh and divides by b1 and fimax.
                            vul_fis(i, 0) = vul_fis(i, 0) * fimax ^ -1 * (param_miranda("N_pisos") * param_miranda("Dh") * 100) / (b1 * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next


                    Case Tipo_Intensidad.Sd_inelastico
                        intensidad = Tipo_Intensidad.Sd_inelastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * (param_miranda("N_pisos") * param_miranda("Dh") * 100) / (b1 * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sa_elastico
                        intensidad = Tipo_Intensidad.Sa_elastico
                        unidades = Tipo_unidad.g

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * (param_miranda("N_pisos") * param_miranda("Dh") * 100) * fimax ^ -1 / (b1 * b3 * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Sd_elastico

                        intensidad = Tipo_Intensidad.Sd_elastico
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            vul_fis(i, 0) = vul_fis(i, 0) * (param_miranda("N_pisos") * param_miranda("Dh") * 100) / (b1 * b3 * 100)
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next

                    Case Tipo_Intensidad.Desplazamiento_maximo

                        intensidad = Tipo_Intensidad.Desplazamiento_maximo
                        unidades = Tipo_unidad.cm

                        For i = 0 To UBound(vul_fis)
                            ' D = drift × N_pisos × Dh, the inverse of the drift step in the
                            ' displacement branch.
                            vul_fis(i, 0) = vul_fis(i, 0) * (param_miranda("N_pisos") * param_miranda("Dh") * 100) / 100
                            vul_fis(i, 2) = vul_fis(i, 0)
                            vul_hum(i, 0) = vul_fis(i, 0)
                            vul_hum(i, 2) = vul_fis(i, 0)
                        Next
                End Select

        End Select

    End Sub

End Class
