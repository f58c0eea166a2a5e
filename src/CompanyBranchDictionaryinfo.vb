' The texts of a CompanyBranch record, per language
Public Class cCompanyBranchDictionary
    Inherits cDictionaryTable
    Public BranchID, zName, Address, UserID_Add, Date_Add, UserID_Edit, Date_Edit As cField

    Public Sub New()
        MyBase.New("CompanyBranchDictionary", "BranchID", "SELECT BranchID, Name FROM CompanyBranch")
        BranchID = MasterKey
        ' Unlike the other fields, this one is added with two names; cGrid reads record columns by
        ' FldName and posted x_ and o_ inputs by FldVar, so the two may differ.
        zName = AddText("zName", "Name")
        Address = AddText("Address")
        UserID_Add = AddField("UserID_Add")
        Date_Add = AddDate("Date_Add")
        UserID_Edit = AddField("UserID_Edit")
        Date_Edit = AddDate("Date_Edit")
    End Sub
End Class

Public Class cCompanyBranchDictionary_grid
    Inherits cGrid

    Public Sub New(page As AspNetMaker9_Travel_System_Centralized)
        MyBase.New(page, New cCompanyBranchDictionary)
        ' Storing the table on the page makes the compiled page and the grid work on the same
        ' table object.
        page.CompanyBranchDictionary = Table
    End Sub
End Class
