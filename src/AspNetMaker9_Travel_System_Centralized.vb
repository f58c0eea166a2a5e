' The base page class of the Travel System's pages: the state that the compiled pages use while they
' draw a grid, and the shared functions and objects that they call.
Public Class AspNetMaker9_Travel_System_Centralized
    Inherits Page

    ' Work variables of the compiled pages' lookup lists (list, option, selected attribute, no match)
    Public alwrk As ArrayList
    Public odwrk As Object
    Public selwrk As String
    Public emptywrk As Boolean

    ' The table objects; each grid object sets its own in its constructor
    Public Company_AboutDictionary As cCompany_AboutDictionary
    Public CompanyBranchDictionary As cCompanyBranchDictionary
    Public CompanyBranchContactDictionary As cCompanyBranchContactDictionary
    Public CompanyFAQDictionary As cCompanyFAQDictionary

    ' The posted form, read row by row
    Public ObjForm As cFormObj

    Public Shared ReadOnly Language As New cLanguage
    Public Shared ReadOnly Security As New cSecurity

    ' The page object of this request and the one that was current before it; kept per request.
    Public Shared Property CurrentPage As Object
        Get
            Return HttpContext.Current.Items("CurrentPage")
        End Get
        Set(value As Object)
            HttpContext.Current.Items("CurrentPage") = value
        End Set
    End Property

    Public Shared Property MasterPage As Object
        Get
            Return HttpContext.Current.Items("MasterPage")
        End Get
        Set(value As Object)
            HttpContext.Current.Items("MasterPage") = value
        End Set
    End Property

    ' An open connection to the database named "ConnectionString" in web.config
    Public Shared Function ew_Connect() As DbConnection
        Dim settings As ConnectionStringSettings = ConfigurationManager.ConnectionStrings("ConnectionString")
        Dim conn As DbConnection = DbProviderFactories.GetFactory(settings.ProviderName).CreateConnection()
        conn.ConnectionString = settings.ConnectionString
        conn.Open()
        Return conn
    End Function

    Public Shared Function ew_Empty(value As Object) As Boolean
        Return value Is Nothing OrElse IsDBNull(value) OrElse Convert.ToString(value) = ""
    End Function

    Public Shared Function ew_NotEmpty(value As Object) As Boolean
        Return Not ew_Empty(value)
    End Function

    ' Text for inside a double-quoted JavaScript string
    Public Shared Function ew_JsEncode2(value As Object) As String
        Return Convert.ToString(value).Replace("\", "\\").Replace("""", "\""").Replace(vbCr, "\r").Replace(vbLf, "\n")
    End Function

    Public Shared Function ew_ConvertToInt(value As Object) As Integer
        Dim result As Integer
        Integer.TryParse(Convert.ToString(value), result)
        Return result
    End Function

    ' Copies the attributes of newAttrs (if any) into attrs
    Public Shared Sub ew_SetAttr(attrs As IDictionary, newAttrs As IDictionary)
        If newAttrs Is Nothing Then Return
        For Each key As Object In newAttrs.Keys
            attrs(key) = newAttrs(key)
        Next
    End Sub

    Public Shared Function ew_IsArrayList(value As Object) As Boolean
        Return TypeOf value Is ArrayList
    End Function

    Public Shared Function ew_SameStr(value1 As Object, value2 As Object) As Boolean
        Return Convert.ToString(value1).Trim() = Convert.ToString(value2).Trim()
    End Function

    Public Shared Function ew_HtmlEncode(value As Object) As String
        Return HttpUtility.HtmlEncode(Convert.ToString(value))
    End Function

    ' Format 11: dd/mm/yyyy hh:mm:ss; an empty or unreadable value gives ""
    Public Shared Function ew_FormatDateTime(value As Object, format As Integer) As String
        If ew_Empty(value) OrElse Not IsDate(value) Then Return ""
        Return CDate(value).ToString("dd/MM/yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Shared Function ew_AppendClass(classes As String, newClass As String) As String
        Return (classes & " " & newClass).Trim()
    End Function
End Class

' The phrases and the table and field captions of the language file App_Data/language.txt
' ("key=value" lines; a field's key is "Table.Field").
Public Class cLanguage
    Private ReadOnly Phrases As New Dictionary(Of String, String)

    Public Sub New()
        For Each line As String In File.ReadAllLines(HttpRuntime.AppDomainAppPath & "App_Data/language.txt")
            Dim p As Integer = line.IndexOf("="c)
            If p > 0 Then Phrases(line.Substring(0, p)) = line.Substring(p + 1)
        Next
    End Sub

    Public Function Phrase(id As String) As String
        Dim text As String = Nothing
        If Phrases.TryGetValue(id, text) Then Return text
        Return id
    End Function
End Class

' Requests act as the built-in administrator (no login page in this application).
Public Class cSecurity
    Public ReadOnly Property CanAdd As Boolean = True
    Public ReadOnly Property CurrentUserID As Integer = -1
End Class

' The posted form. With Index n > 0, a name such as "x_Title" reads the field "x{n}_Title".
Public Class cFormObj
    Public Index As Integer

    Private Function FormName(name As String) As String
        If Index <= 0 Then Return name
        Dim p As Integer = name.IndexOf("_"c)
        Return name.Substring(0, p) & Index & name.Substring(p)
    End Function

    Public Function HasValue(name As String) As Boolean
        Return HttpContext.Current.Request.Form(FormName(name)) IsNot Nothing
    End Function

    Public Function GetValue(name As String) As Object
        Return HttpContext.Current.Request.Form(FormName(name))
    End Function
End Class
