Imports SellaVia

Public Class SettingTests

    <Fact>
    Public Sub ValueSurvivesSaveAndANewLoad()
        Setting.Load("", "Default")
        Setting.SetValue("frmListing", "Width", "812")
        Setting.SetValue("ProductKey", "AnswerKey", "REQ-1", "ANS-1")
        Setting.Save()
        Setting.SetValue("frmListing", "Width", "100")
        Setting.Load()
        Assert.Equal("812", Setting.GetValue("frmListing", "Width", "0"))
        Assert.Equal("ANS-1", Setting.GetValue("ProductKey", "AnswerKey/REQ-1", ""))
        Assert.Equal("rbStandard", Setting.GetValue("Options", "NeverSet", "rbStandard"))
    End Sub

End Class
