' Parts that every page shares: helpers, phrases, rights, data access, tables, fields and page objects.

Public Module ew

    ''' <summary>
    ''' The row type RenderRow requires before it fills ViewValue.
    ''' </summary>
    Public Const EW_ROWTYPE_VIEW As Integer = 1

    ''' <summary>
    ''' Writes straight to the current response, not to any HtmlTextWriter passed around.
    ''' </summary>
    Public Sub ew_Write(value As Object)
        HttpContext.Current.Response.Write(value)
    End Sub

    Public Function ew_HtmlEncode(value As Object) As String
        Return HttpUtility.HtmlEncode(Convert.ToString(value))
    End Function

    Public Function ew_BtnCaption(caption As String) As String
        Return ew_HtmlEncode(caption)
    End Function

    ''' <summary>
    ''' Convert.ToString gives an empty string for Nothing and DBNull, so those, "" and
    ''' whitespace-only text all count as empty.
    ''' </summary>
    Public Function ew_Empty(value As Object) As Boolean
        Return Convert.ToString(value).Trim() = ""
    End Function

    ' Opens the page's client script block and declares the page's form object
    Public Sub ew_ClientValidate_Begin()
        ' Reads the name that cPage's constructor stored for this request, so a page object must
        ' be created first.
        Dim id As String = HttpContext.Current.Items("PageObjName")
        ew_Write("<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "var " & id & " = new ew_Form(""" & id & """);" & vbCrLf)
    End Sub

    Public Sub ew_ClientValidate_End()
        ew_Write("//-->" & vbCrLf & "</script>" & vbCrLf)
    End Sub

    ' Runs one SQL statement with the values as parameters @p0, @p1, ... and returns its rows
    Public Function ew_Execute(sql As String, values As IList) As DataTable
        ' Each call opens its own connection from the "DB" connection string and provider, and the
        ' Using block closes it after the rows are loaded.
        Dim cs As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("DB")
        Using conn As DbConnection = DbProviderFactories.GetFactory(cs.ProviderName).CreateConnection()
            conn.ConnectionString = cs.ConnectionString
            conn.Open()
            Dim cmd As DbCommand = conn.CreateCommand()
            cmd.CommandText = sql
            ' Parameters are named @p0, @p1 and so on by position, so the SQL must use exactly
            ' these names in the order of values.
            For i As Integer = 0 To values.Count - 1
                Dim p As DbParameter = cmd.CreateParameter()
                p.ParameterName = "@p" & i
                p.Value = values(i)
                cmd.Parameters.Add(p)
            Next
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Using
    End Function

End Module

' Phrases from lang/english.xml
Public Module Language

    ''' <summary>
    ''' Loaded once, on the module's first use, through the current request's MapPath; later
    ''' requests reuse the same document.
    ''' </summary>
    Private ReadOnly Phrases As XmlDocument = LoadPhrases()

    Private Function LoadPhrases() As XmlDocument
        Dim doc As New XmlDocument
        doc.Load(HttpContext.Current.Server.MapPath("~/lang/english.xml"))
        Return doc
    End Function

    Public Function Phrase(id As String) As String
        ' The id is placed inside the XPath quotes. When no entry matches, the id itself comes
        ' back; for example, "ViewPageAddLink" is returned as is.
        Dim node As XmlNode = Phrases.SelectSingleNode("//phrase[@id='" & id & "']/@value")
        If node Is Nothing Then Return id
        Return node.Value
    End Function

End Module

' The actions allowed, from the AllowedActions setting in web.config
Public Module Security

    Private Function Allowed(action As String) As Boolean
        ' Reads the setting on every call and needs an exact, case-sensitive entry. With "add,
        ' edit", " edit" would not match "edit" because of the space.
        Return Array.IndexOf(ConfigurationManager.AppSettings("AllowedActions").Split(","c), action) >= 0
    End Function

    Public ReadOnly Property CanAdd As Boolean
        Get
            Return Allowed("add")
        End Get
    End Property

    Public ReadOnly Property CanEdit As Boolean
        Get
            Return Allowed("edit")
        End Get
    End Property

    Public ReadOnly Property CanDelete As Boolean
        Get
            Return Allowed("delete")
        End Get
    End Property

End Module

Public Class cField
    Public FldName, FldCaption As String
    Public DateFormat As String
    Public Visible As Boolean = True
    Public CellAttributes, ViewAttributes As String
    Public CurrentValue As Object
    Public ViewValue As String

    ''' <summary>
    ''' The caption starts as the field name. Adding itself to the table's Fields fixes the order
    ''' that LoadRowValues and RenderRow use.
    ''' </summary>
    Public Sub New(tbl As cTable, name As String, Optional dateFormat As String = "")
        FldName = name
        FldCaption = name
        Me.DateFormat = dateFormat
        tbl.Fields.Add(Me)
    End Sub

    ''' <summary>
    ''' Gives a non-breaking space for an empty value so a table cell is not left blank.
    ''' </summary>
    Public ReadOnly Property ListViewValue As String
        Get
            If ew_Empty(ViewValue) Then Return "&nbsp;"
            Return ViewValue
        End Get
    End Property

End Class

Public Class cTable
    Public TableCaption As String
    ''' <summary>
    ''' Filled by each cField constructor.
    ''' </summary>
    Public Fields As New List(Of cField)
    Public RowType As Integer
    Public RowAttributes, TableCustomInnerHtml As String
    Public Export As String = ""

    Public Sub New(name As String)
        TableCaption = name
    End Sub

    ''' <summary>
    ''' Until this runs, RowAttributes and the field attributes are Nothing, which the render code
    ''' writes as nothing.
    ''' </summary>
    Public Sub ResetAttrs()
        RowAttributes = ""
        For Each fld As cField In Fields
            fld.CellAttributes = ""
            fld.ViewAttributes = ""
        Next
    End Sub

End Class

Public Class cPage
    Public Table As cTable
    Public PageHeader, Message, PageFooter As String

    Public Sub New(tbl As cTable, pageObjName As String)
        Table = tbl
        ' ew_ClientValidate_Begin reads this name to declare the client-side form object.
        HttpContext.Current.Items("PageObjName") = pageObjName
    End Sub

    Public Sub LoadRowValues(rs As IDataRecord)
        For Each fld As cField In Table.Fields
            ' Reads each column by field name, so every field needs a column of the same name in
            ' the row.
            fld.CurrentValue = rs(fld.FldName)
        Next
    End Sub

    Public Sub RenderRow()
        If Table.RowType <> EW_ROWTYPE_VIEW Then Return
        For Each fld As cField In Table.Fields
            ' A date field with a value is cast with CDate and formatted. A DBNull or empty value
            ' takes the other branch and ends up as an empty string.
            If fld.DateFormat <> "" AndAlso Not ew_Empty(fld.CurrentValue) Then
                fld.ViewValue = ew_HtmlEncode(CDate(fld.CurrentValue).ToString(fld.DateFormat))
            Else
                fld.ViewValue = ew_HtmlEncode(fld.CurrentValue)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Response.Redirect with one argument ends the response, so code after a call does not run.
    ''' </summary>
    Public Sub Page_Terminate(url As String)
        HttpContext.Current.Response.Redirect(url)
    End Sub

    Public Sub ShowPageHeader()
        ' Header and footer text are written without encoding, while ShowMessage HTML-encodes
        ' Message.
        If PageHeader <> "" Then ew_Write("<p class=""aspnetmaker"">" & PageHeader & "</p>")
    End Sub

    Public Sub ShowMessage()
        If Message <> "" Then ew_Write("<p class=""aspnetmaker ewMessage"">" & ew_HtmlEncode(Message) & "</p>")
    End Sub

    Public Sub ShowPageFooter()
        If PageFooter <> "" Then ew_Write("<p class=""aspnetmaker"">" & PageFooter & "</p>")
    End Sub

End Class
