Partial Public Class Company_AboutDictionaryview
    Inherits Page

    ''' <summary>
    ''' The view object sets this table's Export and field values in Page_Load. The page class's
    ''' render code reads them afterwards.
    ''' </summary>
    Public Company_AboutDictionary As New cCompany_AboutDictionary
    Public Company_AboutDictionary_view As cCompany_AboutDictionary_view

    Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Company_AboutDictionary_view = New cCompany_AboutDictionary_view(Company_AboutDictionary)
        Company_AboutDictionary_view.Page_Main()
    End Sub

End Class

''' <summary>
''' Date_Add and Date_Edit carry the yyyy/MM/dd format that RenderRow applies.
''' </summary>
Public Class cCompany_AboutDictionary
    Inherits cTable
    Public AboutID As New cField(Me, "AboutID")
    Public LanguageID As New cField(Me, "LanguageID")
    Public Title As New cField(Me, "Title")
    Public Description As New cField(Me, "Description")
    Public UserID_Add As New cField(Me, "UserID_Add")
    Public Date_Add As New cField(Me, "Date_Add", "yyyy/MM/dd")
    Public UserID_Edit As New cField(Me, "UserID_Edit")
    Public Date_Edit As New cField(Me, "Date_Edit", "yyyy/MM/dd")

    Public Sub New()
        MyBase.New("Company_AboutDictionary")
    End Sub

End Class

' The export links of a page: written for its "body" part
Public Class cExportOptions
    ''' <summary>
    ''' Stays empty unless Page_Main sets the printer-friendly link.
    ''' </summary>
    Public Body As String = ""

    Public Sub Render(part As String)
        If part = "body" Then ew_Write(Body)
    End Sub

End Class

Public Class cCompany_AboutDictionary_view
    Inherits cPage
    Public ExportOptions As New cExportOptions
    Public ListUrl As String = "Company_AboutDictionarylist.aspx"
    Public AddUrl As String = "Company_AboutDictionaryadd.aspx"
    ''' <summary>
    ''' Set from the loaded record's keys in Page_Main.
    ''' </summary>
    Public EditUrl, DeleteUrl As String

    Public Sub New(tbl As cCompany_AboutDictionary)
        MyBase.New(tbl, "Company_AboutDictionary_view")
    End Sub

    ' Loads the record of the query string's AboutID and LanguageID, or returns to the list
    Public Sub Page_Main()
        Dim req As HttpRequest = HttpContext.Current.Request
        ' The two query string values are bound by position as @p0 and @p1.
        Dim rs As DbDataReader = ew_Execute("SELECT * FROM Company_AboutDictionary WHERE AboutID=@p0 AND LanguageID=@p1", {req.QueryString("AboutID"), req.QueryString("LanguageID")}).CreateDataReader()
        ' Response.Redirect with only a URL ends the response, so the steps below run only when a
        ' row was read.
        If Not rs.Read() Then Page_Terminate(ListUrl)
        Table.Export = req.QueryString("export")
        ' Built from the row's values rather than the raw query string. For example, AboutID 1 and
        ' LanguageID 1 give "?AboutID=1&LanguageID=1".
        Dim key As String = "?AboutID=" & HttpUtility.UrlEncode(rs("AboutID").ToString()) & "&LanguageID=" & HttpUtility.UrlEncode(rs("LanguageID").ToString())
        EditUrl = "Company_AboutDictionaryedit.aspx" & key
        DeleteUrl = "Company_AboutDictionarydelete.aspx" & key
        ' The relative link reopens this page with export=print. It is HTML-encoded because it
        ' goes inside an attribute.
        If ew_Empty(Table.Export) Then ExportOptions.Body = "<a href=""" & ew_HtmlEncode(key & "&export=print") & """>" & Language.Phrase("PrinterFriendly") & "</a>"
        ' RenderRow does nothing unless RowType is the view type, so this must be set before that
        ' call.
        Table.RowType = EW_ROWTYPE_VIEW
        LoadRowValues(rs)
        RenderRow()
    End Sub

End Class
