''' <summary>
''' Runs the branch dictionary grid for one request: Page_Load makes it the current page, keeping
''' the previous one as MasterPage, then initializes and runs it; Page_Unload disposes it and
''' restores the previous page.
''' </summary>
Public Class CompanyBranchDictionarygrid
	Inherits AspNetMaker9_Travel_System_Centralized
    Public CompanyBranchDictionary_grid As cCompanyBranchDictionary_grid
    '
    ' Page Load event
    '
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        CompanyBranchDictionary_grid = New cCompanyBranchDictionary_grid(Me)
        ' Saved before CurrentPage changes, so that Page_Unload can restore it and Page_Init can
        ' find a hosting DictionaryGridHost in it.
        MasterPage = CurrentPage
        CurrentPage = CompanyBranchDictionary_grid
        CompanyBranchDictionary_grid.Page_Init()
        ' Buffer Response
        Response.Buffer = True
        CompanyBranchDictionary_grid.Page_Main()
    End Sub

    '
    ' Page Unload event
    '
    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs)
        If Not CompanyBranchDictionary_grid Is Nothing Then CompanyBranchDictionary_grid.Dispose()
        CurrentPage = MasterPage
    End Sub
End Class
