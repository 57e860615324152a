<%@ Page Language="vb" CodePage="65001" EnableSessionState="false" MasterPageFile="masterpage.master" ValidateRequest="false" CodeFile="CompanyAwardsDictionarydelete.aspx.vb" Inherits="CompanyAwardsDictionarydelete" %>
<asp:Content ID="Content" ContentPlaceHolderID="Content" Runat="Server">
<script language="JavaScript" type="text/javascript">
<!--
var CompanyAwardsDictionary_delete = new ew_Form("CompanyAwardsDictionary_delete");
CompanyAwardsDictionary_delete.ValidateRequired = true; // uses JavaScript validation
//-->
</script>
<%
CompanyAwardsDictionary_delete.Recordset = CompanyAwardsDictionary_delete.LoadRecordset()
If CompanyAwardsDictionary_delete.TotalRecs <= 0 Then ' No record found, exit
	If Not CompanyAwardsDictionary_delete.Recordset Is Nothing Then
		CompanyAwardsDictionary_delete.Recordset.Close()
		CompanyAwardsDictionary_delete.Recordset.Dispose()
	End If
	CompanyAwardsDictionary_delete.Page_Terminate("CompanyAwardsDictionarylist.aspx") ' Return to list
End If
%>
<p class="aspnetmaker ewTitle"><%= Language.Phrase("Delete") %>&nbsp;<%= Language.Phrase("TblTypeTABLE") %><%= CompanyAwardsDictionary.TableCaption %></p>
<p class="aspnetmaker"><a href="<%= CompanyAwardsDictionary.ReturnUrl %>"><%= Language.Phrase("GoBack") %></a></p>
<% CompanyAwardsDictionary_delete.ShowPageHeader() %><% CompanyAwardsDictionary_delete.ShowMessage() %>
<form method="post">
<p />
<input type="hidden" name="t" id="t" value="CompanyAwardsDictionary" />
<input type="hidden" name="a_delete" id="a_delete" value="D" />
<% Dim keyvalue As String
For Each key As Object In CompanyAwardsDictionary_delete.RecKeys
If IsArray(key) Then keyvalue = String.Join(",", CType(key, String())) Else keyvalue = Convert.ToString(key) %>
<input type="hidden" name="key_m" id="key_m" value="<%= ew_HtmlEncode(keyvalue) %>" />
<% Next %>
<table class="ewGrid"><tr><td class="ewGridContent">
<div class="ewGridMiddlePanel">
<table cellspacing="0" class="ewTable ewTableSeparate">
<%= CompanyAwardsDictionary.TableCustomInnerHtml %>
	<thead>
	<tr class="ewTableHeader">
		<td valign="top"><%= CompanyAwardsDictionary.AwardsID.FldCaption %></td>
		<td valign="top"><%= CompanyAwardsDictionary.LanguageID.FldCaption %></td>
		<td valign="top"><%= CompanyAwardsDictionary.Title.FldCaption %></td>
	</tr>
	</thead>
	<tbody>
<%
CompanyAwardsDictionary_delete.RecCnt = 0
Do While CompanyAwardsDictionary_delete.Recordset.Read()
	CompanyAwardsDictionary_delete.RecCnt = CompanyAwardsDictionary_delete.RecCnt + 1
	CompanyAwardsDictionary.ResetAttrs()
	CompanyAwardsDictionary.RowType = EW_ROWTYPE_VIEW ' Render as View

	' Get the field contents
	CompanyAwardsDictionary_delete.LoadRowValues(CompanyAwardsDictionary_delete.Recordset)

	' Render row
	CompanyAwardsDictionary_delete.RenderRow()
%>
	<tr<%= CompanyAwardsDictionary.RowAttributes %>>
		<td<%= CompanyAwardsDictionary.AwardsID.CellAttributes %>>
<div<%= CompanyAwardsDictionary.AwardsID.ViewAttributes %>><%= CompanyAwardsDictionary.AwardsID.ListViewValue %></div>
</td>
		<td<%= CompanyAwardsDictionary.LanguageID.CellAttributes %>>
<div<%= CompanyAwardsDictionary.LanguageID.ViewAttributes %>><%= CompanyAwardsDictionary.LanguageID.ListViewValue %></div>
</td>
		<td<%= CompanyAwardsDictionary.Title.CellAttributes %>>
<div<%= CompanyAwardsDictionary.Title.ViewAttributes %>><%= CompanyAwardsDictionary.Title.ListViewValue %></div>
</td>
	</tr>
<%
Loop
CompanyAwardsDictionary_delete.Recordset.Close()
CompanyAwardsDictionary_delete.Recordset.Dispose()
%>
	</tbody>
</table>
</div>
</td></tr></table>
<p />
<input type="submit" name="Action" id="Action" value="<%= ew_BtnCaption(Language.Phrase("DeleteBtn")) %>" />
</form>
<% CompanyAwardsDictionary_delete.ShowPageFooter() %>
<script language="JavaScript" type="text/javascript">
<!--
// Write your table-specific startup script here
// document.write("page loaded");
//-->
</script>
</asp:Content>
