Public Class LanguageTests
    Inherits FormFixture

    <Fact>
    Public Sub ChineseIsRememberedAtTheNextStart()
        Form.mnuLanguage.SelectedIndex = 2
        Form.Close()
        Assert.Contains("Language=Chinese", IO.File.ReadAllText(SettingsFile))
        Form = ShowForm()
        Assert.Equal(2, Form.mnuLanguage.SelectedIndex)
        Assert.Equal("编辑", Form.mnuEdit.Text)
        Assert.False(IsError)
    End Sub

    <Fact>
    Public Sub WithoutASettingsFileTheFormStartsInEnglish()
        Form.Close()
        IO.File.Delete(SettingsFile)
        Form = ShowForm()
        Assert.Equal(1, Form.mnuLanguage.SelectedIndex)
        Assert.Equal("Edit", Form.mnuEdit.Text)
    End Sub
End Class
