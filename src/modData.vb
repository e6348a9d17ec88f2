' Reading the report data, and writing a grid out to a file.
Module modData

    ' Runs query on the database that dbType names: "MYSQL" through MySql.Data, any other through
    ' SQL Server. The values, if any, go in as the parameters @p0, @p1, ... in that order.
    Public Function getdata(ByVal dbType As String, ByVal connStr As String, ByVal query As String, ByVal ParamArray values() As Object) As DataTable
        Dim dt As New DataTable
        Dim cmd As System.Data.Common.DbCommand
        Dim da As System.Data.Common.DbDataAdapter
        If UCase(Trim(dbType)) = "MYSQL" Then
            ' The forms' SQL is T-SQL; MySQL and MariaDB take ifnull(x,y) for its isnull(x,y).
            cmd = New MySql.Data.MySqlClient.MySqlCommand(Replace(query, "isnull(", "ifnull(", , , CompareMethod.Text), New MySql.Data.MySqlClient.MySqlConnection(connStr))
            da = New MySql.Data.MySqlClient.MySqlDataAdapter(cmd)
        Else
            cmd = New System.Data.SqlClient.SqlCommand(query, New System.Data.SqlClient.SqlConnection(connStr))
            da = New System.Data.SqlClient.SqlDataAdapter(cmd)
        End If
        For i As Integer = 0 To values.Length - 1
            Dim prm As System.Data.Common.DbParameter = cmd.CreateParameter()
            prm.ParameterName = "@p" & i
            prm.Value = values(i)
            cmd.Parameters.Add(prm)
        Next
        Using cmd.Connection
            da.Fill(dt)
        End Using
        Return dt
    End Function

    ' As getdata, with a first column "rowid" numbering the rows from 1.
    Public Function getdataseq(ByVal dbType As String, ByVal connStr As String, ByVal query As String) As DataTable
        Dim dt As DataTable = getdata(dbType, connStr, query)
        dt.Columns.Add("rowid", GetType(Integer)).SetOrdinal(0)
        For i As Integer = 0 To dt.Rows.Count - 1
            dt.Rows(i).Item("rowid") = i + 1
        Next
        Return dt
    End Function

    ' Writes the grid's visible columns, a header line then a line a row, comma-separated.
    Public Sub ExportToCsv(ByVal grid As DataGridView, ByVal fileName As String)
        Dim sb As New System.Text.StringBuilder
        Dim cols = grid.Columns.Cast(Of DataGridViewColumn)().Where(Function(c) c.Visible).ToList()
        sb.AppendLine(String.Join(",", cols.Select(Function(c) CsvField(c.HeaderText))))
        For Each row As DataGridViewRow In grid.Rows
            sb.AppendLine(String.Join(",", cols.Select(Function(c) CsvField(row.Cells(c.Index).Value))))
        Next
        System.IO.File.WriteAllText(fileName, sb.ToString())
    End Sub

    Private Function CsvField(ByVal value As Object) As String
        Dim s As String = If(IsDBNull(value) OrElse value Is Nothing, "", value.ToString())
        If s.Contains(",") OrElse s.Contains("""") Then s = """" & s.Replace("""", """""") & """"
        Return s
    End Function
End Module
