Namespace ASP
''' <summary>
''' The page class that serves the view URL. It derives from the Company_AboutDictionaryview
''' code-behind, so its render code reads the same table and view objects that Page_Load fills
''' before rendering.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class Company_AboutDictionaryview
    Inherits Global.Company_AboutDictionaryview
    Implements SessionState.IRequiresSessionState

    ''' <summary>
    ''' Shared by every instance of the page. The first constructor call builds the dependency list
    ''' and sets this flag, and later instances reuse __fileDependencies.
    ''' </summary>
    Private Shared __initialized As Boolean
    Private Shared __fileDependencies As Object

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/admin/Company_AboutDictionaryview.aspx"
        If Not __initialized Then
            ' New String(5) makes six slots, indexes 0 through 5: this page, the menu control, the
            ' master page and their code files.
            Dim dependencies As String() = New String(5) {}
            dependencies(0) = "~/admin/Company_AboutDictionaryview.aspx"
            dependencies(1) = "~/admin/ewmenu.ascx"
            dependencies(2) = "~/admin/ewmenu.ascx.vb"
            dependencies(3) = "~/admin/masterpage.master"
            dependencies(4) = "~/admin/masterpage.master.vb"
            dependencies(5) = "~/admin/Company_AboutDictionaryview.aspx.vb"
            ' Turns the virtual paths into the object that AddWrappedFileDependencies takes in
            ' FrameworkInitialize.
            __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
            __initialized = True
        End If
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlContent(__ctrl As Control)
        ' No child controls are built for the content. The placeholder only gets this delegate,
        ' and __RenderContent writes the markup at render time.
        __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent))
    End Sub

    ''' <summary>
    ''' Runs after Page_Load, so the view object has already loaded the record and filled each
    ''' field's ViewValue. Some steps write through __w and others, such as ExportOptions.Render,
    ''' ShowMessage and the client-validate calls, through ew_Write to the response. Export, read
    ''' from the query string, decides which blocks appear.
    ''' </summary>
    Private Sub __RenderContent(__w As HtmlTextWriter, parameterContainer As Control)
        __w.Write(vbCrLf)
        ' Export is empty for the normal screen view. With export=print it is not empty, and the
        ' validation script, the links and the closing script are all left out.
        If ew_Empty(Company_AboutDictionary.Export) Then
            __w.Write(vbCrLf)
            ew_ClientValidate_Begin()
            ' Sets a property on the object that ew_ClientValidate_Begin declares under the page
            ' object name, Company_AboutDictionary_view.
            __w.Write(vbCrLf & "Company_AboutDictionary_view.ValidateRequired = true; // uses JavaScript validation" & vbCrLf)
            ew_ClientValidate_End()
            __w.Write(vbCrLf)
        End If
        __w.Write(vbCrLf & "<p class=""aspnetmaker ewTitle"">")
        __w.Write(Language.Phrase("View"))
        __w.Write("&nbsp;")
        __w.Write(Language.Phrase("TblTypeTABLE"))
        ' The caption is the table name passed to cTable's constructor, written as it stands.
        __w.Write(Company_AboutDictionary.TableCaption)
        __w.Write(vbCrLf & "&nbsp;&nbsp;")
        ' Writes the printer-friendly link set in Page_Main. Body stays empty when exporting, so
        ' nothing is written then.
        Company_AboutDictionary_view.ExportOptions.Render("body")
        __w.Write(vbCrLf & "</p>" & vbCrLf)
        If ew_Empty(Company_AboutDictionary.Export) Then
            __w.Write(vbCrLf & "<p class=""aspnetmaker"">" & vbCrLf & "<a href=""")
            __w.Write(Company_AboutDictionary_view.ListUrl)
            __w.Write(""">")
            __w.Write(Language.Phrase("BackToList"))
            __w.Write("</a>&nbsp;" & vbCrLf)
            ' Each action link appears only when the AllowedActions setting lists that action.
            ' EditUrl and DeleteUrl already carry the record's URL-encoded keys.
            If Security.CanAdd Then __RenderLink(__w, Company_AboutDictionary_view.AddUrl, "ViewPageAddLink")
            __w.Write(vbCrLf)
            If Security.CanEdit Then __RenderLink(__w, Company_AboutDictionary_view.EditUrl, "ViewPageEditLink")
            __w.Write(vbCrLf)
            If Security.CanDelete Then __RenderLink(__w, Company_AboutDictionary_view.DeleteUrl, "ViewPageDeleteLink")
            __w.Write(vbCrLf)
        End If
        __w.Write(vbCrLf & "</p>" & vbCrLf)
        Company_AboutDictionary_view.ShowPageHeader()
        __w.Write(vbCrLf)
        Company_AboutDictionary_view.ShowMessage()
        __w.Write(vbCrLf & "<p />" & vbCrLf & "<table cellspacing=""0"" class=""ewGrid""><tr><td class=""ewGridContent"">" & vbCrLf & "<div class=""ewGridMiddlePanel"">" & vbCrLf & "<table cellspacing=""0"" class=""ewTable"">" & vbCrLf)
        ' The markup writes one row a field, each in the same form
        __RenderField(__w, "AboutID", Company_AboutDictionary.AboutID)
        __RenderField(__w, "LanguageID", Company_AboutDictionary.LanguageID)
        __RenderField(__w, "Title", Company_AboutDictionary.Title)
        __RenderField(__w, "Description", Company_AboutDictionary.Description)
        __RenderField(__w, "UserID_Add", Company_AboutDictionary.UserID_Add)
        ' Date_Add and Date_Edit have a date format, so RenderRow has already turned their values
        ' into yyyy/MM/dd text.
        __RenderField(__w, "Date_Add", Company_AboutDictionary.Date_Add)
        __RenderField(__w, "UserID_Edit", Company_AboutDictionary.UserID_Edit)
        __RenderField(__w, "Date_Edit", Company_AboutDictionary.Date_Edit)
        __w.Write("</table>" & vbCrLf & "</div>" & vbCrLf & "</td></tr></table>" & vbCrLf & "<p />" & vbCrLf)
        Company_AboutDictionary_view.ShowPageFooter()
        __w.Write(vbCrLf)
        ' The closing script block is also left out for exports.
        If ew_Empty(Company_AboutDictionary.Export) Then
            __w.Write(vbCrLf & "<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "// Write your table-specific startup script here" & vbCrLf & "// document.write(""page loaded"");" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf)
        End If
        __w.Write(vbCrLf)
    End Sub

    ''' <summary>
    ''' Writes one link followed by a non-breaking space. The text is the phrase for phraseId, or
    ''' phraseId itself when the phrase file has no such entry.
    ''' </summary>
    Private Sub __RenderLink(__w As HtmlTextWriter, url As String, phraseId As String)
        __w.Write(vbCrLf & "<a href=""")
        __w.Write(url)
        __w.Write(""">")
        __w.Write(Language.Phrase(phraseId))
        __w.Write("</a>&nbsp;" & vbCrLf)
    End Sub

    ''' <summary>
    ''' Writes a row only for a visible field. The row id is r_ plus id, the table's RowAttributes
    ''' go on every row, and ViewValue was already HTML-encoded by RenderRow. A hidden field still
    ''' gets the trailing line break.
    ''' </summary>
    Private Sub __RenderField(__w As HtmlTextWriter, id As String, fld As cField)
        If fld.Visible Then
            __w.Write(vbCrLf & vbTab & "<tr id=""r_" & id & """")
            __w.Write(Company_AboutDictionary.RowAttributes)
            __w.Write(">" & vbCrLf & vbTab & vbTab & "<td class=""ewTableHeader"">")
            __w.Write(fld.FldCaption)
            __w.Write("</td>" & vbCrLf & vbTab & vbTab & "<td")
            __w.Write(fld.CellAttributes)
            __w.Write(">" & vbCrLf & "<div")
            __w.Write(fld.ViewAttributes)
            __w.Write(">")
            __w.Write(fld.ViewValue)
            __w.Write("</div>" & vbCrLf & "</td>" & vbCrLf & vbTab & "</tr>" & vbCrLf)
        End If
        __w.Write(vbCrLf)
    End Sub

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As Company_AboutDictionaryview)
        __ctrl.CodePage = 65001
        ' A relative master page file, so the page's "Content" template is placed into
        ' masterpage.master's placeholder.
        __ctrl.MasterPageFile = "masterpage.master"
        Me.InitializeCulture()
        ' masterpage_master looks this template up by the name "Content" when it builds its
        ' placeholder.
        Me.AddContentTemplate("Content", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent)))
        Dim parser As IParserAccessor = __ctrl
        ' Only whitespace is added to the page itself; everything visible comes through the master
        ' page.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        ' The base call runs first. The control tree and the dependencies recorded in the
        ' constructor are then attached to this instance.
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
        Me.AddWrappedFileDependencies(__fileDependencies)
    End Sub

    <DebuggerNonUserCode()>
    Public Overrides Function GetTypeHashCode() As Integer
        Return 1093482511
    End Function

    <DebuggerNonUserCode()>
    Public Overrides Sub ProcessRequest(context As HttpContext)
        MyBase.ProcessRequest(context)
    End Sub
End Class
End Namespace
