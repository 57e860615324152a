Namespace ASP
''' <summary>
''' The admin master page. It writes the HTML shell and a client-side ew_Form constructor, and fills
''' the placeholder between the body tags with the page's "Content" template.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class masterpage_master
    Inherits MasterPage

    <DebuggerNonUserCode()>
    Public Sub New()
        Me.AppRelativeVirtualPath = "~/admin/masterpage.master"
        Me.ContentPlaceHolders.Add("content")
    End Sub

    ' The placeholder holds the page's "Content" template
    <DebuggerNonUserCode()>
    Private Function __BuildControlContent() As ContentPlaceHolder
        Dim __ctrl As New ContentPlaceHolder()
        __ctrl.ID = "Content"
        Dim template As ITemplate = Nothing
        ' ContentTemplates is Nothing when no content page supplied templates, and then the
        ' placeholder stays empty.
        If Me.ContentTemplates IsNot Nothing Then template = CType(Me.ContentTemplates("Content"), ITemplate)
        If template IsNot Nothing Then template.InstantiateIn(__ctrl)
        Return __ctrl
    End Function

    <DebuggerNonUserCode()>
    Private Sub __BuildControlTree(__ctrl As masterpage_master)
        Dim parser As IParserAccessor = __ctrl
        ' ew_Form sets ValidateRequired to false by default. The view page's script later switches
        ' it on for its own form object, which needs this definition to come earlier in the page.
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<html>" & vbCrLf & "<head>" & vbCrLf & "<title>Admin</title>" & vbCrLf & "<script language=""JavaScript"" type=""text/javascript"">" & vbCrLf & "<!--" & vbCrLf & "function ew_Form(id) { this.ID = id; this.ValidateRequired = false; }" & vbCrLf & "//-->" & vbCrLf & "</script>" & vbCrLf & "</head>" & vbCrLf & "<body>" & vbCrLf))
        parser.AddParsedSubObject(__BuildControlContent())
        parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
    End Sub

    <DebuggerNonUserCode()>
    Protected Overrides Sub FrameworkInitialize()
        MyBase.FrameworkInitialize()
        __BuildControlTree(Me)
    End Sub
End Class
End Namespace
