' The texts of a Company_About record, per language
Public Class cCompany_AboutDictionary
    Inherits cDictionaryTable
    Public AboutID, Title, Description As cField

    Public Sub New()
        MyBase.New("Company_AboutDictionary", "AboutID", "SELECT AboutID, Title FROM Company_About")
        ' AboutID is the master key; the host's mode links keep it in the query string, so each
        ' request loads the rows of the same About record.
        AboutID = MasterKey
        Title = AddText("Title")
        Description = AddText("Description")
        Description.IsHtml = True
    End Sub
End Class

Public Class cCompany_AboutDictionary_grid
    Inherits cGrid

    Public Sub New(page As AspNetMaker9_Travel_System_Centralized)
        ' The new table object becomes both the grid's Table and the page's
        ' Company_AboutDictionary.
        MyBase.New(page, New cCompany_AboutDictionary)
        page.Company_AboutDictionary = Table
    End Sub
End Class

Partial Public Class Company_AboutDictionarygrid
    Public Company_AboutDictionary_grid As cCompany_AboutDictionary_grid
End Class
