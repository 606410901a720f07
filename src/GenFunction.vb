Namespace Cylaza.Sysatro.CAS.Domain
    Public Class GenFunction
        Public Sub CheckSession()
            ' A missing "PHCode" session entry is treated as not logged in. Redirect with only a
            ' URL also ends the current response, so page code after this call does not run.
            If HttpContext.Current.Session("PHCode") Is Nothing Then HttpContext.Current.Response.Redirect("~/Login.aspx")
        End Sub

        ' Leaves the date at its default when the text does not parse.
        Public Function ConvertToDate(text As String, ByRef value As Date, format As String) As Boolean
            ' The invariant culture makes the text match format exactly, whatever the server
            ' culture. The Boolean result tells the caller whether value holds a parsed date.
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        Public Sub RunScript(page As Page, script As String, addScriptTags As Boolean)
            ' The fixed key means only the first script registered for a request is emitted.
            ScriptManager.RegisterStartupScript(page, page.GetType(), "RunScript", script, addScriptTags)
        End Sub
    End Class
End Namespace
