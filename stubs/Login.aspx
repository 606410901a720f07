<%-- Stand-in for the hospital system's sign-in page. --%>
<%@ Page Language="VB" %>
<% If Request("code") <> "" Then Session("PHCode") = Request("code") : Response.Redirect("DepartmentReturnSearch.aspx") %>
<form method="post">Pharmacy code <input name="code" /> <input type="submit" /></form>
