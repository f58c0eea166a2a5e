' The page that hosts one dictionary grid in a whole document with its form and buttons:
' /Admin/DictionaryGridHost.aspx?grid={table}&{master key}={value}[&mode=add|copy|edit]
Public Class DictionaryGridHost
    Implements IHttpHandler

    ''' <summary>
    ''' Only these names are accepted, and the name becomes the page path /Admin/{name}grid.aspx
    ''' that is executed below.
    ''' </summary>
    Private Shared ReadOnly GridNames As String() = {"Company_AboutDictionary", "CompanyBranchDictionary", "CompanyBranchContactDictionary", "CompanyFAQDictionary"}
    ' Set by the grid while it runs (cGrid.Page_Init)
    Public Grid As cGrid

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            ' Grid is set anew for each request, so one instance must not serve two requests.
            Return False
        End Get
    End Property

    Public Sub ProcessRequest(context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim name As String = context.Request.QueryString("grid")
        If Array.IndexOf(GridNames, name) < 0 Then
            context.Response.StatusCode = 404
            Return
        End If
        Dim language As cLanguage = AspNetMaker9_Travel_System_Centralized.Language
        Dim gridHtml As New StringWriter
        ' The grid page's Page_Load moves this value into MasterPage, where cGrid.Page_Init finds
        ' the host and sets Grid; without it, Grid stays Nothing and reading its action fails.
        AspNetMaker9_Travel_System_Centralized.CurrentPage = Me
        ' Runs the grid page with the same query string, so it reads the master key and mode, and
        ' captures its HTML instead of writing it.
        context.Server.Execute("/Admin/" & name & "grid.aspx?" & context.Request.QueryString.ToString(), gridHtml)
        ' A writable copy of the query string, since Request.QueryString is read-only; for
        ' example, ?grid=X&K=5&mode=edit gives a url ending ?grid=X&K=5.
        Dim query As NameValueCollection = HttpUtility.ParseQueryString(context.Request.QueryString.ToString())
        query.Remove("mode")
        Dim url As String = context.Request.Path & "?" & query.ToString()
        Dim buttons As String
        ' This is read after Page_Main. It is F after a post, gridadd or gridedit while editing or
        ' after cancel, and empty after a saved confirm or without a mode.
        Select Case Grid.Table.CurrentAction
            Case "F"
                buttons = "<button type=""submit"" name=""a_confirm"" value=""confirm"">" & language.Phrase("ConfirmBtn") & "</button> <button type=""submit"" name=""a_confirm"" value=""cancel"">" & language.Phrase("CancelBtn") & "</button>"
            Case "gridadd", "gridedit"
                ' This button posts no a_confirm value, so Page_Main answers the post with the
                ' confirm step F.
                buttons = "<button type=""submit"">" & language.Phrase("SaveBtn") & "</button>"
            Case Else
                buttons = String.Join(" ", {"add", "copy", "edit"}.Select(Function(mode) "<a href=""" & HttpUtility.HtmlAttributeEncode(url & "&mode=" & mode) & """>" & language.Phrase(mode) & "</a>"))
        End Select
        context.Response.ContentType = "text/html"
        ' The form posts back to the same URL with its mode, so Page_Main handles the post.
        context.Response.Write("<!DOCTYPE html>" & vbCrLf & "<html><head><meta charset=""utf-8"" /><title>" & Grid.Table.TableCaption & "</title>" & vbCrLf &
            "<style>.ewTemplate { display: none; } table.ewTable td { border: 1px solid #ccc; padding: 2px 6px; } .ewMessage { color: green; } .ewErrorMessage { color: red; }</style>" & vbCrLf &
            "<script type=""text/javascript"" src=""ckeditor/ckeditor.js""></script>" & vbCrLf & "<script type=""text/javascript"" src=""ew.js""></script></head>" & vbCrLf &
            "<body><form method=""post"" action=""" & HttpUtility.HtmlAttributeEncode(context.Request.RawUrl) & """ onsubmit=""return " & Grid.PageObjName & ".ValidateForm(this);"">" & vbCrLf &
            gridHtml.ToString() & vbCrLf & "<p>" & buttons & "</p>" & vbCrLf & "</form></body></html>")
    End Sub
End Class
