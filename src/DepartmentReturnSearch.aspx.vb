' Lists department returns for a date range. On first load the range defaults to yesterday through
' today; each search click rereads both boxes. Both paths parse dates as dd/MM/yyyy, query with
' the session's PHCode, bind the repeater and register setPageNation.
Imports Cylaza.Sysatro.CAS.Domain

Partial Class Pharmacy_DepartmentReturnSearch
    Inherits System.Web.UI.Page
    Dim dt As New DataTable
    Dim _pharmacyBLL As New PharmacyBLL
    Dim _genFunc As New GenFunction
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        _genFunc.CheckSession()
        Dim tfrom As Date, tTo As Date
        ' Defaults are set only on the first request, so postbacks keep the user's dates.
        If IsPostBack = False Then
            ' On 05/03 this yields 04/03 to 05/03. The invariant culture keeps "/" separators,
            ' matching the pattern ConvertToDate reads back.
            txtfrom.Value = Today.AddDays(-1).ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            txtto.Value = Today.ToString("dd/MM/yyyy", System.Globalization.CultureInfo.InvariantCulture)
            _genFunc.ConvertToDate(txtfrom.Value, tfrom, "dd/MM/yyyy")
            _genFunc.ConvertToDate(txtto.Value, tTo, "dd/MM/yyyy")
            dt = _pharmacyBLL.SearchDepartmentReturn(Session("PHCode"), tfrom, tTo)
            rptDreturnSearch.DataSource = dt
            rptDreturnSearch.DataBind()

            _genFunc.RunScript(Me, "setPageNation();", True)
        End If
    End Sub
    Protected Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.ServerClick
        Dim tfrom As Date
        _genFunc.ConvertToDate(txtfrom.Value, tfrom, "dd/MM/yyyy")
        Dim tTo As Date
        _genFunc.ConvertToDate(txtto.Value, tTo, "dd/MM/yyyy")
        dt = _pharmacyBLL.SearchDepartmentReturn(Session("PHCode"), tfrom, tTo)
        rptDreturnSearch.DataSource = dt
        rptDreturnSearch.DataBind()
        ' Registered here too, since Page_Load registers it only on the first request.
        _genFunc.RunScript(Me, "setPageNation();", True)
    End Sub
End Class
