<%@ Page Language="VB" AutoEventWireup="false" CodeBehind="DepartmentReturnSearch.aspx.vb" Inherits="Pharmacy_DepartmentReturnSearch" %>
<!DOCTYPE html>
<html>
<head>
<title>Department Return Search</title>
<script>
function setPageNation(page) {
var rows = document.getElementById('returns').rows, links = '';
for (var i = 1; i < rows.length; i++) rows[i].style.display = Math.ceil(i / 10) == (page || 1) ? '' : 'none';
for (i = 1; i <= Math.ceil((rows.length - 1) / 10); i++) links += '<a href="#" onclick="setPageNation(' + i + ')">' + i + '</a> ';
document.getElementById('pages').innerHTML = links;
}
</script>
</head>
<body>
<form id="form1" runat="server">
<asp:ScriptManager ID="ScriptManager1" runat="server" />
<asp:UpdateProgress ID="divLoadMessage" runat="server"><ProgressTemplate>Loading...</ProgressTemplate></asp:UpdateProgress>
<asp:UpdatePanel ID="UpdatePanel1" runat="server"><ContentTemplate>
From <input id="txtfrom" runat="server" /> To <input id="txtto" runat="server" />
<input type="submit" id="btSearch" runat="server" value="Search" />
<table id="returns"><tr><th>Return No</th><th>Date</th><th>Department</th></tr>
<asp:Repeater ID="rptDreturnSearch" runat="server"><ItemTemplate>
<tr><td><%# Eval("return_no") %></td><td><%# Eval("return_date", "{0:dd/MM/yyyy HH:mm}") %></td><td><%# Eval("department") %></td></tr>
</ItemTemplate></asp:Repeater>
</table>
<div id="pages"></div>
</ContentTemplate></asp:UpdatePanel>
</form>
</body>
</html>
