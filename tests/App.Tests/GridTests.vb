' The grids' pages and saves by HTTP against the started site, for each of the four grids.
Public Class GridTests
    Public Shared ReadOnly Property AllGrids As IEnumerable(Of Object())
        Get
            Return Grids.Values.Select(Function(grid) New Object() {grid.Name})
        End Get
    End Property

    ' The text input (or textarea) of row n holding value
    Private Shared Function InputWith(grid As GridInfo, n As Integer, value As String) As String
        Return "<(input type=""text""|textarea) name=""x" & n & "_" & grid.TextField & """[^>]*(value=""" & value & """|>" & value & "</textarea>)"
    End Function

    ' The record's rows, read-only, with lookups as text, none of another record; the script whole
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub View_ListsTheMasterRecordsRowsReadOnly(name As String)
        Dim grid As GridInfo = Grids(name)
        Dim mine As String = "View " & name, other As String = "Other " & name
        AddRows(grid, 1, mine)
        AddRows(grid, 2, other)
        Dim html As String = ViewGrid(grid, 1)
        Assert.Contains("Dictionary</p>", Regex.Replace(html, "\s+</p>", "</p>"))
        Assert.Contains("<td>Language</td>", html)
        Assert.Contains("<div>" & mine & "</div>", html)
        Assert.DoesNotContain(other, html)
        Assert.Contains("<div>English</div>", html)
        If grid.MasterText IsNot Nothing Then Assert.Contains("<div>" & grid.MasterText & "</div>", html)
        Assert.DoesNotMatch("<select|type=""text""|<textarea|ewGridUpperPanel", html)
        ' the script block parses as JavaScript
        Dim script As String = Regex.Match(html, "^<script type=""text/javascript"">(.*?)</script>", RegexOptions.Singleline).Groups(1).Value
        Dim file As String = IO.Path.GetTempFileName() & ".js"
        IO.File.WriteAllText(file, script)
        Using node As Process = Process.Start(New ProcessStartInfo("node", "--check " & file) With {.RedirectStandardError = True})
            Dim errors As String = node.StandardError.ReadToEnd()
            node.WaitForExit()
            Assert.True(node.ExitCode = 0, errors)
        End Using
        Assert.Contains(name & "_grid.ValidateForm", script)
    End Sub

    ' GridAddRowCount blank rows; saving stores the filled rows under the master key with the
    ' add audit values, and skips the rows left blank
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub Add_StoresTheFilledRowsAndSkipsBlankOnes(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        Dim page As String = GetPage(grid.HostUrl(master, "add"))
        Assert.Equal(3, Regex.Matches(page, "<tr data-rowindex=""\d"" id=""r\d_").Count)
        Assert.Contains("Add Blank Row", page)
        ' a master key that no lookup option matches shows as text
        Assert.DoesNotContain(">R&D<", GetPage(Url & "/Admin/" & name & "grid.aspx?" & grid.MasterKey & "=R%26D&mode=add"))
        Dim form As List(Of KeyValuePair(Of String, String)) = FormOf(page)
        FillRow(grid, form, 1, "First")
        FillRow(grid, form, 3, "Third", "2")
        Dim confirm As List(Of KeyValuePair(Of String, String)) = FormOf(PostPage(grid.HostUrl(master, "add"), form))
        SetValue(confirm, "a_confirm", "confirm")
        Dim saved As String = PostPage(grid.HostUrl(master, "add"), confirm)
        Assert.Contains("Add succeeded", saved)
        Dim view As String = ViewGrid(grid, master)
        Assert.Equal(2, Regex.Matches(view, "<input type=""hidden"" name=""x_" & grid.TextField & """").Count)
        Assert.Matches("<div>First</div>[\s\S]*<div>Arabic</div>[\s\S]*<div>Third</div>", view)
        Assert.Equal(2, Regex.Matches(view, "name=""x_" & grid.MasterKey & """ id=""x_" & grid.MasterKey & """ value=""" & master & """").Count + If(grid.Name = "CompanyBranchContactDictionary", 2, 0))
        If view.Contains("Added By") Then Assert.Matches("<div>-1</div>\s*<input type=""hidden"" name=""x_UserID_Add""[\s\S]*<div>\d\d/\d\d/\d{4} \d\d:\d\d:\d\d</div>", view)
    End Sub

    ' Copy shows the record's rows as new rows; saving stores them again as new rows
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub Copy_StoresTheRowsAgainAsNewRows(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        AddRows(grid, master, "Copied")
        Dim page As String = GetPage(grid.HostUrl(master, "copy"))
        Assert.Matches(InputWith(grid, 1, "Copied"), page)
        Assert.DoesNotContain("name=""x1_DictionaryID""", page)
        Assert.Contains("value=""gridinsert""", page)
        Dim confirm As List(Of KeyValuePair(Of String, String)) = FormOf(PostPage(grid.HostUrl(master, "copy"), FormOf(page)))
        SetValue(confirm, "a_confirm", "confirm")
        Assert.Contains("Add succeeded", PostPage(grid.HostUrl(master, "copy"), confirm))
        Assert.Equal(2, CountShown(grid, master, "Copied"))
    End Sub

    ' Grid edit: one row changed, one deleted, one left as it was (not stamped as edited),
    ' one added and one added then deleted (insertdelete, not stored); the rows after the deleted
    ' one keep their index names
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub Edit_UpdatesDeletesAndInsertsRows(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        AddRows(grid, master, "Keep", "Drop", "Same")
        Dim page As String = GetPage(grid.HostUrl(master, "edit"))
        Assert.Matches(InputWith(grid, 1, "Keep"), page)
        Assert.Contains("ew_DeleteGridRow", page)
        Dim form As List(Of KeyValuePair(Of String, String)) = FormOf(page)
        FillRow(grid, form, 1, "Kept")
        SetValue(form, "k2_action", "delete")
        SetValue(form, "k4_action", "insert")
        FillRow(grid, form, 4, "Added")
        SetValue(form, "k5_action", "insertdelete")
        FillRow(grid, form, 5, "Never")
        SetValue(form, "key_count", "5")
        Dim confirmPage As String = PostPage(grid.HostUrl(master, "edit"), form)
        Assert.DoesNotContain("name=""x2_" & grid.TextField & """", confirmPage)
        Assert.Contains("name=""x4_" & grid.TextField & """ id=""x4_" & grid.TextField & """ value=""Added""", confirmPage)
        Dim confirm As List(Of KeyValuePair(Of String, String)) = FormOf(confirmPage)
        SetValue(confirm, "a_confirm", "confirm")
        Assert.Contains("Update succeeded", PostPage(grid.HostUrl(master, "edit"), confirm))
        Dim view As String = ViewGrid(grid, master)
        Assert.Equal({1, 0, 0, 1, 1, 0}, {"Kept", "Keep", "Drop", "Same", "Added", "Never"}.Select(Function(text) CountShown(grid, master, text)))
        If view.Contains("Edited By") Then
            Assert.Matches("<div>Kept</div>[\s\S]*<div>-1</div>\s*<input type=""hidden"" name=""x_UserID_Edit""", view)
            Assert.Matches("<div>Same</div>(?:(?!</tr>)[\s\S])*<div>&nbsp;</div>\s*<input type=""hidden"" name=""x_UserID_Edit""", view)
        End If
    End Sub

    ' A post shows the submitted rows read-only with Confirm and Cancel, and stores nothing;
    ' Cancel gives the editable grid with the submitted values
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub Confirm_ShowsTheRowsAndCancelReturnsToTheEditableGrid(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        Dim form As List(Of KeyValuePair(Of String, String)) = FormOf(GetPage(grid.HostUrl(master, "add")))
        FillRow(grid, form, 2, "Typed")
        Dim confirmPage As String = PostPage(grid.HostUrl(master, "add"), form)
        Assert.Contains("<div>Typed</div>", confirmPage)
        Assert.DoesNotMatch("<select|type=""text""|Add Blank Row|<div>&nbsp;</div>\s*<input type=""hidden"" name=""x1_", confirmPage)
        Assert.Contains("value=""confirm""", confirmPage)
        Assert.Contains("value=""cancel""", confirmPage)
        Assert.Equal(0, CountShown(grid, master, "Typed"))
        Dim cancel As List(Of KeyValuePair(Of String, String)) = FormOf(confirmPage)
        SetValue(cancel, "a_confirm", "cancel")
        Dim editable As String = PostPage(grid.HostUrl(master, "add"), cancel)
        Assert.Matches(InputWith(grid, 2, "Typed"), editable)
        Assert.Contains("Add Blank Row", editable)
        Assert.Equal(0, CountShown(grid, master, "Typed"))
    End Sub

    ' A save that the database refuses (a required value sent empty) shows the message and the
    ' editable grid with the typed values, and stores none of the rows
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub RefusedSave_ShowsTheMessageAndStoresNothing(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        Dim form As List(Of KeyValuePair(Of String, String)) = FormOf(GetPage(grid.HostUrl(master, "add")))
        FillRow(grid, form, 1, "Valid")
        FillRow(grid, form, 2, "NoLanguage", "")
        SetValue(form, "a_confirm", "confirm")
        Dim page As String = PostPage(grid.HostUrl(master, "add"), form)
        Assert.Matches("ewErrorMessage"">[^<]*NOT NULL[^<]*LanguageID", page)
        Assert.Matches(InputWith(grid, 2, "NoLanguage"), page)
        Assert.Contains("Add Blank Row", page)
        Assert.Equal(0, CountShown(grid, master, "Valid"))
    End Sub

    ' An edit that the database refuses comes back as the edit grid with the
    ' typed values, and a row deleted before it stays deleted when the corrected grid is saved
    <Theory, MemberData(NameOf(AllGrids))>
    Public Sub RefusedEdit_KeepsTheTypedValuesAndTheDeletedRow(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        AddRows(grid, master, "First", "Second")
        Dim form As List(Of KeyValuePair(Of String, String)) = FormOf(GetPage(grid.HostUrl(master, "edit")))
        SetValue(form, "x1_" & grid.TextField, "")
        SetValue(form, "k2_action", "delete")
        SetValue(form, "a_confirm", "confirm")
        Dim page As String = PostPage(grid.HostUrl(master, "edit"), form)
        Assert.Contains("ewErrorMessage", page)
        Assert.Matches(InputWith(grid, 1, ""), page)
        Assert.DoesNotContain("name=""x2_" & grid.TextField & """", page)
        Assert.Equal({1, 1}, {"First", "Second"}.Select(Function(text) CountShown(grid, master, text)))
        Dim retry As List(Of KeyValuePair(Of String, String)) = FormOf(page)
        FillRow(grid, retry, 1, "Fixed")
        SetValue(retry, "a_confirm", "confirm")
        Assert.Contains("Update succeeded", PostPage(grid.HostUrl(master, "edit"), retry))
        Assert.Equal({1, 0, 0}, {"Fixed", "First", "Second"}.Select(Function(text) CountShown(grid, master, text)))
    End Sub
End Class
