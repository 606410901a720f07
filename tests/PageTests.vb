Imports System.Data.Odbc
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

Public Class PageTests
    ReadOnly Http As New HttpClient With {.BaseAddress = New Uri("http://localhost:8080/")}

    ''' <summary>
    ''' Inserts a row straight into the database and returns its generated return_no inside a table
    ''' cell, the markup the page is expected to render for that row.
    ''' </summary>
    Function Add(phCode As String, returnDate As Date) As String
        Dim command As New OdbcCommand("INSERT INTO department_return VALUES (DEFAULT, ?, ?) RETURNING return_no",
            New OdbcConnection("Driver={PostgreSQL Unicode};Server=localhost;Database=pharmacy;Uid=pharmacy;Pwd=pharmacy"))
        command.Parameters.AddWithValue("", phCode)
        command.Parameters.AddWithValue("", returnDate)
        command.Connection.Open()
        Return "<td>" & command.ExecuteScalar() & "</td>"
    End Function

    <Fact>
    Async Function OpenThenSearch() As Task
        Dim code = Guid.NewGuid().ToString(), yesterday = Add(code, Today.AddDays(-1)), now = Add(code, Date.Now)
        ' Today minus 1441 minutes is one minute before yesterday's midnight, just outside a range
        ' starting yesterday. "other" belongs to a different ph code and must never appear.
        Dim older = Add(code, Today.AddMinutes(-1441)), other = Add("other", Date.Now)
        Dim page = Await Http.GetStringAsync("Login.aspx?code=" & code)
        Assert.Contains(yesterday, page)
        Assert.Contains(now, page)
        Assert.DoesNotContain(older, page)
        Assert.DoesNotContain(other, page)

        ' Copies hidden fields whose ids start with two underscores, such as the view state, so
        ' the postback is accepted.
        Dim fields = Regex.Matches(page, "id=""(__\w+)"" value=""([^""]*)""").ToDictionary(Function(m) m.Groups(1).Value, Function(m) m.Groups(2).Value)
        ' Three to two days ago covers older, which falls two days ago at 23:59, but not
        ' yesterday's row.
        fields("txtfrom") = Today.AddDays(-3).ToString("dd/MM/yyyy")
        fields("txtto") = Today.AddDays(-2).ToString("dd/MM/yyyy")
        fields("btSearch") = "Search"
        ' This field plus the X-MicrosoftAjax header turns the post into an UpdatePanel partial
        ' postback. The delta response carries the startup script checked below.
        fields("ScriptManager1") = "UpdatePanel1|btSearch"
        Http.DefaultRequestHeaders.Add("X-MicrosoftAjax", "Delta=true")
        Dim panel = Await (Await Http.PostAsync("DepartmentReturnSearch.aspx", New FormUrlEncodedContent(fields))).Content.ReadAsStringAsync()
        Assert.Contains(older, panel)
        Assert.DoesNotContain(yesterday, panel)
        Assert.Contains("setPageNation();", panel)
    End Function

    <Fact>
    Async Function NoSessionSendsToLogin() As Task
        Dim response = Await Http.GetAsync("DepartmentReturnSearch.aspx")
        ' HttpClient follows redirects by default, so RequestMessage holds the final URI.
        Assert.EndsWith("/Login.aspx", response.RequestMessage.RequestUri.AbsolutePath)
    End Function
End Class
