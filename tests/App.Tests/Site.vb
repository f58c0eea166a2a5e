' The started site (SITE_URL) as the tests reach it: the four grids, their pages and their forms.
Public Class GridInfo
    Public Name As String ' the table
    Public MasterKey As String
    Public MasterText As String ' the master record 1 as its lookup shows it (none for the contact grid)
    Public TextField As String ' a required text input
    Public Required As String() ' the required fields' captions, in the order the script checks them
    Public Extra As New Dictionary(Of String, String) ' other values that a stored row needs

    Public ReadOnly Property HostUrl(master As Integer, Optional mode As String = Nothing) As String
        Get
            Return Site.Url & "/Admin/DictionaryGridHost.aspx?grid=" & Name & "&" & MasterKey & "=" & master & If(mode Is Nothing, "", "&mode=" & mode)
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return Name
    End Function
End Class

Public Module Site
    Public ReadOnly Url As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Private ReadOnly Client As New HttpClient

    Public ReadOnly Grids As New Dictionary(Of String, GridInfo) From {
        {"Company_AboutDictionary", New GridInfo With {.Name = "Company_AboutDictionary", .MasterKey = "AboutID", .MasterText = "About the company", .TextField = "Title", .Required = {"Language", "Title"}}},
        {"CompanyBranchDictionary", New GridInfo With {.Name = "CompanyBranchDictionary", .MasterKey = "BranchID", .MasterText = "Head office", .TextField = "zName", .Required = {"Language", "Name", "Address"}, .Extra = New Dictionary(Of String, String) From {{"Address", "Main street 1"}}}},
        {"CompanyBranchContactDictionary", New GridInfo With {.Name = "CompanyBranchContactDictionary", .MasterKey = "ContactID", .TextField = "Title", .Required = {"Language", "Title", "Sort"}, .Extra = New Dictionary(Of String, String) From {{"Sort", "1"}}}},
        {"CompanyFAQDictionary", New GridInfo With {.Name = "CompanyFAQDictionary", .MasterKey = "FAQID", .MasterText = "How do I book a trip?", .TextField = "Question", .Required = {"Language", "Question"}}}}

    ' A master key value that no other test uses, so that each test sees only its own rows
    Private NextMaster As Integer = New Random().Next(1000, 100000000)
    Public Function NewMaster() As Integer
        Return Threading.Interlocked.Increment(NextMaster)
    End Function

    Public Function GetPage(pageUrl As String) As String
        Dim response As HttpResponseMessage = Client.GetAsync(pageUrl).Result
        Assert.Equal(Net.HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    Public Function PostPage(pageUrl As String, form As IEnumerable(Of KeyValuePair(Of String, String))) As String
        Dim response As HttpResponseMessage = Client.PostAsync(pageUrl, New FormUrlEncodedContent(form)).Result
        Assert.Equal(Net.HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' The grid page alone, in view mode
    Public Function ViewGrid(grid As GridInfo, master As Integer) As String
        Return GetPage(Url & "/Admin/" & grid.Name & "grid.aspx?" & grid.MasterKey & "=" & master)
    End Function

    ' The values that a browser would post from the page's form (no script run)
    Public Function FormOf(html As String) As List(Of KeyValuePair(Of String, String))
        Dim form As New List(Of KeyValuePair(Of String, String))
        For Each m As Match In Regex.Matches(html, "<input([^>]*)>|<select[^>]*name=""([^""]+)""[^>]*>(.*?)</select>|<textarea[^>]*name=""([^""]+)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            If m.Groups(1).Success Then
                Dim name As String = Attr(m.Groups(1).Value, "name"), type As String = Attr(m.Groups(1).Value, "type")
                If name Is Nothing OrElse (type = "checkbox" AndAlso Not m.Groups(1).Value.Contains("checked")) Then Continue For
                form.Add(KeyValuePair.Create(name, If(Attr(m.Groups(1).Value, "value"), "")))
            ElseIf m.Groups(2).Success Then
                Dim selected As Match = Regex.Match(m.Groups(3).Value, "<option value=""([^""]*)"" selected")
                form.Add(KeyValuePair.Create(m.Groups(2).Value, If(selected.Success, Net.WebUtility.HtmlDecode(selected.Groups(1).Value), "")))
            Else
                form.Add(KeyValuePair.Create(m.Groups(4).Value, Net.WebUtility.HtmlDecode(m.Groups(5).Value)))
            End If
        Next
        Return form
    End Function

    Public Function Attr(tag As String, name As String) As String
        Dim m As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(m.Success, Net.WebUtility.HtmlDecode(m.Groups(1).Value), Nothing)
    End Function

    ' Sets a posted value (replacing any with that name)
    Public Sub SetValue(form As List(Of KeyValuePair(Of String, String)), name As String, value As String)
        form.RemoveAll(Function(p) p.Key = name)
        form.Add(KeyValuePair.Create(name, value))
    End Sub

    ' Fills in row n of a grid form: language, the text field and the other required values
    Public Sub FillRow(grid As GridInfo, form As List(Of KeyValuePair(Of String, String)), n As Integer, text As String, Optional languageId As String = "1")
        SetValue(form, "x" & n & "_LanguageID", languageId)
        SetValue(form, "x" & n & "_" & grid.TextField, text)
        For Each extra As KeyValuePair(Of String, String) In grid.Extra
            SetValue(form, "x" & n & "_" & extra.Key, extra.Value)
        Next
    End Sub

    ' Adds rows with the given texts under a master key through the add grid, the confirm view and Confirm
    Public Sub AddRows(grid As GridInfo, master As Integer, ParamArray texts As String())
        Dim form As List(Of KeyValuePair(Of String, String)) = FormOf(GetPage(grid.HostUrl(master, "add")))
        SetValue(form, "key_count", texts.Length.ToString())
        For i As Integer = 1 To texts.Length
            SetValue(form, "k" & i & "_action", "insert")
            FillRow(grid, form, i, texts(i - 1))
        Next
        Dim confirm As List(Of KeyValuePair(Of String, String)) = FormOf(PostPage(grid.HostUrl(master, "add"), form))
        SetValue(confirm, "a_confirm", "confirm")
        Assert.Contains("ewMessage", PostPage(grid.HostUrl(master, "add"), confirm))
    End Sub

    ' The number of times text stands as a shown value in the view grid of a master key
    Public Function CountShown(grid As GridInfo, master As Integer, text As String) As Integer
        Return Regex.Matches(ViewGrid(grid, master), "<div>" & Regex.Escape(text) & "</div>").Count
    End Function
End Module
