''' <summary>
''' Runs a grid object for each request: Page_Load swaps it in as CurrentPage, then runs Page_Init
''' and Page_Main, and Page_Unload disposes it and puts the saved page back.
''' </summary>
Public Class CompanyBranchContactDictionarygrid
	Inherits AspNetMaker9_Travel_System_Centralized
    Public CompanyBranchContactDictionary_grid As cCompanyBranchContactDictionary_grid
    '
    ' Page Load event
    '
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        CompanyBranchContactDictionary_grid = New cCompanyBranchContactDictionary_grid(Me)
        ' The outer page must be saved before CurrentPage is replaced, or Page_Unload cannot
        ' restore it.
        MasterPage = CurrentPage
        CurrentPage = CompanyBranchContactDictionary_grid
        CompanyBranchContactDictionary_grid.Page_Init()
        ' Buffer Response
        Response.Buffer = True
        CompanyBranchContactDictionary_grid.Page_Main()
    End Sub

    '
    ' Page Unload event
    '
    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs)
        ' The object is still Nothing if Page_Load never created it.
        If Not CompanyBranchContactDictionary_grid Is Nothing Then CompanyBranchContactDictionary_grid.Dispose()
        CurrentPage = MasterPage
    End Sub
End Class
