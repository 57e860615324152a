<%@ Page Language="vb" CodeFile="Company_AboutDictionaryview.aspx.vb" Inherits="Company_AboutDictionaryview" ClassName="Company_AboutDictionaryview" MasterPageFile="masterpage.master" CodePage="65001" %>

<asp:Content ID="Content" ContentPlaceHolderID="Content" Runat="Server">
<% If ew_Empty(Company_AboutDictionary.Export) Then %>
<% ew_ClientValidate_Begin() %>
Company_AboutDictionary_view.ValidateRequired = true; // uses JavaScript validation
<% ew_ClientValidate_End()%>
<% End If %>
<p class="aspnetmaker ewTitle"><%= Language.Phrase("View") %>&nbsp;<%= Language.Phrase("TblTypeTABLE")%><%= Company_AboutDictionary.TableCaption%>
&nbsp;&nbsp;<% Company_AboutDictionary_view.ExportOptions.Render("body") %>
</p>
<% If ew_Empty(Company_AboutDictionary.Export) Then %>
<p class="aspnetmaker">
<a href="<%= Company_AboutDictionary_view.ListUrl%>"><%= Language.Phrase("BackToList") %></a>&nbsp;
<% If Security.CanAdd Then%>
<a href="<%= Company_AboutDictionary_view.AddUrl%>"><%= Language.Phrase("ViewPageAddLink")%></a>&nbsp;
<% End If%>
<% If Security.CanEdit Then%>
<a href="<%= Company_AboutDictionary_view.EditUrl%>"><%= Language.Phrase("ViewPageEditLink")%></a>&nbsp;
<% End If%>
<% If Security.CanDelete Then%>
<a href="<%= Company_AboutDictionary_view.DeleteUrl%>"><%= Language.Phrase("ViewPageDeleteLink")%></a>&nbsp;
<% End If %>
<% End If %>
</p>
<% Company_AboutDictionary_view.ShowPageHeader() %>
<% Company_AboutDictionary_view.ShowMessage() %>
<p />
<table cellspacing="0" class="ewGrid"><tr><td class="ewGridContent">
<div class="ewGridMiddlePanel">
<table cellspacing="0" class="ewTable">
<% If Company_AboutDictionary.AboutID.Visible Then %>
	<tr id="r_AboutID"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.AboutID.FldCaption %></td>
		<td<%= Company_AboutDictionary.AboutID.CellAttributes %>>
<div<%= Company_AboutDictionary.AboutID.ViewAttributes %>><%= Company_AboutDictionary.AboutID.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.LanguageID.Visible Then %>
	<tr id="r_LanguageID"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.LanguageID.FldCaption %></td>
		<td<%= Company_AboutDictionary.LanguageID.CellAttributes %>>
<div<%= Company_AboutDictionary.LanguageID.ViewAttributes %>><%= Company_AboutDictionary.LanguageID.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.Title.Visible Then %>
	<tr id="r_Title"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.Title.FldCaption %></td>
		<td<%= Company_AboutDictionary.Title.CellAttributes %>>
<div<%= Company_AboutDictionary.Title.ViewAttributes %>><%= Company_AboutDictionary.Title.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.Description.Visible Then %>
	<tr id="r_Description"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.Description.FldCaption %></td>
		<td<%= Company_AboutDictionary.Description.CellAttributes %>>
<div<%= Company_AboutDictionary.Description.ViewAttributes %>><%= Company_AboutDictionary.Description.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.UserID_Add.Visible Then %>
	<tr id="r_UserID_Add"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.UserID_Add.FldCaption %></td>
		<td<%= Company_AboutDictionary.UserID_Add.CellAttributes %>>
<div<%= Company_AboutDictionary.UserID_Add.ViewAttributes %>><%= Company_AboutDictionary.UserID_Add.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.Date_Add.Visible Then %>
	<tr id="r_Date_Add"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.Date_Add.FldCaption %></td>
		<td<%= Company_AboutDictionary.Date_Add.CellAttributes %>>
<div<%= Company_AboutDictionary.Date_Add.ViewAttributes %>><%= Company_AboutDictionary.Date_Add.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.UserID_Edit.Visible Then %>
	<tr id="r_UserID_Edit"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.UserID_Edit.FldCaption %></td>
		<td<%= Company_AboutDictionary.UserID_Edit.CellAttributes %>>
<div<%= Company_AboutDictionary.UserID_Edit.ViewAttributes %>><%= Company_AboutDictionary.UserID_Edit.ViewValue %></div>
</td>
	</tr>
<% End If %>
<% If Company_AboutDictionary.Date_Edit.Visible Then %>
	<tr id="r_Date_Edit"<%= Company_AboutDictionary.RowAttributes %>>
		<td class="ewTableHeader"><%= Company_AboutDictionary.Date_Edit.FldCaption %></td>
		<td<%= Company_AboutDictionary.Date_Edit.CellAttributes %>>
<div<%= Company_AboutDictionary.Date_Edit.ViewAttributes %>><%= Company_AboutDictionary.Date_Edit.ViewValue %></div>
</td>
	</tr>
<% End If %>
</table>
</div>
</td></tr></table>
<p />
<% Company_AboutDictionary_view.ShowPageFooter() %>
<% If ew_Empty(Company_AboutDictionary.Export) Then %>
<script language="JavaScript" type="text/javascript">
<!--
// Write your table-specific startup script here
// document.write("page loaded");
//-->
</script>
<% End If %>
</asp:Content>
