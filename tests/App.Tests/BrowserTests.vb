Imports OpenQA.Selenium
Imports OpenQA.Selenium.Chrome

' The grids' client script in headless Chromium (Debian's chromium and chromium-driver), for each grid.
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' A fresh Chromium per instance of the class; xUnit makes an instance for each test and
    ''' disposes it afterwards, so no test shares the browser's pages or cookies.
    ''' </summary>
    Private ReadOnly Driver As ChromeDriver

    Public Sub New()
        Dim service As ChromeDriverService = ChromeDriverService.CreateDefaultService("/usr/bin", "chromedriver")
        Dim options As New ChromeOptions With {.BinaryLocation = "/usr/bin/chromium"}
        ' A new temporary profile directory for each browser, so nothing saved by one run's
        ' profile is seen by the next.
        options.AddArguments("--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run", "--disable-background-networking",
                             "--disable-component-update", "--disable-sync", "--user-data-dir=" & IO.Directory.CreateTempSubdirectory().FullName)
        Driver = New ChromeDriver(service, options)
        ' Every FindElement retries for up to ten seconds, so a lookup made just after a click
        ' waits for the next page, and a missing element fails only after that wait.
        Driver.Manage().Timeouts().ImplicitWait = TimeSpan.FromSeconds(10) ' the next page after a click
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Driver.Quit()
    End Sub

    Private Function Field(name As String) As IWebElement
        Return Driver.FindElement(By.Name(name))
    End Function

    ''' <summary>
    ''' The element must exist (else FindElement throws); a hidden row such as r0 gives False.
    ''' </summary>
    Private Function Shown(id As String) As Boolean
        Return Driver.FindElement(By.Id(id)).Displayed
    End Function

    ' Submits the form and gives the text of the alert it raised
    Private Function SubmitAlert() As String
        Driver.FindElement(By.CssSelector("button[type=submit]")).Click()
        ' SwitchTo().Alert() throws when no alert is open, so a submit that passes the checks
        ' fails the test here.
        Dim alert As IAlert = Driver.SwitchTo().Alert()
        Dim text As String = alert.Text
        alert.Accept()
        Return text
    End Function

    Private Sub SetText(grid As GridInfo, n As Integer, text As String)
        ' SendKeys appends to the text already in the input named x{n}_{TextField}.
        Field("x" & n & "_" & grid.TextField).SendKeys(text)
    End Sub

    ' Blank rows, Add Blank Row, the required checks naming the field (and Sort an
    ' integer in the contact grid), the rich text saved back, blank rows left out, Confirm
    <Theory, MemberData(NameOf(GridTests.AllGrids), MemberType:=GetType(GridTests))>
    Public Sub Add_ChecksTheRowsAndSavesThem(name As String)
        ' A new master record for each test, so rows saved by other tests never count.
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        Driver.Navigate().GoToUrl(grid.HostUrl(master, "add"))
        ' Add mode shows three blank rows, r1 to r3, with r0 kept hidden.
        Assert.True(Shown("r3_" & name) AndAlso Not Shown("r0_" & name))
        Driver.FindElement(By.LinkText("Add Blank Row")).Click()
        ' key_count is the number of rows in the form: 3 blank rows plus the added one gives 4.
        Assert.Equal("4", Field("key_count").GetAttribute("value"))
        Assert.True(Shown("r4_" & name) AndAlso Not Shown("r0_" & name))
        SetText(grid, 1, "Browser")
        Assert.Equal("Please enter required field - Language", SubmitAlert())
        Field("x1_LanguageID").FindElement(By.CssSelector("option[value='1']")).Click()
        ' One submit for each extra required field, each raising its message before that field is
        ' filled; Sort gets "x" so that the integer check comes next.
        For Each extra As KeyValuePair(Of String, String) In grid.Extra
            Assert.Equal("Please enter required field - " & grid.Required(2), SubmitAlert())
            Field("x1_" & extra.Key).SendKeys(If(extra.Key = "Sort", "x", extra.Value))
        Next
        If grid.Extra.ContainsKey("Sort") Then
            Assert.Equal("Incorrect integer - Sort", SubmitAlert())
            ' Clear first, since SendKeys would append: "x" then "5" would make "x5".
            Field("x1_Sort").Clear()
            Field("x1_Sort").SendKeys("5")
        End If
        Dim editor As String = {"Description", "Details", "Answer"}.FirstOrDefault(Function(f) Driver.PageSource.Contains("name=""x1_" & f & """"))
        ' The editor's content is set through the CKEDITOR script object.
        If editor IsNot Nothing Then Driver.ExecuteScript("CKEDITOR.instances['x1_" & editor & "'].setData('<p>Rich text</p>');")
        Driver.FindElement(By.CssSelector("button[type=submit]")).Click()
        ' The second submit passes the checks; the implicit wait holds until the confirm page
        ' shows its button.
        Dim confirm As IWebElement = Driver.FindElement(By.CssSelector("button[value=confirm]"))
        Assert.Contains("<div>Browser</div>", Driver.PageSource)
        ' Row 2 was left blank, so the confirm page leaves it out.
        Assert.DoesNotContain("name=""x2_" & grid.TextField & """", Driver.PageSource)
        confirm.Click()
        Assert.Equal("Add succeeded", Driver.FindElement(By.ClassName("ewMessage")).Text)
        Dim view As String = ViewGrid(grid, master)
        Assert.Equal(1, CountShown(grid, master, "Browser"))
        If editor IsNot Nothing Then Assert.Matches("<div><p>Rich text</p>\s*</div>", view)
    End Sub

    ' Copy shows the record's rows as new rows
    <Theory, MemberData(NameOf(GridTests.AllGrids), MemberType:=GetType(GridTests))>
    Public Sub Copy_ShowsTheRowsAsNewRows(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        AddRows(grid, master, "One", "Two")
        Driver.Navigate().GoToUrl(grid.HostUrl(master, "copy"))
        ' Copy shows the stored rows as rows 1 and 2, each marked "insert", with key_count 2.
        Assert.Equal("Two", Field("x2_" & grid.TextField).GetAttribute("value"))
        Assert.Equal("insert", Field("k2_action").GetAttribute("value"))
        Assert.Equal("2", Field("key_count").GetAttribute("value"))
    End Sub

    ' The rows editable; the delete link hides its row and marks it "delete", or
    ' "insertdelete" for a row added here; saving applies both
    <Theory, MemberData(NameOf(GridTests.AllGrids), MemberType:=GetType(GridTests))>
    Public Sub Edit_DeleteLinkHidesAndMarksTheRow(name As String)
        Dim grid As GridInfo = Grids(name), master As Integer = NewMaster()
        AddRows(grid, master, "Stays", "Goes")
        Driver.Navigate().GoToUrl(grid.HostUrl(master, "edit"))
        Field("x1_" & grid.TextField).SendKeys(" edited")
        ' The link in row 2 is its delete link.
        Driver.FindElement(By.CssSelector("#r2_" & name & " a")).Click()
        Assert.False(Shown("r2_" & name))
        Assert.Equal("delete", Field("k2_action").GetAttribute("value"))
        Driver.FindElement(By.LinkText("Add Blank Row")).Click()
        SetText(grid, 3, "Dropped")
        ' Row 3 was added on this page, so deleting it marks it "insertdelete" and saving stores
        ' nothing for it.
        Driver.FindElement(By.CssSelector("#r3_" & name & " a")).Click()
        Assert.Equal("insertdelete", Field("k3_action").GetAttribute("value"))
        Driver.FindElement(By.CssSelector("button[type=submit]")).Click()
        Driver.FindElement(By.CssSelector("button[value=confirm]")).Click()
        Assert.Equal("Update succeeded", Driver.FindElement(By.ClassName("ewMessage")).Text)
        ' "Stays edited" is the text "Stays" with " edited" appended by SendKeys.
        Assert.Equal({1, 0, 0}, {"Stays edited", "Goes", "Dropped"}.Select(Function(text) CountShown(grid, master, text)))
    End Sub
End Class
