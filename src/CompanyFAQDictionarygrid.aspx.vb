' On load, builds a cCompanyFAQDictionary_grid for this page, saves the shared CurrentPage in
' MasterPage and makes the grid current, then calls its Page_Init, turns on response buffering and
' calls Page_Main. On unload it disposes the grid if one exists and restores the saved page as
' CurrentPage.
Partial Class CompanyFAQDictionarygrid
    Inherits AspNetMaker9_Travel_System_Centralized

#Region "Page Class"

    '
    ' Page Load event
    '
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        CompanyFAQDictionary_grid = New cCompanyFAQDictionary_grid(Me)
        AspNetMaker9_Travel_System_Centralized.MasterPage = AspNetMaker9_Travel_System_Centralized.CurrentPage
        AspNetMaker9_Travel_System_Centralized.CurrentPage = CompanyFAQDictionary_grid
        CompanyFAQDictionary_grid.Page_Init()
        Response.Buffer = True
        CompanyFAQDictionary_grid.Page_Main()
    End Sub

    '
    ' Page Unload event
    '
    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs)
        If CompanyFAQDictionary_grid IsNot Nothing Then
            CompanyFAQDictionary_grid.Dispose()
        End If
        AspNetMaker9_Travel_System_Centralized.CurrentPage = AspNetMaker9_Travel_System_Centralized.MasterPage
    End Sub

#End Region

End Class
