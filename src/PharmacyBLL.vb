Namespace Cylaza.Sysatro.CAS.Domain
    Public Class PharmacyBLL
        ' From fromDate through the whole day of toDate, oldest first.
        Public Function SearchDepartmentReturn(phCode As String, fromDate As Date, toDate As Date) As DataTable
            ' ODBC placeholders are positional "?", so parameter names are ignored and the three
            ' adds must follow the query's order.
            Dim adapter As New OdbcDataAdapter("SELECT * FROM department_return WHERE ph_code = ? AND return_date >= ? AND return_date < ? ORDER BY return_date", ConfigurationManager.ConnectionStrings("Pharmacy").ConnectionString)
            With adapter.SelectCommand.Parameters
                .AddWithValue("phCode", phCode)
                .AddWithValue("fromDate", fromDate.Date)
                ' The exclusive upper bound is the midnight after toDate. A toDate of 14:30 on day
                ' D becomes D+1 at 00:00, so rows at any time on D are included.
                .AddWithValue("toDate", toDate.Date.AddDays(1))
            End With
            Dim table As New DataTable
            ' Fill opens and closes the connection itself.
            adapter.Fill(table)
            Return table
        End Function
    End Class
End Namespace
