' Saves a CurvaVul vulnerability curve to a plain text file and loads it back. Escribe_archivo
' writes, in order, a hazard line, the physical and human tables, a header of curve data and then
' a parameter block chosen by hazard and curve type. Lee_archivo reads the same lines back
' strictly by position and refills curva.result, curva.parametros and the header fields. Both pick
' the parameter layout through Amenaza_del_formato and both skip it for points curves, so the two
' methods must change together: a line added, removed or moved in one shifts every later read in
' the other.
Imports System.IO

''' <summary>
''' Holds no state of its own. Every method works only on the CurvaVul it is given and on the file
''' at the path passed in, and the writer and reader use the default UTF-8 encoding, so accented
''' labels such as "Física" and "Daño" round-trip.
''' </summary>
Public Class ArchivosASCII

    ''' <summary>
    ''' Writes the whole curve in one pass, overwriting any file already at the path. Entries in
    ''' curva.result and curva.parametros are fetched by key with Collection.Item, so every key read
    ''' by the chosen branch must be present. Each table row keeps only columns 0, 1 and 3. Column 2
    ''' is not written because Lee_archivo rebuilds it from column 0.
    ''' </summary>
    Public Sub Escribe_archivo(ByRef curva As CurvaVul, ByVal path As String)

        Dim archivo As New StreamWriter(path, False)
        Dim cadena(4) As String
        Dim i, j As Integer

        ' Lee_archivo skips this line without parsing it. On reading, the hazard comes from the
        ' Tipo_Amenaza line of the header instead.
        archivo.WriteLine("Amenaza " & curva.TipoAmenaza.ToString)
        ' A points curve of any hazard is written by its Por_puntos block alone, below.
        If curva.TipoCurva <> CurvaVul.Tipo_Curva.Por_puntos Then
        ' The hazard used here can differ from curva.TipoAmenaza. A flood curve of type
        ' Vulnerabilidad_1 comes back as Viento, so it falls to the Case Else layout, not to the
        ' flood case.
        Select Case Amenaza_del_formato(curva)
            Case CurvaVul.Tipo_Amenaza.Sismo

                ' An earthquake curve whose type is neither Capacidad nor Vulnerabilidad_1/2
                ' matches no case here. The file then holds only the Amenaza line.
                Select Case curva.TipoCurva
                    Case CurvaVul.Tipo_Curva.Capacidad
                        'Capa Vulnerabilidad Fisica y Humana
                        Dim datos_fis(,), datos_hum(,) As Single
                        Dim param_capa, param_hum As Collection

                        datos_fis = curva.result.Item("curva_capa_vulnerabilidad_fis")
                        archivo.WriteLine("Física")
                        ' The row count comes before the rows because the reader sizes its array
                        ' from it. For rows 0 to 9, UBound is 9, so "10" is written and
                        ' Lee_archivo does ReDim(9, 3).
                        archivo.WriteLine(UBound(datos_fis, 1) + 1)
                        For i = 0 To UBound(datos_fis, 1)
                            ' A row (0.5, 0.2, 0.5, 0.1) is written as "0.5 0.2 0.1". The value in
                            ' column 2 is dropped, and reading sets column 2 back to 0.5 from
                            ' column 0.
                            cadena(0) = datos_fis(i, 0).ToString
                            cadena(1) = " "
                            cadena(2) = datos_fis(i, 1).ToString
                            cadena(3) = " "
                            cadena(4) = datos_fis(i, 3).ToString
                            archivo.WriteLine(String.Concat(cadena))
                        Next

                        datos_hum = curva.result.Item("curva_capa_vulnerabilidad_hum")
                        archivo.WriteLine("Humana")
                        archivo.WriteLine(UBound(datos_hum, 1) + 1)
                        For j = 0 To UBound(datos_hum, 1)
                            cadena(0) = datos_hum(j, 0).ToString
                            cadena(1) = " "
                            cadena(2) = datos_hum(j, 1).ToString
                            cadena(3) = " "
                            cadena(4) = datos_hum(j, 3).ToString
                            archivo.WriteLine(String.Concat(cadena))
                        Next

                        ' The marker line is consumed by Lee_archivo without a check. Values are
                        ' taken by position, not by label, so this header must keep the same
                        ' thirteen lines in the same order in every branch.
                        archivo.WriteLine("***** Datos Curva Vulnerabilidad *****")
                        ' The enum is joined with &, so its numeric value is written first and its
                        ' name second. Lee_archivo reads back the number right after
                        ' "Tipo_Amenaza: ".
                        archivo.WriteLine("Tipo_Amenaza: " & curva.TipoAmenaza & " " & curva.TipoAmenaza.ToString)
                        archivo.WriteLine("Tipo_Curva: " & curva.TipoCurva & " " & curva.TipoCurva.ToString)
                        ' Every label in this file is one word ending in ": ", so the first space
                        ' sits right after the label. Lee_archivo relies on this when it cuts each
                        ' value at the first space.
                        archivo.WriteLine("Nombre_Curva: " & curva.NombreCurva.ToString)
                        archivo.WriteLine("Descripcion: " & curva.descripcion.ToString)
                        archivo.WriteLine("Proyecto: " & curva.proyecto.ToString)
                        archivo.WriteLine("Creador: " & curva.creador.ToString)
                        ' The date written is the day of saving, not curva.fecha. Lee_archivo puts
                        ' this text into curva.fecha, so a load followed by a save updates it.
                        archivo.WriteLine("Fecha: " & Today.ToShortDateString)
                        archivo.WriteLine("Tipo_Intensidad: " & curva.intensidad & " " & curva.intensidad.ToString)
                        archivo.WriteLine("Unidad: " & curva.unidades & " " & curva.unidades.ToString)
                        archivo.WriteLine("Intensidad_minima: " & curva.Int_minima.ToString)
                        archivo.WriteLine("Delta_Intensidad: " & curva.delta.ToString)
                        archivo.WriteLine("Puntos: " & curva.NoPuntos.ToString)

                        archivo.WriteLine("***** Parametros Vulnerabilidad *****")

                        ' Two collections hold these parameters: param_capa has the twelve
                        ' structural values and param_sismo_hum has the four human ones.
                        ' Lee_archivo reads them back in exactly this order.
                        param_capa = curva.parametros.Item("param_capa")
                        param_hum = curva.parametros.Item("param_sismo_hum")

                        archivo.WriteLine("Altura: " & param_capa("H").ToString)
                        archivo.WriteLine("Periodo_Estructural: " & param_capa("Te").ToString)
                        archivo.WriteLine("Coeficiente_Cs: " & param_capa("Cs").ToString)
                        archivo.WriteLine("Gamma: " & param_capa("g").ToString)
                        archivo.WriteLine("Lambda: " & param_capa("l").ToString)
                        archivo.WriteLine("Miu: " & param_capa("m").ToString)
                        archivo.WriteLine("Alpha_1: " & param_capa("a1").ToString)
                        archivo.WriteLine("Alpha_2: " & param_capa("a2").ToString)
                        archivo.WriteLine("Daño_plastico: " & param_capa("Da_p").ToString)
                        archivo.WriteLine("Daño_Ultimo: " & param_capa("Da_u").ToString)
                        archivo.WriteLine("Curvatura_1: " & param_capa("Curv1").ToString)
                        archivo.WriteLine("Curvatura_2: " & param_capa("Curv2").ToString)

                        archivo.WriteLine("Factor_Colapso(Media): " & param_hum("FC_Media").ToString)
                        archivo.WriteLine("Factor_Colapso(Desviación): " & param_hum("FC_Desv").ToString)
                        archivo.WriteLine("Atrapados(%): " & param_hum("atrapados").ToString)
                        archivo.WriteLine("Victima(%): " & param_hum("victimas").ToString)

                        ' The Miranda values are reached through late-bound Item calls on the
                        ' stored collection. Its keys N_pisos, Dh, M-alpha, M-a, Te and m must
                        ' exist under "param_miranda".
                        archivo.WriteLine("Miranda_NumPisos: " & curva.parametros.Item("param_miranda").Item("N_pisos").ToString)
                        archivo.WriteLine("Miranda_Altura_pisos: " & curva.parametros.Item("param_miranda").Item("Dh").ToString)
                        archivo.WriteLine("Miranda_alpha: " & curva.parametros.Item("param_miranda").Item("M-alpha").ToString)
                        archivo.WriteLine("Miranda_a: " & curva.parametros.Item("param_miranda").Item("M-a").ToString)
                        archivo.WriteLine("Miranda_Te: " & curva.parametros.Item("param_miranda").Item("Te").ToString)
                        archivo.WriteLine("Miranda_Miu: " & curva.parametros.Item("param_miranda").Item("m").ToString)

                    ' Both vulnerability curve types share one layout. It uses the
                    ' curva_vulnerabilidad tables and the six param_vul values, and the reader
                    ' handles the two types alike.
                    Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Vulnerabilidad_2
                        'Curva de Vulnerabilidad Sismo
                        Dim param_vul As Collection

                        Dim datos_vul_fis(,), datos_vul_hum(,) As Single

                        ' Earthquake vulnerability curves keep their tables under the
                        ' curva_vulnerabilidad keys, not the capacity-curve keys used above.
                        datos_vul_fis = curva.result.Item("curva_vulnerabilidad_fis")
                        archivo.WriteLine("Física")
                        archivo.WriteLine(UBound(datos_vul_fis, 1) + 1)
                        For i = 0 To UBound(datos_vul_fis, 1)
                            cadena(0) = datos_vul_fis(i, 0).ToString
                            cadena(1) = " "
                            cadena(2) = datos_vul_fis(i, 1).ToString
                            cadena(3) = " "
                            cadena(4) = datos_vul_fis(i, 3).ToString
                            archivo.WriteLine(String.Concat(cadena))
                        Next

                        datos_vul_hum = curva.result.Item("curva_vulnerabilidad_hum")
                        archivo.WriteLine("Humana")
                        archivo.WriteLine(UBound(datos_vul_hum, 1) + 1)
                        For j = 0 To UBound(datos_vul_hum, 1)
                            cadena(0) = datos_vul_hum(j, 0).ToString
                            cadena(1) = " "
                            cadena(2) = datos_vul_hum(j, 1).ToString
                            cadena(3) = " "
                            cadena(4) = datos_vul_hum(j, 3).ToString
                            archivo.WriteLine(String.Concat(cadena))
                        Next

                        archivo.WriteLine("***** Datos Curva Vulnerabilidad *****")
                        archivo.WriteLine("Tipo_Amenaza: " & curva.TipoAmenaza & " " & curva.TipoAmenaza.ToString)
                        archivo.WriteLine("Tipo_Curva: " & curva.TipoCurva & " " & curva.TipoCurva.ToString)
                        archivo.WriteLine("Nombre_Curva: " & curva.NombreCurva.ToString)
                        archivo.WriteLine("Descripcion: " & curva.descripcion.ToString)
                        archivo.WriteLine("Proyecto: " & curva.proyecto.ToString)
                        archivo.WriteLine("Creador: " & curva.creador.ToString)
                        archivo.WriteLine("Fecha: " & Today.ToShortDateString)
                        archivo.WriteLine("Tipo_Intensidad: " & curva.intensidad & " " & curva.intensidad.ToString)
                        archivo.WriteLine("Unidad: " & curva.unidades & " " & curva.unidades.ToString)
                        archivo.WriteLine("Intensidad_minima: " & curva.Int_minima.ToString)
                        archivo.WriteLine("Delta_Intensidad: " & curva.delta.ToString)
                        archivo.WriteLine("Puntos: " & curva.NoPuntos.ToString)

                        archivo.WriteLine("***** Parametros Vulnerabilidad *****")
                        ' The three physical values are written first, then the three human ones.
                        ' Lee_archivo reads them as Single in this same order.
                        param_vul = curva.parametros.Item("param_vul")
                        archivo.WriteLine("Int_daño_medio_fis: " & param_vul("media_fis").ToString)
                        archivo.WriteLine("desviacion_fis: " & param_vul("desviacion_fis").ToString)
                        archivo.WriteLine("daño_fis_max: " & param_vul("daño_fis_max").ToString)

                        archivo.WriteLine("Int_daño_medio_hum: " & param_vul("media_hum").ToString)
                        archivo.WriteLine("desviacion_hum: " & param_vul("desviacion_hum").ToString)
                        archivo.WriteLine("daño_hum_max: " & param_vul("daño_hum_max").ToString)

                End Select
            ' This case is reached only for flood curves that are neither of type Vulnerabilidad_1
            ' nor points curves, because Amenaza_del_formato and the outer If route those
            ' elsewhere.
            Case CurvaVul.Tipo_Amenaza.Inundacion
                'Curva de Vulnerabilidad Inundación
                Dim param_inunda As Collection
                Dim datos_fis_inunda(,), datos_hum_inunda(,) As Single

                ' Flood curves of this kind keep their tables under vul_fis_inundacion and
                ' vul_hum_inundacion.
                datos_fis_inunda = curva.result.Item("vul_fis_inundacion")
                archivo.WriteLine("Física")
                archivo.WriteLine(UBound(datos_fis_inunda, 1) + 1)
                For i = 0 To UBound(datos_fis_inunda, 1)
                    cadena(0) = datos_fis_inunda(i, 0).ToString
                    cadena(1) = " "
                    cadena(2) = datos_fis_inunda(i, 1).ToString
                    cadena(3) = " "
                    cadena(4) = datos_fis_inunda(i, 3).ToString
                    archivo.WriteLine(String.Concat(cadena))
                Next

                datos_hum_inunda = curva.result.Item("vul_hum_inundacion")
                archivo.WriteLine("Humana")
                archivo.WriteLine(UBound(datos_hum_inunda, 1) + 1)
                For j = 0 To UBound(datos_hum_inunda, 1)
                    cadena(0) = datos_hum_inunda(j, 0).ToString
                    cadena(1) = " "
                    cadena(2) = datos_hum_inunda(j, 1).ToString
                    cadena(3) = " "
                    cadena(4) = datos_hum_inunda(j, 3).ToString
                    archivo.WriteLine(String.Concat(cadena))
                Next

                archivo.WriteLine("***** Datos Curva Vulnerabilidad *****")
                archivo.WriteLine("Tipo_Amenaza: " & curva.TipoAmenaza & " " & curva.TipoAmenaza.ToString)
                archivo.WriteLine("Tipo_Curva: " & curva.TipoCurva & " " & curva.TipoCurva.ToString)
                archivo.WriteLine("Nombre_Curva: " & curva.NombreCurva.ToString)
                archivo.WriteLine("Descripcion: " & curva.descripcion.ToString)
                archivo.WriteLine("Proyecto: " & curva.proyecto.ToString)
                archivo.WriteLine("Creador: " & curva.creador.ToString)
                archivo.WriteLine("Fecha: " & Today.ToShortDateString)
                archivo.WriteLine("Tipo_Intensidad: " & curva.intensidad & " " & curva.intensidad.ToString)
                archivo.WriteLine("Unidad: " & curva.unidades & " " & curva.unidades.ToString)
                archivo.WriteLine("Intensidad_minima: " & curva.Int_minima.ToString)
                archivo.WriteLine("Delta_Intensidad: " & curva.delta.ToString)
                archivo.WriteLine("Puntos: " & curva.NoPuntos.ToString)

                archivo.WriteLine("***** Parametros Vulnerabilidad *****")
                ' Ten flood values follow, one per line. Lee_archivo reads them as Double in
                ' exactly this order, and their keys must match the ones it adds to param_inunda.
                param_inunda = curva.parametros.Item("param_inunda")
                archivo.WriteLine("Número_pisos: " & param_inunda("Npisos").ToString)
                archivo.WriteLine("Altura_entrepiso: " & param_inunda("Altura_entrepiso").ToString)
                archivo.WriteLine("Intensidad_daño: " & param_inunda("Int_daño").ToString)
                archivo.WriteLine("Daño(%): " & param_inunda("%_daño").ToString)
                archivo.WriteLine("Daño_max(%): " & param_inunda("daño_fis_max").ToString)
                archivo.WriteLine("Curvatura: " & param_inunda("Curv").ToString)
                archivo.WriteLine("Asistensia_Medica(media): " & param_inunda("AM_Media").ToString)
                archivo.WriteLine("Asistensia_Medica(desv): " & param_inunda("AM_desv").ToString)
                archivo.WriteLine("Victimas(%): " & param_inunda("%_victimas").ToString)
                archivo.WriteLine("Max_hum(%): " & param_inunda("daño_hum_max").ToString)

            ' This generic layout covers every other hazard: the curva_vulnerabilidad tables plus
            ' six param_vul values. Lee_archivo expects it for pyroclastic flows, ash, wind,
            ' tsunami and landslide.
            Case Else

                Dim param_vul As Collection
                Dim datos_fis_vul(,), datos_hum_vul(,) As Single

                ' The generic layout reads its tables from the same curva_vulnerabilidad keys as
                ' the earthquake vulnerability branch.
                datos_fis_vul = curva.result.Item("curva_vulnerabilidad_fis")
                archivo.WriteLine("Física")
                archivo.WriteLine(UBound(datos_fis_vul, 1) + 1)
                For i = 0 To UBound(datos_fis_vul, 1)
                    cadena(0) = datos_fis_vul(i, 0).ToString
                    cadena(1) = " "
                    cadena(2) = datos_fis_vul(i, 1).ToString
                    cadena(3) = " "
                    cadena(4) = datos_fis_vul(i, 3).ToString
                    archivo.WriteLine(String.Concat(cadena))
                Next

                datos_hum_vul = curva.result.Item("curva_vulnerabilidad_hum")
                archivo.WriteLine("Humana")
                archivo.WriteLine(UBound(datos_hum_vul, 1) + 1)
                For j = 0 To UBound(datos_hum_vul, 1)
                    cadena(0) = datos_hum_vul(j, 0).ToString
                    cadena(1) = " "
                    cadena(2) = datos_hum_vul(j, 1).ToString
                    cadena(3) = " "
                    cadena(4) = datos_hum_vul(j, 3).ToString
                    archivo.WriteLine(String.Concat(cadena))
                Next

                archivo.WriteLine("***** Datos Curva Vulnerabilidad *****")
                archivo.WriteLine("Tipo_Amenaza: " & curva.TipoAmenaza & " " & curva.TipoAmenaza.ToString)
                archivo.WriteLine("Tipo_Curva: " & curva.TipoCurva & " " & curva.TipoCurva.ToString)
                archivo.WriteLine("Nombre_Curva: " & curva.NombreCurva.ToString)
                archivo.WriteLine("Descripcion: " & curva.descripcion.ToString)
                archivo.WriteLine("Proyecto: " & curva.proyecto.ToString)
                archivo.WriteLine("Creador: " & curva.creador.ToString)
                archivo.WriteLine("Fecha: " & Today.ToShortDateString)
                archivo.WriteLine("Tipo_Intensidad: " & curva.intensidad & " " & curva.intensidad.ToString)
                archivo.WriteLine("Unidad: " & curva.unidades & " " & curva.unidades.ToString)
                archivo.WriteLine("Intensidad_minima: " & curva.Int_minima.ToString)
                archivo.WriteLine("Delta_Intensidad: " & curva.delta.ToString)
                archivo.WriteLine("Puntos: " & curva.NoPuntos.ToString)

                archivo.WriteLine("***** Parametros Vulnerabilidad *****")
                param_vul = curva.parametros.Item("param_vul")
                archivo.WriteLine("Int_daño_medio_fis: " & param_vul("media_fis").ToString)
                archivo.WriteLine("desviacion_fis: " & param_vul("desviacion_fis").ToString)
                archivo.WriteLine("daño_fis_max: " & param_vul("daño_fis_max").ToString)

                archivo.WriteLine("Int_daño_medio_hum: " & param_vul("media_hum").ToString)
                archivo.WriteLine("desviacion_hum: " & param_vul("desviacion_hum").ToString)
                archivo.WriteLine("daño_hum_max: " & param_vul("daño_hum_max").ToString)

        End Select
        End If

        ' This block alone writes the tables and the data header of a points curve. No parameter
        ' section follows it.
        If curva.TipoCurva = CurvaVul.Tipo_Curva.Por_puntos Then
            'Curva por puntos
            Dim datos_fis(,), datos_hum(,) As Single

            ' Points curves keep their tables under Curv_Vul_Fis and Curv_Vul_Hum. These are the
            ' keys Lee_archivo stores the tables under for every curve type.
            datos_fis = curva.result.Item("Curv_Vul_Fis")
            archivo.WriteLine("Física")
            archivo.WriteLine(UBound(datos_fis, 1) + 1)
            For i = 0 To UBound(datos_fis, 1)
                cadena(0) = datos_fis(i, 0).ToString
                cadena(1) = " "
                cadena(2) = datos_fis(i, 1).ToString
                cadena(3) = " "
                cadena(4) = datos_fis(i, 3).ToString
                archivo.WriteLine(String.Concat(cadena))
            Next

            datos_hum = curva.result.Item("Curv_Vul_Hum")
            archivo.WriteLine("Humana")
            archivo.WriteLine(UBound(datos_hum, 1) + 1)
            For j = 0 To UBound(datos_hum, 1)
                cadena(0) = datos_hum(j, 0).ToString
                cadena(1) = " "
                cadena(2) = datos_hum(j, 1).ToString
                cadena(3) = " "
                cadena(4) = datos_hum(j, 3).ToString
                archivo.WriteLine(String.Concat(cadena))
            Next

            archivo.WriteLine("***** Datos Curva Vulnerabilidad *****")
            archivo.WriteLine("Tipo_Amenaza: " & curva.TipoAmenaza & " " & curva.TipoAmenaza.ToString)
            archivo.WriteLine("Tipo_Curva: " & curva.TipoCurva & " " & curva.TipoCurva.ToString)
            archivo.WriteLine("Nombre_Curva: " & curva.NombreCurva.ToString)
            archivo.WriteLine("Descripcion: " & curva.descripcion.ToString)
            archivo.WriteLine("Proyecto: " & curva.proyecto.ToString)
            archivo.WriteLine("Creador: " & curva.creador.ToString)
            archivo.WriteLine("Fecha: " & Today.ToShortDateString)
            archivo.WriteLine("Tipo_Intensidad: " & curva.intensidad & " " & curva.intensidad.ToString)
            archivo.WriteLine("Unidad: " & curva.unidades & " " & curva.unidades.ToString)
            archivo.WriteLine("Intensidad_minima: " & curva.Int_minima.ToString)
            archivo.WriteLine("Delta_Intensidad: " & curva.delta.ToString)
            archivo.WriteLine("Puntos: " & curva.NoPuntos.ToString)

        End If
        ' Closing flushes the buffered lines to disk. If an error is raised earlier, this line is
        ' never reached.
        archivo.Close()

    End Sub

    ''' <summary>
    ''' Reads the file written by Escribe_archivo line by line, with no check of any label. The
    ''' tables, the header and then the parameter block are parsed in order, so a file with lines
    ''' missing or moved puts values into the wrong fields or fails on conversion. Existing entries
    ''' in curva.result and curva.parametros are replaced key by key; keys this file does not hold
    ''' are left as they were.
    ''' </summary>
    Public Sub Lee_archivo(ByRef curva As CurvaVul, ByVal path As String)
        Dim archivo As New StreamReader(path, False)
        Dim leer As String
        Dim leer2() As String
        Dim i As Integer
        Dim datos_fis(,), datos_hum(,) As Single
        Dim param_vul, param_hum, param_inunda, param_capa As Collection

        'Curva Por Puntos

        leer = archivo.ReadLine 'Amenaza
        leer = archivo.ReadLine 'Física
        leer = archivo.ReadLine 'Número de puntos de la Vul Física
        ' The count line is still a String here and is converted implicitly for ReDim. "10" gives
        ' an array with rows 0 to 9 and four columns.
        ReDim datos_fis(leer - 1, 3)
        For i = 0 To UBound(datos_fis, 1)
            ' The row is split on spaces into at most three parts, and RemoveEmptyEntries drops
            ' the empty parts left by repeated spaces. A line with fewer than three numbers makes
            ' leer2(2) fail.
            leer2 = archivo.ReadLine.Split(" ", 3, StringSplitOptions.RemoveEmptyEntries)
            datos_fis(i, 0) = leer2(0) 'Amenaza eje X
            datos_fis(i, 1) = leer2(1) 'Vul fis eje Y
            ' Column 2 always copies the intensity from column 0, since only columns 0, 1 and 3
            ' are stored in the file.
            datos_fis(i, 2) = datos_fis(i, 0) 'intensidad X
            datos_fis(i, 3) = leer2(2) 'Daño Fis eje Y
            ' Collection.Add raises an error for a key already present, hence the Remove first.
            ' This runs once per row with the same array, so one entry remains after the loop.
            ' When the count is zero the loop never runs, and any earlier entry under this key
            ' stays as it was.
            If curva.result.Contains("Curv_Vul_Fis") Then curva.result.Remove("Curv_Vul_Fis")
            curva.result.Add(datos_fis, "Curv_Vul_Fis")
        Next

        leer = archivo.ReadLine 'Humana
        leer = archivo.ReadLine 'Número de puntos de la Vul Humana
        ReDim datos_hum(leer - 1, 3)
        For i = 0 To UBound(datos_hum, 1)
            leer2 = archivo.ReadLine.Split(" ", 3, StringSplitOptions.RemoveEmptyEntries)
            datos_hum(i, 0) = leer2(0) 'Amenaza eje X
            datos_hum(i, 1) = leer2(1) 'Vul hum eje Y
            datos_hum(i, 2) = datos_hum(i, 0) 'intensidad X
            datos_hum(i, 3) = leer2(2) 'Daño Hum eje Y
            If curva.result.Contains("Curv_Vul_Hum") Then curva.result.Remove("Curv_Vul_Hum")
            curva.result.Add(datos_hum, "Curv_Vul_Hum")
        Next

        leer = archivo.ReadLine '***** Datos Curva Vulnerabilidad *****
        ' The header must be parsed before the parameter block below, because the branch is chosen
        ' from the TipoAmenaza and TipoCurva values read here.
        leer = archivo.ReadLine 'Amenaza
        ' The number after the first space is parsed, so "Tipo_Amenaza: 2 Inundacion" yields 2
        ' and the name after it is ignored; a curve type or unit never chosen is written as -1.
        curva.TipoAmenaza = CInt(leer.Split(" ")(1))
        leer = archivo.ReadLine 'Curva
        ' Curve type and, below, intensity and unit use the same rule: the second space-separated
        ' token is converted with CInt.
        curva.TipoCurva = CInt(leer.Split(" ")(1))
        leer = archivo.ReadLine 'Nombre
        ' Everything after the first space is kept, including inner spaces, so "Nombre_Curva: Casa
        ' 1" gives "Casa 1". These text fields must fit on one line, since one ReadLine is used
        ' per field.
        curva.NombreCurva = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Descripcion
        curva.descripcion = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Proyecto
        curva.proyecto = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Creador
        curva.creador = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Fecha
        curva.fecha = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Tipo_Intensidad
        curva.intensidad = CInt(leer.Split(" ")(1))
        leer = archivo.ReadLine 'Unidad
        curva.unidades = CInt(leer.Split(" ")(1))
        leer = archivo.ReadLine 'Intensidad_minima
        curva.Int_minima = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Delta_Intensidad
        curva.delta = leer.Substring(leer.IndexOf(" ") + 1)
        leer = archivo.ReadLine 'Puntos:
        curva.NoPuntos = leer.Substring(leer.IndexOf(" ") + 1)

        ' This line is the "Parametros Vulnerabilidad" marker. For an earthquake curve whose type
        ' is not handled below, and for a points curve, no parameter lines are read.
        leer = archivo.ReadLine 'Parametros Vulnerabilidad
        ' The hazard and type tested here are the ones just read from the file, so the branch
        ' taken matches the one Escribe_archivo took for the same curve.
        If curva.TipoCurva <> CurvaVul.Tipo_Curva.Por_puntos Then
        Select Case Amenaza_del_formato(curva)
            Case CurvaVul.Tipo_Amenaza.Sismo 'Sismo
                Select Case curva.TipoCurva
                    Case CurvaVul.Tipo_Curva.Capacidad
                        'Parametros de la curva por capas
                        param_capa = New Collection
                        param_hum = New Collection

                        leer = archivo.ReadLine ' Altura del edificio
                        ' The substring starts at the space itself, so " 3.5" is passed on, and
                        ' CDbl ignores the leading blank. CDbl and the writer's ToString both
                        ' follow the current culture, so a file is read correctly under the
                        ' decimal separator it was written with.
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "H")
                        leer = archivo.ReadLine ' Periodo estructural
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Te")
                        leer = archivo.ReadLine ' Coeficiente Cs
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Cs")
                        leer = archivo.ReadLine ' Gamma
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "g")
                        leer = archivo.ReadLine ' Lambda
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "l")
                        leer = archivo.ReadLine ' Miu
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "m")
                        leer = archivo.ReadLine ' Alpha_1
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "a1")
                        leer = archivo.ReadLine ' Alpha_2
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "a2")
                        leer = archivo.ReadLine ' Da_p
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Da_p")
                        leer = archivo.ReadLine ' Da_u
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Da_u")
                        leer = archivo.ReadLine ' Curvatura_capa_daño
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Curv1")
                        leer = archivo.ReadLine ' Curvatura_capa_daño vacila
                        param_capa.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Curv2")
                        ' The old entry is removed before adding because Collection.Add raises an
                        ' error on a key that already exists.
                        If curva.parametros.Contains("param_capa") Then curva.parametros.Remove("param_capa")
                        curva.parametros.Add(param_capa, "param_capa")

                        leer = archivo.ReadLine ' Fc_media Humana
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "FC_Media")
                        leer = archivo.ReadLine ' Fc_Desv humana
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "FC_Desv")
                        leer = archivo.ReadLine ' Atrapados %
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "atrapados")
                        leer = archivo.ReadLine ' Victimas %
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "victimas")
                        If curva.parametros.Contains("param_sismo_hum") Then curva.parametros.Remove("param_sismo_hum")
                        curva.parametros.Add(param_hum, "param_sismo_hum")

                        leer = archivo.ReadLine ' Número de pisos Miranda
                        ' param_hum is not renewed here, so the Miranda values are added to the
                        ' same Collection already stored as param_sismo_hum. Both keys end up
                        ' referring to one collection of ten items, and a change made through
                        ' either key shows under the other.
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "N_pisos")
                        leer = archivo.ReadLine ' Altura de los pisos Miranda
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Dh")
                        leer = archivo.ReadLine ' alpha Miranda
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "M-alpha")
                        leer = archivo.ReadLine ' a Miranda
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "M-a")
                        leer = archivo.ReadLine ' Te Miranda
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Te")
                        leer = archivo.ReadLine ' Miu Miranda
                        param_hum.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "m")
                        If curva.parametros.Contains("param_miranda") Then curva.parametros.Remove("param_miranda")
                        curva.parametros.Add(param_hum, "param_miranda")

                    Case CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Curva.Vulnerabilidad_2
                        'Parametros Curva vulnerabilidad

                        param_vul = New Collection

                        leer = archivo.ReadLine 'Media de daño Fis
                        ' The earthquake vulnerability parameters are stored as Single. Capacity
                        ' and flood parameters use Double.
                        param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_fis")
                        leer = archivo.ReadLine 'Desviacion estándar daño Fis
                        param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_fis")
                        leer = archivo.ReadLine 'Máximo daño Fis
                        param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_fis_max")

                        leer = archivo.ReadLine 'Media de daño Hum
                        param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_hum")
                        leer = archivo.ReadLine 'Desviacion estándar daño Hum
                        param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_hum")
                        leer = archivo.ReadLine 'Máximo daño Hum
                        param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_hum_max")

                        If curva.parametros.Contains("param_vul") Then curva.parametros.Remove("param_vul")
                        curva.parametros.Add(param_vul, "param_vul")

                End Select

            Case CurvaVul.Tipo_Amenaza.Inundacion
                'Parametros Curva Vulnerabilidad Inundación

                param_inunda = New Collection

                ' The ten flood values are read in the order Escribe_archivo writes them. A flood
                ' curve of type Vulnerabilidad_1 never reaches this case, since
                ' Amenaza_del_formato maps it to Viento.
                leer = archivo.ReadLine 'Número de pisos
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Npisos")
                leer = archivo.ReadLine 'Altura de un piso
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Altura_entrepiso")
                leer = archivo.ReadLine 'Profundidad
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Int_daño")
                leer = archivo.ReadLine ' Daño %
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "%_daño")
                leer = archivo.ReadLine ' Daño máximo
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "daño_fis_max")
                leer = archivo.ReadLine ' Curvatura
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "Curv")
                leer = archivo.ReadLine ' Asistencia_Medica media
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "AM_Media")
                leer = archivo.ReadLine ' Asistencia_Medica desviación
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "AM_desv")
                leer = archivo.ReadLine ' Víctimas
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "%_victimas")
                leer = archivo.ReadLine ' Máximo daño humano
                param_inunda.Add(CDbl(leer.Substring(leer.IndexOf(" "))), "daño_hum_max")

                If curva.parametros.Contains("param_inunda") Then curva.parametros.Remove("param_inunda")
                curva.parametros.Add(param_inunda, "param_inunda")

            ' This case also takes flood curves of type Vulnerabilidad_1, because
            ' Amenaza_del_formato reports them as Viento.
            Case CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos, CurvaVul.Tipo_Amenaza.Lluvia_Cenizas, CurvaVul.Tipo_Amenaza.Viento
                'Parametros Curvas vulnerabilidad

                param_vul = New Collection

                leer = archivo.ReadLine 'Media de daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_fis")
                leer = archivo.ReadLine 'Desviacion estándar daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_fis")
                leer = archivo.ReadLine 'Máximo daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_fis_max")

                leer = archivo.ReadLine 'Media de daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_hum")
                leer = archivo.ReadLine 'Desviacion estándar daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_hum")
                leer = archivo.ReadLine 'Máximo daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_hum_max")
                If curva.parametros.Contains("param_vul") Then curva.parametros.Remove("param_vul")
                curva.parametros.Add(param_vul, "param_vul")

            Case CurvaVul.Tipo_Amenaza.Tsunami
                'Parametros Curvas vulnerabilidad

                param_vul = New Collection
                ' After loading, a tsunami curve's type is set to Vulnerabilidad_1 whatever the
                ' file said. The parameter lines are still read in the generic order.
                curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1

                leer = archivo.ReadLine 'Media de daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_fis")
                leer = archivo.ReadLine 'Desviacion estándar daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_fis")
                leer = archivo.ReadLine 'Máximo daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_fis_max")

                leer = archivo.ReadLine 'Media de daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_hum")
                leer = archivo.ReadLine 'Desviacion estándar daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_hum")
                leer = archivo.ReadLine 'Máximo daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_hum_max")

                If curva.parametros.Contains("param_vul") Then curva.parametros.Remove("param_vul")
                curva.parametros.Add(param_vul, "param_vul")

            Case CurvaVul.Tipo_Amenaza.Deslizamiento
                'Parametros Curvas vulnerabilidad

                param_vul = New Collection

                leer = archivo.ReadLine 'Media de daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_fis")
                leer = archivo.ReadLine 'Desviacion estándar daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_fis")
                leer = archivo.ReadLine 'Máximo daño Fis
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_fis_max")

                leer = archivo.ReadLine 'Media de daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "media_hum")
                leer = archivo.ReadLine 'Desviacion estándar daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "desviacion_hum")
                leer = archivo.ReadLine 'Máximo daño Hum
                param_vul.Add(CSng(leer.Substring(leer.IndexOf(" "))), "daño_hum_max")

                If curva.parametros.Contains("param_vul") Then curva.parametros.Remove("param_vul")
                curva.parametros.Add(param_vul, "param_vul")

        End Select
        End If

        ' The reader is closed only when every read succeeds. Any conversion error above leaves
        ' this line unreached.
        archivo.Close()

    End Sub

    ''' <summary>
    ''' The hazard whose layout the file of this curve has. A flood curve made in Gráfica mode
    ''' (Vulnerabilidad_1) has no flood tables nor param_inunda: it is written and read in the
    ''' generic layout, with the six param_vul values, as a wind curve is.
    ''' </summary>
    Private Function Amenaza_del_formato(ByVal curva As CurvaVul) As CurvaVul.Tipo_Amenaza
        ' IIf evaluates both branches and returns Object, which is converted back to the enum. For
        ' example, Inundacion with Vulnerabilidad_1 gives Viento, while Inundacion with Capacidad
        ' gives Inundacion unchanged.
        Return IIf(curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Inundacion And curva.TipoCurva = CurvaVul.Tipo_Curva.Vulnerabilidad_1, CurvaVul.Tipo_Amenaza.Viento, curva.TipoAmenaza)
    End Function

End Class
