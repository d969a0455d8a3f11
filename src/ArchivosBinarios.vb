''' <summary>
''' Reads and writes a vulnerability-curve file in a fixed binary layout: a 402-byte header, a
''' parameter block stored at offset 328 inside that header, and then two runs of point pairs. Each
''' of the three read steps and the three write steps opens the file on its own and reaches its
''' section by byte count. Lee_Archivo and Escribe_Archivo therefore run them header first. The
''' header supplies the hazard type, curve type and point count that decide which parameters and how
''' many points the later steps handle. Parameters pass through curva.parametros under the same keys
''' in both directions, while points are read into curva.result under two fixed keys but written
''' from keys chosen by hazard and curve type.
''' </summary>
Public Class ArchivosBinarios

    ''' <summary>
    ''' Scratch buffers for the fixed-width text fields; EscribeEncabezado replaces them with padded
    ''' or cut strings before each write, so their declared sizes limit nothing.
    ''' </summary>
    Private str_20(19) As Char
    Private str_50(49) As Char
    Private str_100(99) As Char


    ''' <summary>
    ''' LeeEncabezado must come first, because LeeParametros branches on TipoAmenaza and TipoCurva
    ''' and LeePuntos sizes its arrays from NoPuntos, Int_minima and delta, all of which the header
    ''' read sets.
    ''' </summary>
    Public Sub Lee_Archivo(ByRef curva As CurvaVul, ByVal path As String)


        LeeEncabezado(curva, path)
        LeeParametros(curva, path)
        LeePuntos(curva, path)

    End Sub

    ''' <summary>
    ''' Reads the header at fixed offsets: the two Int16 types at bytes 0-3, the name at 4-23, the
    ''' description at 24-123, 22 skipped bytes, the project at 146-245 and the creator at 246-295.
    ''' Then come 8 skipped bytes, intensity and units at 304-307, the code at 308-327 and 64
    ''' skipped bytes that hold the parameter block. Int_minima and delta follow as Single and
    ''' NoPuntos as Int16, which ends the header at byte 402.
    ''' </summary>
    Public Sub LeeEncabezado(ByRef curva As CurvaVul, ByVal path As String)

        Dim archivo As System.IO.FileStream = New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim flujo_lec As System.IO.BinaryReader = New System.IO.BinaryReader(archivo, System.Text.Encoding.GetEncoding("iso-8859-1"))

        curva.TipoAmenaza = flujo_lec.ReadInt16
        curva.TipoCurva = flujo_lec.ReadInt16

        ' ReadChars counts characters, not bytes, so the header is read and written in Latin-1,
        ' where every character takes one byte (a description always holds "Típico").
        curva.NombreCurva = New String(flujo_lec.ReadChars(20))
        ' NombreCurva keeps the padding of its 20-character field, while IdCurva is the trimmed
        ' form, so a name written as "A1" comes back as 20 characters in NombreCurva and as "A1"
        ' in IdCurva.
        curva.IdCurva = Trim(curva.NombreCurva)


        ' Description, project and creator keep their trailing spaces, so they come back at full
        ' width and EscribeEncabezado's PadRight leaves them unchanged on the next write.
        curva.descripcion = New String(flujo_lec.ReadChars(100))
        ' These 22 bytes match the two seeks (20 and 2) that EscribeEncabezado uses to pass over
        ' the same range.
        flujo_lec.ReadBytes(22)
        curva.proyecto = New String(flujo_lec.ReadChars(100))
        curva.creador = New String(flujo_lec.ReadChars(50))

        ' Matches the Seek(8) in EscribeEncabezado.
        flujo_lec.ReadBytes(8)
        curva.intensidad = flujo_lec.ReadInt16
        curva.unidades = flujo_lec.ReadInt16
        curva.code = Trim(New String(flujo_lec.ReadChars(20)))
        ' Offsets 328 to 391 are where EscribeParametros puts the parameter block, and
        ' LeeParametros reads them on its own pass.
        flujo_lec.ReadBytes(64)
        curva.Int_minima = flujo_lec.ReadSingle
        curva.delta = flujo_lec.ReadSingle
        ' NoPuntos sets the row count of both point arrays in LeePuntos, and the file must hold
        ' that many pairs in each run.
        curva.NoPuntos = flujo_lec.ReadInt16

        flujo_lec.Close()
        archivo.Close()

    End Sub

    ''' <summary>
    ''' The reader uses the default encoding, which does not matter here because only raw bytes and
    ''' Single values are read. A hazard or curve type with no matching Case reads nothing and
    ''' leaves parametros as it was.
    ''' </summary>
    Public Sub LeeParametros(ByRef curva As CurvaVul, ByVal path As String)

        Dim archivo As System.IO.FileStream = New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim flujo_lec As System.IO.BinaryReader = New System.IO.BinaryReader(archivo)

        ' Block sizes: capacity and fragility take 16 Singles (64 bytes), damage takes 8 Singles,
        ' 16 skipped bytes and 4 Singles (64), flood takes 8 Singles (32), wind and pyroclastic
        ' flow take 5 (20) and ash takes 7 (28). Every layout therefore fits in the 64 bytes
        ' before Int_minima at 392.
        Select Case curva.TipoAmenaza
            Case CurvaVul.Tipo_Amenaza.Sismo
                'captura parametros de capa
                Select Case curva.TipoCurva
                    Case CurvaVul.Tipo_Curva.Capacidad
                        ' Every branch skips to offset 328 the same way, since the block starts
                        ' inside the header's reserved bytes.
                        flujo_lec.ReadBytes(328)
                        Dim listaParametros As Collection = New Collection
                        Dim listaSisHum As Collection = New Collection


                        ' Each Single widens to Double exactly, and the writer's CSng narrows it
                        ' back to the same value, so a read followed by a write does not drift.
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "H")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "Te")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "Cs")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "g")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "l")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "m")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "a1")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "a2")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "Da_p")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "Da_u")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "Curv1")
                        listaParametros.Add(CDbl(flujo_lec.ReadSingle), "Curv2")

                        ' Collection.Add raises an error for a key that is already present, so an
                        ' entry left by an earlier load is removed before the new one is added.
                        ' The same pattern repeats for every key below.
                        If curva.parametros.Contains("param_capa") Then curva.parametros.Remove("param_capa")
                        curva.parametros.Add(listaParametros, "param_capa")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "FC_Media")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "FC_Desv")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "atrapados")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "victimas")
                        If curva.parametros.Contains("param_sismo_hum") Then curva.parametros.Remove("param_sismo_hum")
                        curva.parametros.Add(listaSisHum, "param_sismo_hum")


                    Case CurvaVul.Tipo_Curva.Fragilidad
                        flujo_lec.ReadBytes(328)

                        ' Declared 0..3 by 0..4 but filled only at rows 1-3 and columns 1-4,
                        ' twelve Singles in row order, so row 0 and column 0 stay zero.
                        ' EscribeParametros writes back the same 1-based cells.
                        Dim MatrizFrag(3, 4) As Double
                        Dim listaSisHum As Collection = New Collection

                        MatrizFrag(1, 1) = flujo_lec.ReadSingle
                        MatrizFrag(1, 2) = flujo_lec.ReadSingle
                        MatrizFrag(1, 3) = flujo_lec.ReadSingle
                        MatrizFrag(1, 4) = flujo_lec.ReadSingle
                        MatrizFrag(2, 1) = flujo_lec.ReadSingle
                        MatrizFrag(2, 2) = flujo_lec.ReadSingle
                        MatrizFrag(2, 3) = flujo_lec.ReadSingle
                        MatrizFrag(2, 4) = flujo_lec.ReadSingle
                        MatrizFrag(3, 1) = flujo_lec.ReadSingle
                        MatrizFrag(3, 2) = flujo_lec.ReadSingle
                        MatrizFrag(3, 3) = flujo_lec.ReadSingle
                        MatrizFrag(3, 4) = flujo_lec.ReadSingle

                        If curva.parametros.Contains("param_frag") Then curva.parametros.Remove("param_frag")
                        curva.parametros.Add(MatrizFrag, "param_frag")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "FC_Media")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "FC_Desv")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "atrapados")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "victimas")
                        If curva.parametros.Contains("param_sismo_hum") Then curva.parametros.Remove("param_sismo_hum")
                        curva.parametros.Add(listaSisHum, "param_sismo_hum")

                    Case CurvaVul.Tipo_Curva.Daño

                        flujo_lec.ReadBytes(328)
                        ' Both arrays span 0..4 and only indices 1 to 4 are filled, so index 0
                        ' stays zero.
                        Dim MatSdDaño(4) As Double
                        Dim MatDaño(4) As Double
                        Dim listaSisHum As Collection = New Collection

                        MatSdDaño(1) = flujo_lec.ReadSingle
                        MatSdDaño(2) = flujo_lec.ReadSingle
                        MatSdDaño(3) = flujo_lec.ReadSingle
                        MatSdDaño(4) = flujo_lec.ReadSingle

                        If curva.parametros.Contains("MatSdDaño") Then curva.parametros.Remove("MatSdDaño")
                        curva.parametros.Add(MatSdDaño, "MatSdDaño")

                        MatDaño(1) = flujo_lec.ReadSingle
                        MatDaño(2) = flujo_lec.ReadSingle
                        MatDaño(3) = flujo_lec.ReadSingle
                        MatDaño(4) = flujo_lec.ReadSingle

                        If curva.parametros.Contains("MatDaño") Then curva.parametros.Remove("MatDaño")
                        curva.parametros.Add(MatDaño, "MatDaño")

                        ' 16 unused bytes at offsets 360-375 sit between the damage values and the
                        ' human-loss values, which then occupy 376-391.
                        flujo_lec.ReadBytes(16)
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "FC_Media")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "FC_Desv")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "atrapados")
                        listaSisHum.Add(CDbl(flujo_lec.ReadSingle), "victimas")
                        If curva.parametros.Contains("param_sismo_hum") Then curva.parametros.Remove("param_sismo_hum")
                        curva.parametros.Add(listaSisHum, "param_sismo_hum")

                End Select

            ' Flood parameters are eight Singles with no separate human-loss collection.
            Case CurvaVul.Tipo_Amenaza.Inundacion

                flujo_lec.ReadBytes(328)
                Dim listaFinalInund As Collection = New Collection

                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "Npisos")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "Altura_entrepiso")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "Int_daño")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "%_daño")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "Curv")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "AM_Media")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "AM_desv")
                listaFinalInund.Add(CDbl(flujo_lec.ReadSingle), "%_victimas")

                If curva.parametros.Contains("param_inunda") Then curva.parametros.Remove("param_inunda")
                curva.parametros.Add(listaFinalInund, "param_inunda")


            ' Wind and pyroclastic flow share one five-value layout stored under a single key.
            Case CurvaVul.Tipo_Amenaza.Viento, CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos

                flujo_lec.ReadBytes(328)
                Dim listaFinalViento As Collection = New Collection

                listaFinalViento.Add(CDbl(flujo_lec.ReadSingle), "int_daño_medio")
                listaFinalViento.Add(CDbl(flujo_lec.ReadSingle), "desv")
                listaFinalViento.Add(CDbl(flujo_lec.ReadSingle), "Densidad_aire_flujo")
                listaFinalViento.Add(CDbl(flujo_lec.ReadSingle), "%_heridos")
                listaFinalViento.Add(CDbl(flujo_lec.ReadSingle), "%_victimas")

                If curva.parametros.Contains("param_viento_flujo") Then curva.parametros.Remove("param_viento_flujo")
                curva.parametros.Add(listaFinalViento, "param_viento_flujo")

            ' Ash parameters are seven Singles.
            Case CurvaVul.Tipo_Amenaza.Lluvia_Cenizas

                flujo_lec.ReadBytes(328)
                Dim listaFinalCeniza As Collection = New Collection

                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "int_daño_medio")
                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "desv")
                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "carga_diseño")
                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "densidad")
                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "%_ocupantes")
                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "%_heridos")
                listaFinalCeniza.Add(CDbl(flujo_lec.ReadSingle), "%_victimas")

                If curva.parametros.Contains("param_ceniza") Then curva.parametros.Remove("param_ceniza")
                curva.parametros.Add(listaFinalCeniza, "param_ceniza")


        End Select

        flujo_lec.Close()
        archivo.Close()

    End Sub

    ''' <summary>
    ''' Reads NoPuntos pairs for the physical curve, then NoPuntos pairs for the human curve. In
    ''' each row only the second and fourth columns come from the file. The first and third both
    ''' hold the intensity rebuilt from Int_minima and delta. Every hazard type ends up under the
    ''' same two result keys.
    ''' </summary>
    Public Sub LeePuntos(ByRef curva As CurvaVul, ByVal path As String)


        Dim archivo As System.IO.FileStream = New System.IO.FileStream(path, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim flujo_lec As System.IO.BinaryReader = New System.IO.BinaryReader(archivo)
        Dim ii As Integer

        ' 330 + 72 = 402, the full header length, which also covers the parameter block.
        flujo_lec.ReadBytes(330 + 72)


        'lee puntos de física
        Dim R_fisica(0 To curva.NoPuntos - 1, 0 To 3) As Single
        ' Example: Int_minima 0.5, delta 0.25 and NoPuntos 3 give intensities 0.5, 0.75 and 1.0 at
        ' rows 0, 1 and 2. Rounding to four decimals trims binary noise from the product. With
        ' NoPuntos zero the loop does not run.
        For ii = 0 To curva.NoPuntos - 1
            R_fisica(ii, 0) = Math.Round(curva.Int_minima + curva.delta * ii, 4)
            R_fisica(ii, 1) = flujo_lec.ReadSingle
            R_fisica(ii, 2) = R_fisica(ii, 0)
            R_fisica(ii, 3) = flujo_lec.ReadSingle
        Next
        If curva.result.Contains("Curv_Vul_Fis") Then curva.result.Remove("Curv_Vul_Fis")
        curva.result.Add(R_fisica, "Curv_Vul_Fis")

        'lee puntos humaos
        Dim R_Hum(0 To curva.NoPuntos - 1, 0 To 3) As Single
        ' The human run follows the physical one directly, so the physical run must hold exactly
        ' NoPuntos rows for this one to start at the right byte.
        For ii = 0 To curva.NoPuntos - 1
            R_Hum(ii, 0) = Math.Round(curva.Int_minima + curva.delta * ii, 4)
            R_Hum(ii, 1) = flujo_lec.ReadSingle
            R_Hum(ii, 2) = R_Hum(ii, 0)
            R_Hum(ii, 3) = flujo_lec.ReadSingle
        Next
        If curva.result.Contains("Curv_Vul_Hum") Then curva.result.Remove("Curv_Vul_Hum")
        curva.result.Add(R_Hum, "Curv_Vul_Hum")


        flujo_lec.Close()
        archivo.Close()


    End Sub

    ''' <summary>
    ''' EscribeEncabezado must run first. It opens with FileMode.Create, which empties an existing
    ''' file, while the other two open with OpenOrCreate and overwrite only their own byte ranges.
    ''' Swapping the order would erase the parameters and points already written.
    ''' </summary>
    Public Sub Escribe_Archivo(ByRef curva As CurvaVul, ByVal path As String)

        EscribeEncabezado(curva, path)
        EscribeParametros(curva, path)
        EscribePuntos(curva, path)

    End Sub


    ''' <summary>
    ''' Writes the layout LeeEncabezado reads, using Latin-1 so each text field takes exactly one
    ''' byte per character. Every text field on curva must be non-Nothing, because its Length is
    ''' read. The seeks leave byte ranges unwritten here, and the one at 328 is filled afterwards by
    ''' EscribeParametros.
    ''' </summary>
    Public Sub EscribeEncabezado(ByRef curva As CurvaVul, ByVal path As String)

        Dim archivo As System.IO.FileStream = New System.IO.FileStream(path, System.IO.FileMode.Create, System.IO.FileAccess.Write)
        Dim flujo_esc As System.IO.BinaryWriter = New System.IO.BinaryWriter(archivo, System.Text.Encoding.GetEncoding("iso-8859-1"))

        flujo_esc.Write(CShort(curva.TipoAmenaza))
        flujo_esc.Write(CShort(curva.TipoCurva))

        ' Fits the name to exactly 20 characters: shorter names are padded with spaces and longer
        ' ones are cut with Remove. Inside the Else arm the length is above 20, so the IIf picks
        ' 20 and a 25-character name keeps its first 20. The resulting String is converted to the
        ' Char array that Write takes.
        str_20 = If(curva.NombreCurva.Length <= 20, curva.NombreCurva.PadRight(20), curva.NombreCurva.Remove(IIf(curva.NombreCurva.Length <= 20, curva.NombreCurva.Length - 1, 20)))
        flujo_esc.Write(str_20)

        ' Same width rule at 100 characters; project, creator and code follow it at their own
        ' widths.
        str_100 = If(curva.descripcion.Length <= 100, curva.descripcion.PadRight(100), curva.descripcion.Remove(IIf(curva.descripcion.Length <= 100, curva.descripcion.Length - 1, 100)))
        flujo_esc.Write(str_100)
        ' 20 plus 2 bytes skipped, matching the single ReadBytes(22) in LeeEncabezado.
        flujo_esc.Seek(20, IO.SeekOrigin.Current)

        flujo_esc.Seek(2, IO.SeekOrigin.Current)

        str_100 = If(curva.proyecto.Length <= 100, curva.proyecto.PadRight(100), curva.proyecto.Remove(IIf(curva.proyecto.Length <= 100, curva.proyecto.Length - 1, 100)))
        flujo_esc.Write(str_100)

        str_50 = If(curva.creador.Length <= 50, curva.creador.PadRight(50), curva.creador.Remove(IIf(curva.creador.Length <= 50, curva.creador.Length - 1, 50)))
        flujo_esc.Write(str_50)

        ' Skips the 8 bytes that LeeEncabezado discards before intensity.
        flujo_esc.Seek(8, IO.SeekOrigin.Current)

        flujo_esc.Write(CShort(curva.intensidad))
        flujo_esc.Write(CShort(curva.unidades))

        str_20 = If(curva.code.Length <= 20, curva.code.PadRight(20), curva.code.Remove(IIf(curva.code.Length <= 20, curva.code.Length - 1, 20)))
        flujo_esc.Write(str_20)

        ' Leaves offsets 328 to 391 for the parameter block, so the Int_minima written next lands
        ' at 392.
        flujo_esc.Seek(64, IO.SeekOrigin.Current)


        flujo_esc.Write(curva.Int_minima)
        flujo_esc.Write(curva.delta)
        ' NoPuntos is stored as Int16, so CShort fails on counts above 32767. It must also equal
        ' the row count of the arrays EscribePuntos writes, because the reader relies on it alone.
        flujo_esc.Write(CShort(curva.NoPuntos))

        flujo_esc.Close()
        archivo.Close()

    End Sub

    ''' <summary>
    ''' Writes the parameter block at offset 328 in the exact order LeeParametros reads it, using
    ''' the same keys. Collection.Item fails on a missing key, so parametros must hold the entries
    ''' for the curve's hazard and curve type. Because the file is opened without truncation, the
    ''' header bytes stay as written.
    ''' </summary>
    Public Sub EscribeParametros(ByRef curva As CurvaVul, ByVal path As String)

        Dim archivo As System.IO.FileStream = New System.IO.FileStream(path, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
        Dim flujo_esc As System.IO.BinaryWriter = New System.IO.BinaryWriter(archivo)

        flujo_esc.Seek(328, IO.SeekOrigin.Begin)

        Select Case curva.TipoAmenaza
            Case CurvaVul.Tipo_Amenaza.Sismo
                'captura parametros de capa
                Select Case curva.TipoCurva
                    Case CurvaVul.Tipo_Curva.Capacidad
                        Dim listaParametros As Collection = curva.parametros.Item("param_capa")
                        Dim listaSisHum As Collection = curva.parametros.Item("param_sismo_hum")


                        flujo_esc.Write(CSng(listaParametros.Item("H")))
                        flujo_esc.Write(CSng(listaParametros.Item("Te")))
                        flujo_esc.Write(CSng(listaParametros.Item("Cs")))
                        flujo_esc.Write(CSng(listaParametros.Item("g")))
                        flujo_esc.Write(CSng(listaParametros.Item("l")))
                        flujo_esc.Write(CSng(listaParametros.Item("m")))
                        flujo_esc.Write(CSng(listaParametros.Item("a1")))
                        flujo_esc.Write(CSng(listaParametros.Item("a2")))
                        flujo_esc.Write(CSng(listaParametros.Item("Da_p")))
                        flujo_esc.Write(CSng(listaParametros.Item("Da_u")))
                        flujo_esc.Write(CSng(listaParametros.Item("Curv1")))
                        flujo_esc.Write(CSng(listaParametros.Item("Curv2")))


                        flujo_esc.Write(CSng(listaSisHum.Item("FC_Media")))
                        flujo_esc.Write(CSng(listaSisHum.Item("FC_Desv")))
                        flujo_esc.Write(CSng(listaSisHum.Item("atrapados")))
                        flujo_esc.Write(CSng(listaSisHum.Item("victimas")))

                    Case CurvaVul.Tipo_Curva.Fragilidad
                        Dim MatrizParametros(,) As Double = curva.parametros.Item("param_frag")
                        Dim listaSisHum As Collection = curva.parametros.Item("param_sismo_hum")


                        ' Only the 1-based cells are written, row by row, matching the twelve
                        ' reads in LeeParametros.
                        flujo_esc.Write(CSng(MatrizParametros(1, 1)))
                        flujo_esc.Write(CSng(MatrizParametros(1, 2)))
                        flujo_esc.Write(CSng(MatrizParametros(1, 3)))
                        flujo_esc.Write(CSng(MatrizParametros(1, 4)))
                        flujo_esc.Write(CSng(MatrizParametros(2, 1)))
                        flujo_esc.Write(CSng(MatrizParametros(2, 2)))
                        flujo_esc.Write(CSng(MatrizParametros(2, 3)))
                        flujo_esc.Write(CSng(MatrizParametros(2, 4)))
                        flujo_esc.Write(CSng(MatrizParametros(3, 1)))
                        flujo_esc.Write(CSng(MatrizParametros(3, 2)))
                        flujo_esc.Write(CSng(MatrizParametros(3, 3)))
                        flujo_esc.Write(CSng(MatrizParametros(3, 4)))

                        flujo_esc.Write(CSng(listaSisHum.Item("FC_Media")))
                        flujo_esc.Write(CSng(listaSisHum.Item("FC_Desv")))
                        flujo_esc.Write(CSng(listaSisHum.Item("atrapados")))
                        flujo_esc.Write(CSng(listaSisHum.Item("victimas")))

                    Case CurvaVul.Tipo_Curva.Daño
                        Dim MatSdDaño() As Double = curva.parametros.Item("MatSdDaño")

                        flujo_esc.Write(CSng(MatSdDaño(1)))
                        flujo_esc.Write(CSng(MatSdDaño(2)))
                        flujo_esc.Write(CSng(MatSdDaño(3)))
                        flujo_esc.Write(CSng(MatSdDaño(4)))

                        Dim MatDaño() As Double = curva.parametros.Item("MatDaño")

                        flujo_esc.Write(CSng(MatDaño(1)))
                        flujo_esc.Write(CSng(MatDaño(2)))
                        flujo_esc.Write(CSng(MatDaño(3)))
                        flujo_esc.Write(CSng(MatDaño(4)))

                        ' Skips the 16 unused bytes so the human-loss values land at 376, where
                        ' the reader expects them.
                        flujo_esc.Seek(16, IO.SeekOrigin.Current)

                        Dim listaSisHum As Collection = curva.parametros.Item("param_sismo_hum")

                        flujo_esc.Write(CSng(listaSisHum.Item("FC_Media")))
                        flujo_esc.Write(CSng(listaSisHum.Item("FC_Desv")))
                        flujo_esc.Write(CSng(listaSisHum.Item("atrapados")))
                        flujo_esc.Write(CSng(listaSisHum.Item("victimas")))
                End Select
            Case CurvaVul.Tipo_Amenaza.Inundacion

                Dim listaParaInund As Collection = curva.parametros.Item("param_inunda")


                flujo_esc.Write(CSng(listaParaInund.Item("Npisos")))
                flujo_esc.Write(CSng(listaParaInund.Item("Altura_entrepiso")))
                flujo_esc.Write(CSng(listaParaInund.Item("Int_daño")))
                flujo_esc.Write(CSng(listaParaInund.Item("%_daño")))
                flujo_esc.Write(CSng(listaParaInund.Item("Curv")))
                flujo_esc.Write(CSng(listaParaInund.Item("AM_Media")))
                flujo_esc.Write(CSng(listaParaInund.Item("AM_desv")))
                flujo_esc.Write(CSng(listaParaInund.Item("%_victimas")))


            Case CurvaVul.Tipo_Amenaza.Viento, CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos

                Dim listaParaviento As Collection = curva.parametros.Item("param_viento_flujo")

                flujo_esc.Write(CSng(listaParaviento.Item("int_daño_medio")))
                flujo_esc.Write(CSng(listaParaviento.Item("desv")))
                flujo_esc.Write(CSng(listaParaviento.Item("Densidad_aire_flujo")))
                flujo_esc.Write(CSng(listaParaviento.Item("%_heridos")))
                flujo_esc.Write(CSng(listaParaviento.Item("%_victimas")))

            Case CurvaVul.Tipo_Amenaza.Lluvia_Cenizas

                Dim listaParaCeniza As Collection = curva.parametros.Item("param_ceniza")

                flujo_esc.Write(CSng(listaParaCeniza.Item("int_daño_medio")))
                flujo_esc.Write(CSng(listaParaCeniza.Item("desv")))
                flujo_esc.Write(CSng(listaParaCeniza.Item("carga_diseño")))
                flujo_esc.Write(CSng(listaParaCeniza.Item("densidad")))
                flujo_esc.Write(CSng(listaParaCeniza.Item("%_ocupantes")))
                flujo_esc.Write(CSng(listaParaCeniza.Item("%_heridos")))
                flujo_esc.Write(CSng(listaParaCeniza.Item("%_victimas")))

        End Select

        flujo_esc.Close()
        archivo.Close()

    End Sub

    ''' <summary>
    ''' Writes the two point runs after the 402-byte header: physical first, then human, each row as
    ''' two Singles. Rows run from 0 to the UBound of the first dimension, so each array's own row
    ''' count is what gets written. LeePuntos reads NoPuntos rows per run, so the two counts must
    ''' match. The intensity columns are not written, because the reader rebuilds them.
    ''' </summary>
    Public Sub EscribePuntos(ByRef curva As CurvaVul, ByVal path As String)

        Dim archivo As System.IO.FileStream = New System.IO.FileStream(path, System.IO.FileMode.OpenOrCreate, System.IO.FileAccess.Write)
        Dim flujo_esc As System.IO.BinaryWriter = New System.IO.BinaryWriter(archivo)

        flujo_esc.Seek(402, IO.SeekOrigin.Begin)
        Select Case curva.TipoAmenaza
            Case CurvaVul.Tipo_Amenaza.Sismo

                Select Case curva.TipoCurva
                    Case CurvaVul.Tipo_Curva.Capacidad
                        ' These result keys are named per hazard and curve type. They are not the
                        ' Curv_Vul_Fis and Curv_Vul_Hum keys that LeePuntos fills.
                        Dim puntosFisica(,) As Single = curva.result.Item("curva_capa_vulnerabilidad_fis")

                        For ii As Integer = 0 To UBound(puntosFisica)
                            flujo_esc.Write(puntosFisica(ii, 1))
                            flujo_esc.Write(puntosFisica(ii, 3))
                        Next

                        Dim puntosHumano(,) As Single = curva.result.Item("curva_capa_vulnerabilidad_hum")

                        For ii As Integer = 0 To UBound(puntosHumano)
                            flujo_esc.Write(puntosHumano(ii, 1))
                            flujo_esc.Write(puntosHumano(ii, 3))
                        Next

                    Case CurvaVul.Tipo_Curva.Daño

                        Dim Daño_material_fis(,) As Single = curva.result.Item("curva_daño_vulnerabilidad_fis")

                        For ii As Integer = 0 To UBound(Daño_material_fis)
                            flujo_esc.Write(Daño_material_fis(ii, 1))
                            flujo_esc.Write(Daño_material_fis(ii, 3))

                        Next

                        Dim Daño_material_hum(,) As Single = curva.result.Item("curva_daño_vulnerabilidad_hum")

                        For ii As Integer = 0 To UBound(Daño_material_hum)
                            flujo_esc.Write(Daño_material_hum(ii, 1))
                            flujo_esc.Write(Daño_material_hum(ii, 3))
                        Next

                    Case CurvaVul.Tipo_Curva.Fragilidad


                        ' Fragility arrays take their second value from column 9 instead of column
                        ' 3, so they need at least ten columns.
                        Dim puntosFisica(,) As Single = curva.result.Item("curva_frag_vulnerabilidad_fis")

                        For ii As Integer = 0 To UBound(puntosFisica)
                            flujo_esc.Write(puntosFisica(ii, 1))
                            flujo_esc.Write(puntosFisica(ii, 9))
                        Next

                        Dim puntosHumano(,) As Single = curva.result.Item("curva_frag_vulnerabilidad_hum")

                        For ii As Integer = 0 To UBound(puntosHumano)
                            flujo_esc.Write(puntosHumano(ii, 1))
                            flujo_esc.Write(puntosHumano(ii, 9))
                        Next

                End Select
            ' Flood, wind and ash each write a physical array and then a human array, taking
            ' columns 1 and 3 from each row.
            Case CurvaVul.Tipo_Amenaza.Inundacion
                Dim puntosFisica(,) As Single = curva.result.Item("vul_fis_inundacion")

                For ii As Integer = 0 To UBound(puntosFisica)
                    flujo_esc.Write(puntosFisica(ii, 1))
                    flujo_esc.Write(puntosFisica(ii, 3))
                Next

                Dim puntosHumano(,) As Single = curva.result.Item("vul_hum_inundacion")

                For ii As Integer = 0 To UBound(puntosHumano)
                    flujo_esc.Write(puntosHumano(ii, 1))
                    flujo_esc.Write(puntosHumano(ii, 3))
                Next


            ' Both wind types share one layout, as in EscribeParametros.
            Case CurvaVul.Tipo_Amenaza.Viento, CurvaVul.Tipo_Amenaza.Flujos_Piroclasticos

                Dim puntosFisica(,) As Single = curva.result.Item("vul_fis_viento_flujo")

                For ii As Integer = 0 To UBound(puntosFisica)
                    flujo_esc.Write(puntosFisica(ii, 1))
                    flujo_esc.Write(puntosFisica(ii, 3))
                Next

                Dim puntosHumano(,) As Single = curva.result.Item("vul_hum_viento_flujo")

                For ii As Integer = 0 To UBound(puntosHumano)
                    flujo_esc.Write(puntosHumano(ii, 1))
                    flujo_esc.Write(puntosHumano(ii, 3))
                Next


            Case CurvaVul.Tipo_Amenaza.Lluvia_Cenizas
                Dim puntosFisica(,) As Single = curva.result.Item("vul_fis_tephra")

                For ii As Integer = 0 To UBound(puntosFisica)
                    flujo_esc.Write(puntosFisica(ii, 1))
                    flujo_esc.Write(puntosFisica(ii, 3))
                Next

                Dim puntosHumano(,) As Single = curva.result.Item("vul_hum_tephra")

                For ii As Integer = 0 To UBound(puntosHumano)
                    flujo_esc.Write(puntosHumano(ii, 1))
                    flujo_esc.Write(puntosHumano(ii, 3))
                Next

        End Select

        flujo_esc.Close()
        archivo.Close()


    End Sub

End Class
