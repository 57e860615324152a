Partial Public Class CompanyAwardsDictionarydelete
    Inherits Page

    ''' <summary>
    ''' The table's fields add themselves to its Fields list as they are constructed, in declaration
    ''' order.
    ''' </summary>
    Public CompanyAwardsDictionary As New cCompanyAwardsDictionary
    Public CompanyAwardsDictionary_delete As cCompanyAwardsDictionary_delete

    Private Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        CompanyAwardsDictionary_delete = New cCompanyAwardsDictionary_delete(CompanyAwardsDictionary)
        CompanyAwardsDictionary_delete.Page_Main()
    End Sub

End Class

''' <summary>
''' ReturnUrl is where the delete page goes after a successful delete.
''' </summary>
Public Class cCompanyAwardsDictionary
    Inherits cTable
    Public AwardsID As New cField(Me, "AwardsID")
    Public LanguageID As New cField(Me, "LanguageID")
    Public Title As New cField(Me, "Title")
    Public ReturnUrl As String = "CompanyAwardsDictionarylist.aspx"

    Public Sub New()
        MyBase.New("CompanyAwardsDictionary")
    End Sub

End Class

Public Class cCompanyAwardsDictionary_delete
    Inherits cPage
    ''' <summary>
    ''' Each entry is a two-part key, AwardsID then LanguageID. TotalRecs is set by LoadRecordset.
    ''' </summary>
    Public RecKeys As New List(Of String())
    Public Recordset As DbDataReader
    Public TotalRecs, RecCnt As Integer

    Public Sub New(tbl As cCompanyAwardsDictionary)
        MyBase.New(tbl, "CompanyAwardsDictionary_delete")
    End Sub

    ' The keys, "AwardsID,LanguageID", come from the posted key_m values or the query string;
    ' a post with a_delete=D deletes those records and returns to the list
    Public Sub Page_Main()
        Dim req As HttpRequest = HttpContext.Current.Request
        Dim keys As String() = req.Form.GetValues("key_m")
        ' Without posted keys, the query string gives one key. If both values are missing it
        ' becomes ",", which splits into two empty strings and is still kept.
        If keys Is Nothing Then keys = {req.QueryString("AwardsID") & "," & req.QueryString("LanguageID")}
        For Each key As String In keys
            Dim parts As String() = key.Split(","c)
            ' A key with any other number of parts is dropped; for example "1,2,3" gives three
            ' parts.
            If parts.Length = 2 Then RecKeys.Add(parts)
        Next
        ' Only a post with a_delete=D deletes; any other request just collects the keys.
        If req.Form("a_delete") <> "D" OrElse RecKeys.Count = 0 Then Return
        Try
            Dim values As New List(Of Object)
            ew_Execute("DELETE FROM CompanyAwardsDictionary WHERE " & KeyFilter(values), values)
        Catch ex As Exception
            Message = ex.Message
            Return
        End Try
        Page_Terminate(CType(Table, cCompanyAwardsDictionary).ReturnUrl)
    End Sub

    Private Function KeyFilter(values As List(Of Object)) As String
        Dim filters As New List(Of String)
        For Each key As String() In RecKeys
            filters.Add("(AwardsID=@p" & values.Count & " AND LanguageID=@p" & values.Count + 1 & ")")
            values.AddRange(key)
        Next
        Return String.Join(" OR ", filters)
    End Function

    Public Function LoadRecordset() As DbDataReader
        ' With no keys the filter would be empty, so no query runs.
        If RecKeys.Count = 0 Then Return Nothing
        Dim values As New List(Of Object)
        Dim dt As DataTable = ew_Execute("SELECT * FROM CompanyAwardsDictionary WHERE " & KeyFilter(values), values)
        TotalRecs = dt.Rows.Count
        Return dt.CreateDataReader()
    End Function

End Class
