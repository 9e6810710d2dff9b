Public Class HelpTests
    Inherits FormFixture

    ''' <summary>Clicks the key, then closes the help window it opened and returns it.</summary>
    Private Function HelpShownBy(ByVal key As Button) As Form
        Dim shown As Form = Nothing
        Form.BeginInvoke(New MethodInvoker(Sub()
                                               shown = Application.OpenForms.OfType(Of frmHelp)().Single()
                                               shown.Close()
                                           End Sub))
        key.PerformClick()
        Return shown
    End Function

    <Fact>
    Public Sub HelpKeyOpensTheHelpOfTheChosenLanguage()
        Assert.IsType(Of frmHelp)(HelpShownBy(Form.btnHelp))
        Form.mnuLanguage.SelectedIndex = 2
        Assert.IsType(Of frmChineseHelp)(HelpShownBy(Form.btnHelp))
    End Sub

    <Fact>
    Public Sub LanguageBoxSwitchesTheCaptions()
        Form.mnuLanguage.SelectedIndex = 2
        Assert.Equal("四舍五入", Form.btnRoundOff.Text)
        Assert.Equal("视图", Form.mnuView.Text)
        Form.mnuLanguage.SelectedIndex = 1
        Assert.Equal("Round off", Form.btnRoundOff.Text)
        Assert.Equal("View", Form.mnuView.Text)
    End Sub
End Class
