' The texts of a branch contact (ContactID), per language
Public Class cCompanyBranchContactDictionary
    Inherits cDictionaryTable
    Public ContactID, Title, Details, Sort, Show, UserID_Add, Date_Add, UserID_Edit, Date_Edit As cField

    Public Sub New()
        ' Unlike the other dictionary tables, this one passes Nothing where they pass a query on
        ' their master table.
        MyBase.New("CompanyBranchContactDictionary", "ContactID", Nothing)
        ' ContactID is the base's MasterKey, so LoadDefaultValues gives each new row the ContactID
        ' that Page_Main read from the query string.
        ContactID = MasterKey
        Title = AddText("Title")
        Details = AddText("Details")
        Details.IsHtml = True
        Sort = AddText("Sort")
        ' The message is built once, from the caption Sort already has at this point; if
        ' language.txt lacks IncorrectInteger, Phrase returns that key itself.
        Sort.FldErrMsg = AspNetMaker9_Travel_System_Centralized.Language.Phrase("IncorrectInteger") & " - " & Sort.FldCaption
        Show = AddText("Show")
        Show.IsCheckbox = True
        UserID_Add = AddField("UserID_Add")
        Date_Add = AddDate("Date_Add")
        UserID_Edit = AddField("UserID_Edit")
        Date_Edit = AddDate("Date_Edit")
    End Sub
End Class

Public Class cCompanyBranchContactDictionary_grid
    Inherits cGrid

    Public Sub New(page As AspNetMaker9_Travel_System_Centralized)
        MyBase.New(page, New cCompanyBranchContactDictionary)
        page.CompanyBranchContactDictionary = Table
    End Sub
End Class
