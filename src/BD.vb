' Runs a SQL command against a Jet database file through an OLE DB data adapter. It returns either
' one column from every row, or one named field from the first row.
Imports System.Data.OleDb

Public Class BD
    Function consulta_parametro(ByVal BD As String, ByVal command As String, ByVal item As Integer) As ArrayList
        Dim tabla As New DataTable
        Dim datos As New ArrayList
        Dim Adapter As New OleDbDataAdapter(command, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & BD)
        Dim Row As DataRow
        Adapter.Fill(tabla)
        ' The item argument is a zero-based column position. Each row adds one value, so an empty
        ' result gives an empty list.
        For Each Row In tabla.Rows
            datos.Add(Row.ItemArray.GetValue(item))
        Next
        Return datos
    End Function
    Function consulta_parametro(ByVal BD As String, ByVal command As String, ByVal campo As String) As String
        Dim tabla As New DataTable
        Dim Adapter As New OleDbDataAdapter(command, "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & BD)
        Adapter.Fill(tabla)
        ' Only the first row is read. An empty result makes Rows(0) throw.
        Return tabla.Rows(0).Item(campo)

    End Function

End Class
