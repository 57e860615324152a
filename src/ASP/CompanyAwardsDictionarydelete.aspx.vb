Imports System.Web
Imports System.Web.UI

Namespace ASP
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class CompanyAwardsDictionarydelete
    Inherits Global.CompanyAwardsDictionarydelete

    ''' <summary>
    ''' Shared across every instance of this page class, so the dependency list below is built only
    ''' on the first construction in the application domain, and later instances reuse
    ''' __fileDependencies.
    ''' </summary>
    Private Shared __initialized As Boolean
    ''' <summary>
    ''' Holds the wrapped form of the six dependency paths that GetWrappedFileDependencies returns.
    ''' FrameworkInitialize hands it to AddWrappedFileDependencies on each request.
    ''' </summary>
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        ' Set on every instance, outside the shared check, so each page object knows its own
        ' virtual path even when the dependency setup is skipped.
        Me.AppRelativeVirtualPath = "~/admin/CompanyAwardsDictionarydelete.aspx"
        If Not __initialized Then
            ' New String(5) creates indices 0 through 5, which gives the six slots filled below.
            Dim dependencies As String() = New String(5) {}
            dependencies(0) = "~/admin/CompanyAwardsDictionarydelete.aspx"
            dependencies(1) = "~/admin/ewmenu.ascx"
            dependencies(2) = "~/admin/ewmenu.ascx.vb"
            dependencies(3) = "~/admin/masterpage.master"
            dependencies(4) = "~/admin/masterpage.master.vb"
            dependencies(5) = "~/admin/CompanyAwardsDictionarydelete.aspx.vb"
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            ' The flag is raised only after wrapping returns, so if GetWrappedFileDependencies
            ' throws, the next construction tries again.
            __initialized = True
        End If
        ' ScriptTimeout is in seconds, so 30,000,000 allows about 347 days per request.
        Me.Server.ScriptTimeout = 30000000
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent(__ctrl As Control)
        ' Builds no child controls for the placeholder. It replaces the container's rendering with
        ' __RenderContent, so all placeholder output comes from direct writes.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent))
    End Sub

    ''' <summary>
    ''' Loads the records picked for deletion and lists them as read-only rows. It then emits a form
    ''' that posts their keys back. The recordset must be loaded before TotalRecs is checked, and
    ''' the key inputs are written before the table that consumes the recordset.
    ''' </summary>
    Private Sub __RenderContent(__w As HtmlTextWriter, parameterContainer As Control)
        ' Creates a client-side form object under the same name as the server page object, so the
        ' next line can switch on its required-field validation.
        __w.Write(vbCrLf & "<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "var CompanyAwardsDictionary_delete = new ew_Form(""CompanyAwardsDictionary_delete"");")
        __w.Write(vbCrLf & "CompanyAwardsDictionary_delete.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
        __w.Write("//-->" & vbCrLf & "</script>" & vbCrLf)
        ' Loaded here because both the TotalRecs check below and the row loop depend on this
        ' recordset.
        CompanyAwardsDictionary_delete.Recordset = CompanyAwardsDictionary_delete.LoadRecordset()
        If CompanyAwardsDictionary_delete.TotalRecs <= 0 Then ' No record found, exit
            ' On the empty path the recordset is closed and disposed before terminating. The
            ' Nothing check covers a load that produced no recordset at all.
            If CompanyAwardsDictionary_delete.Recordset IsNot Nothing Then
                CompanyAwardsDictionary_delete.Recordset.Close()
                CompanyAwardsDictionary_delete.Recordset.Dispose()
            End If
            CompanyAwardsDictionary_delete.Page_Terminate("CompanyAwardsDictionarylist.aspx") ' Return to list
        End If
        __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"">")
        __w.Write(Language.Phrase("Delete"))
        __w.Write("&nbsp;")
        __w.Write(Language.Phrase("TblTypeTABLE"))
        __w.Write(CompanyAwardsDictionary.TableCaption)
        __w.Write("</p>" & vbCrLf & "<p class=""aspnetmaker""><a href=""")
        __w.Write(CompanyAwardsDictionary.ReturnUrl)
        __w.Write(""">")
        __w.Write(Language.Phrase("GoBack"))
        __w.Write("</a></p>" & vbCrLf)
        ' The page header and any pending message go between the title block and the form.
        CompanyAwardsDictionary_delete.ShowPageHeader()
        CompanyAwardsDictionary_delete.ShowMessage()
        ' The form has no action, so it posts back to this page; the t and a_delete fields mark
        ' the post as a delete of this table.
        __w.Write(vbCrLf & "<form method=""post"">" & vbCrLf & "<p />" & vbCrLf & "<input type=""hidden"" name=""t"" id=""t"" value=""CompanyAwardsDictionary"" />" & vbCrLf & "<input type=""hidden"" name=""a_delete"" id=""a_delete"" value=""D"" />" & vbCrLf)
        ' Assigned on both branches of the If below before each use, so no value carries over from
        ' the previous key.
        Dim keyvalue As String
        For Each key As Object In CompanyAwardsDictionary_delete.RecKeys
            ' Composite keys arrive as string arrays and are joined with commas into one key_m
            ' value, so {"7","2"} posts "7,2"; a single key is posted as its string form.
            If IsArray(key) Then keyvalue = String.Join(",", CType(key, String())) Else keyvalue = Convert.ToString(key)
            ' Each record gets its own hidden input with the same name key_m. Two records with
            ' keys 3 and 8 therefore post key_m twice, once with 3 and once with 8.
            __w.Write(vbCrLf & "<input type=""hidden"" name=""key_m"" id=""key_m"" value=""")
            ' Encoded so that quotes or markup characters in a key cannot end the value attribute
            ' early.
            __w.Write(ew_HtmlEncode(keyvalue))
            __w.Write(""" />" & vbCrLf)
        Next
        __w.Write(vbCrLf & "<table class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf & "<div class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" class=""ewTable ewTableSeparate"">" & vbCrLf)
        __w.Write(CompanyAwardsDictionary.TableCustomInnerHtml)
        __w.Write(vbCrLf & vbTab & "<thead>" & vbCrLf & vbTab & "<tr class=""ewTableHeader"">" & vbCrLf & vbTab & vbTab & "<td valign=""top"">")
        __w.Write(CompanyAwardsDictionary.AwardsID.FldCaption)
        __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td valign=""top"">")
        __w.Write(CompanyAwardsDictionary.LanguageID.FldCaption)
        __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td valign=""top"">")
        __w.Write(CompanyAwardsDictionary.Title.FldCaption)
        __w.Write("</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf & vbTab & "</thead>" & vbCrLf & vbTab & "<tbody>" & vbCrLf)
        ' Reset to zero and raised once per row read, so after the loop it equals the number of
        ' rows shown.
        CompanyAwardsDictionary_delete.RecCnt = 0
        Do While CompanyAwardsDictionary_delete.Recordset.Read()
            CompanyAwardsDictionary_delete.RecCnt = CompanyAwardsDictionary_delete.RecCnt + 1
            ' Attributes are reset per row so that classes or styles set while rendering one row
            ' do not carry into the next. RowType is set to view before RenderRow so the fields
            ' produce display values.
            CompanyAwardsDictionary.ResetAttrs()
            CompanyAwardsDictionary.RowType = EW_ROWTYPE_VIEW ' Render as View

            ' Get the field contents
            CompanyAwardsDictionary_delete.LoadRowValues(CompanyAwardsDictionary_delete.Recordset)

            ' Render row
            CompanyAwardsDictionary_delete.RenderRow()
            ' Each cell writes the field's CellAttributes and ViewAttributes into its tags and its
            ' ListViewValue as content. The order is AwardsID, LanguageID, Title, matching the
            ' header captions.
            __w.Write(vbCrLf & vbTab & "<tr")
            __w.Write(CompanyAwardsDictionary.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(CompanyAwardsDictionary.AwardsID.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(CompanyAwardsDictionary.AwardsID.ViewAttributes)
            __w.Write(">")
            __w.Write(CompanyAwardsDictionary.AwardsID.ListViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(CompanyAwardsDictionary.LanguageID.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(CompanyAwardsDictionary.LanguageID.ViewAttributes)
            __w.Write(">")
            __w.Write(CompanyAwardsDictionary.LanguageID.ListViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(CompanyAwardsDictionary.Title.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(CompanyAwardsDictionary.Title.ViewAttributes)
            __w.Write(">")
            __w.Write(CompanyAwardsDictionary.Title.ListViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        Loop
        ' Closed here after Read returns False. The empty path closed it earlier.
        CompanyAwardsDictionary_delete.Recordset.Close()
        CompanyAwardsDictionary_delete.Recordset.Dispose()
        __w.Write(vbCrLf & vbTab & "</tbody>" & vbCrLf & "</table>" & vbCrLf & "</div>" & vbCrLf & "</td></tr></table>" & vbCrLf & "<p />" & vbCrLf & "<input type=""submit"" name=""Action"" id=""Action"" value=""")
        __w.Write(ew_BtnCaption(Language.Phrase("DeleteBtn")))
        __w.Write(""" />" & vbCrLf & "</form>" & vbCrLf)
        CompanyAwardsDictionary_delete.ShowPageFooter()
        __w.Write(vbCrLf & "<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "// Write your table-specific startup script here" & vbCrLf & "// document.write(""page loaded"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As CompanyAwardsDictionarydelete)
        ' Code page 65001 is UTF-8, matching the page directive.
        __ctrl.CodePage = 65001
        ' A relative name, resolved against this page's folder ~/admin/, where the dependency list
        ' also places masterpage.master.
        __ctrl.MasterPageFile = "masterpage.master"
        Me.InitializeCulture()
        ' The page body renders into the master page's "Content" placeholder through
        ' __RenderContent.
        Me.AddContentTemplate("Content", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent)))
        Dim parser As IParserAccessor = __ctrl
        ' Adds the trailing line break after the page directive as a literal child of the page.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base initialization runs first, then the tree is built, then dependencies are
        ' attached. The constructor has already filled __fileDependencies by this point.
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        ' A constant, so every instance of this class reports the same type hash.
        Return 696546713
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As HttpContext)
        ' Request handling is left entirely to the base page.
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
