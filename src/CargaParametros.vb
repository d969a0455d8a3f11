''' <summary>
''' Reads the SistemasCAPRA row whose Cod equals the curve's IdCurva from the database at
''' directorio\archivo, and copies its fields onto a CurvaVul. Every loader builds the same query,
''' stores it in Command, and calls BD.consulta_parametro once per field, so the file is opened and
''' queried again for each value. carga_datos_curva fills descriptive properties. The other loaders
''' pack values into a keyed Collection and store it in curva.parametros under a fixed key,
''' replacing any earlier entry. directorio and archivo must be set before any loader runs.
''' </summary>
Public Class CargaParametros
#Region "Variables estaticas"
    Private datos As New BD
    ''' <summary>
    ''' Holds the query most recently built; each loader overwrites it before its lookups.
    ''' </summary>
    Public Command As String
    ''' <summary>
    ''' Joined with archivo by a backslash to form the Jet Data Source path.
    ''' </summary>
    Public directorio As String
    Public archivo As String
#End Region
#Region "Procedimientos"
    Sub carga_datos_curva(ByRef curva As CurvaVul)
        ' The code is wrapped in double quotes with any embedded quote doubled, so Jet compares it
        ' as a text literal; an IdCurva of A"B yields Cod="A""B".
        Command = "SELECT * FROM SistemasCAPRA WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        ' NombreCurva receives Cod, the same value used to select the row.
        curva.NombreCurva = datos.consulta_parametro(directorio & "\" & archivo, Command, "Cod")
        ' Five fields are joined with fixed labels into one description string, each fetched by
        ' its own query.
        curva.descripcion = datos.consulta_parametro(directorio & "\" & archivo, Command, "Descripcion") & " Relacion Altura:" & datos.consulta_parametro(directorio & "\" & archivo, Command, "H_tipo") & " Rango pisos:" & datos.consulta_parametro(directorio & "\" & archivo, Command, "pisos") & " Típico:" & datos.consulta_parametro(directorio & "\" & archivo, Command, "N_pisos")
        curva.intensidad = datos.consulta_parametro(directorio & "\" & archivo, Command, "int")
        curva.creador = datos.consulta_parametro(directorio & "\" & archivo, Command, "Creador")
        curva.proyecto = datos.consulta_parametro(directorio & "\" & archivo, Command, "Proyecto")
        curva.fecha = datos.consulta_parametro(directorio & "\" & archivo, Command, "Fecha")

    End Sub
    Sub carga_parametros_capacidad(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        ' Every value is converted with CSng and stored under a short key that differs from its
        ' column name, for example H under H and T under Te.
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "H")), "H")
        ' Column names ending in curva.code choose one variant stored in the row; if code is 1
        ' this reads CS_1.
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "CS_" & curva.code)), "Cs")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "T")), "Te")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "a1")), "a1")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "a2")), "a2")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "gamma")), "g")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "lamda")), "l")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "miu_" & curva.code)), "m")
        ' The two damage thresholds are divided by 100, so a stored 50 becomes 0.5 under Da_p.
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Daño_1_" & curva.code) / 100), "Da_p")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Daño_2_" & curva.code) / 100), "Da_u")
        ' und is always the constant 1, not read from the database.
        param.Add(1, "und")
        ' Collection.Add throws on a duplicate key, so the old entry is removed first to allow the
        ' curve to be reloaded.
        If curva.parametros.Contains("param_capa") Then
            curva.parametros.Remove("param_capa")
        End If

        curva.parametros.Add(param, "param_capa")
    End Sub
    Sub carga_parametros_vulnerabilidad(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        ' Both maximum damage entries are fixed at 100; only the means and deviations come from
        ' the row.
        param.Add(100, "daño_fis_max")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "miu_fis")), "media_fis")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "beta_fis")), "desviacion_fis")
        param.Add(100, "daño_hum_max")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "miu_hum")), "media_hum")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "beta_hum")), "desviacion_hum")
        If curva.parametros.Contains("param_vul") Then
            curva.parametros.Remove("param_vul")
        End If
        curva.parametros.Add(param, "param_vul")
    End Sub
    Sub carga_param_miranda(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        ' Reads the same T and miu_ columns as carga_parametros_capacidad under the same keys Te
        ' and m, but keeps them in a separate collection.
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "N_pisos")), "N_pisos")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Dh")), "Dh")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "M-alpha")), "M-alpha")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "M-a")), "M-a")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "T")), "Te")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "miu_" & curva.code)), "m")
        If curva.parametros.Contains("param_miranda") Then
            curva.parametros.Remove("param_miranda")
        End If
        curva.parametros.Add(param, "param_miranda")
    End Sub
    Sub carga_parametros_inundacion(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        ' Here the damage maxima are 1, not 100 as in carga_parametros_vulnerabilidad.
        param.Add(1, "daño_fis_max")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "N_pisos")), "Npisos")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Dh")), "Altura_entrepiso")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Int_med_inun")), "Int_daño")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Daño_med_inun")), "%_daño")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Curv_inun")), "Curv")
        param.Add(1, "daño_hum_max")
        ' AM_Media, AM_desv and %_victimas are fixed constants, not database fields.
        param.Add(0.4, "AM_Media")
        param.Add(2.8, "AM_desv")
        param.Add(0.1, "%_victimas")
        If curva.parametros.Contains("param_inunda") Then
            curva.parametros.Remove("param_inunda")
        End If
        curva.parametros.Add(param, "param_inunda")
    End Sub
    Sub carga_parametros_Viento_Flujo(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Int_med_viento")), "int_daño_medio")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "Curv_viento")), "desv")
        ' The density depends on the hazard type: 1.2 when TipoAmenaza is Viento, otherwise 100.
        ' IIf returns Object, hence the CSng.
        param.Add(CSng(IIf(curva.TipoAmenaza = CurvaVul.Tipo_Amenaza.Viento, 1.2, 100)), "Densidad_aire_flujo")
        param.Add(2, "Curv")
        param.Add(1, "%_heridos")
        param.Add(1, "%_victimas")
        If curva.parametros.Contains("param_viento_flujo") Then
            curva.parametros.Remove("param_viento_flujo")
        End If
        curva.parametros.Add(param, "param_viento_flujo")
    End Sub
    Sub carga_parametros_tephra(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        ' Both column names embed curva.code; with code 2 this reads T_2_b for desv and T_2_m for
        ' carga_diseño.
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "T_" & curva.code & "_b")), "desv")
        param.Add(CSng(datos.consulta_parametro(directorio & "\" & archivo, Command, "T_" & curva.code & "_m")), "carga_diseño")
        ' Density and the occupant, injury and victim fractions are constants.
        param.Add(CSng(1000), "densidad")
        param.Add(0.5, "%_ocupantes")
        param.Add(0.1, "%_heridos")
        param.Add(0.05, "%_victimas")
        If curva.parametros.Contains("param_ceniza") Then
            curva.parametros.Remove("param_ceniza")
        End If
        curva.parametros.Add(param, "param_ceniza")
    End Sub
    Sub carga_parametros_sismo_hum(ByRef curva As CurvaVul)
        Command = "SELECT * FROM(SistemasCAPRA) WHERE (((SistemasCAPRA.Cod)=" & Chr(34) & Replace(curva.IdCurva, Chr(34), Chr(34) & Chr(34)) & Chr(34) & "));"
        Dim param As New Collection
        ' The two FC entries are constants; only the trapped and fatality fractions come from the
        ' row.
        param.Add(0.4, "FC_Media")
        param.Add(3.5, "FC_Desv")
        ' Stored percentages are read as Double, divided by 100, then narrowed to Single, so a
        ' stored 5 gives 0.05.
        param.Add(CSng(CDbl(datos.consulta_parametro(directorio & "\" & archivo, Command, "F_atrap")) / 100), "atrapados")
        param.Add(CSng(CDbl(datos.consulta_parametro(directorio & "\" & archivo, Command, "F_fatal")) / 100), "victimas")
        If curva.parametros.Contains("param_sismo_hum") Then
            curva.parametros.Remove("param_sismo_hum")
        End If
        curva.parametros.Add(param, "param_sismo_hum")
    End Sub
#End Region

End Class
