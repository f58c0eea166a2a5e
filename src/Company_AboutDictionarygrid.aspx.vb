' Page_Load builds the grid page object, saves the current page as MasterPage, makes the grid
' current, then runs Page_Init and Page_Main; Page_Unload disposes the grid and restores the saved
' page.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Public Class Company_AboutDictionarygrid
    Inherits AspNetMaker9_Travel_System_Centralized

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Page Init
        Company_AboutDictionary_grid = New cCompany_AboutDictionary_grid(Me)
        ' Save before overwriting CurrentPage, or unload could not restore it.
        MasterPage = CurrentPage
        CurrentPage = Company_AboutDictionary_grid
        Company_AboutDictionary_grid.Page_Init()

        ' Page Main
        Response.Buffer = True
        ' Runs only after Page_Init.
        Company_AboutDictionary_grid.Page_Main()
    End Sub

    Protected Sub Page_Unload(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Unload
        If Company_AboutDictionary_grid IsNot Nothing Then
            Company_AboutDictionary_grid.Dispose()
        End If
        CurrentPage = MasterPage
    End Sub

End Class
