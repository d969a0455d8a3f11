' Stand-in for the Jet OLE DB provider's OleDbDataAdapter (Mono's System.Data.OleDb throws
' NotImplementedException and the Jet engine can't be had here). Declared in the program's own
' source, it takes the framework class's place. It opens the file named by the connection
' string's Data Source, a DataSet XML file, and answers the SELECTs that BD and CargaParametros
' build: "SELECT * FROM Tabla" and "SELECT * FROM(Tabla) WHERE (((Tabla.Columna)="valor"));".
Imports System.Data
Imports System.Text.RegularExpressions

Namespace Global.System.Data.OleDb

    Public Class OleDbDataAdapter

        Private ReadOnly comando As String
        Private ReadOnly conexion As String

        Public Sub New(ByVal selectCommandText As String, ByVal selectConnectionString As String)
            comando = selectCommandText
            conexion = selectConnectionString
        End Sub

        Public Function Fill(ByVal dataTable As DataTable) As Integer
            Dim origen As Match = Regex.Match(conexion, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Dim nombreTabla As String = Regex.Match(comando, "FROM\s*\(?\s*(\w+)", RegexOptions.IgnoreCase).Groups(1).Value
            Dim filtro As Match = Regex.Match(comando, "WHERE\s*\(*\s*(?:\w+\.)?(\w+)\s*\)*\s*=\s*""((?:[^""]|"""")*)""", RegexOptions.IgnoreCase)

            Dim datos As New DataSet
            datos.ReadXml(origen.Groups(1).Value.Trim)
            Dim tabla As DataTable = datos.Tables(nombreTabla)
            If tabla Is Nothing Then Throw New InvalidOperationException("No se encuentra la tabla " & nombreTabla)

            For Each columna As DataColumn In tabla.Columns
                If Not dataTable.Columns.Contains(columna.ColumnName) Then dataTable.Columns.Add(columna.ColumnName, columna.DataType)
            Next
            Dim filas As Integer = 0
            For Each fila As DataRow In tabla.Rows
                If filtro.Success Then
                    Dim valor As String = filtro.Groups(2).Value.Replace("""""", """")
                    If Not String.Equals(Convert.ToString(fila(filtro.Groups(1).Value)), valor) Then Continue For
                End If
                Dim nueva As DataRow = dataTable.NewRow
                For Each columna As DataColumn In dataTable.Columns
                    If tabla.Columns.Contains(columna.ColumnName) Then nueva(columna.ColumnName) = fila(columna.ColumnName)
                Next
                dataTable.Rows.Add(nueva)
                filas += 1
            Next
            Return filas
        End Function

    End Class

End Namespace
