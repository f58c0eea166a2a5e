' The texts of a CompanyFAQ record, per language
Public Class cCompanyFAQDictionary
    Inherits cDictionaryTable
    Public FAQID, Question, Answer As cField

    Public Sub New()
        MyBase.New("CompanyFAQDictionary", "FAQID", "SELECT FAQID, Question FROM CompanyFAQ")
        ' FAQID is the master key, so Page_Main fills it from the query string and
        ' LoadDefaultValues copies it into each new row.
        FAQID = MasterKey
        Question = AddText("Question")
        Answer = AddText("Answer")
        Answer.IsHtml = True
    End Sub
End Class

Public Class cCompanyFAQDictionary_grid
    Inherits cGrid

    Public Sub New(page As AspNetMaker9_Travel_System_Centralized)
        MyBase.New(page, New cCompanyFAQDictionary)
        ' The grid's new Table object is also stored on the page, where the compiled page reaches
        ' it.
        page.CompanyFAQDictionary = Table
    End Sub
End Class

Partial Public Class CompanyFAQDictionarygrid
    Public CompanyFAQDictionary_grid As cCompanyFAQDictionary_grid
End Class
