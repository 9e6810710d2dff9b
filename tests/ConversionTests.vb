Public Class ConversionTests
    Inherits FormFixture

    <Theory>
    <InlineData("inch 1 0 cm", "25.4")>
    <InlineData("oz 3 2 lb", "2")>
    <InlineData("bar 2 Pa", "200000")>
    <InlineData("°F 2 1 2 °C", "100")>
    <InlineData("gf/tex 1 0 cN/tex", "9.807")>
    <InlineData("tpi 1 0 tpm", "393.700787401575")>
    <InlineData("αe 4 αm", "121")>
    <InlineData("tex 2 0 Nm", "50")>
    Public Sub ConvertsWithinEachGroup(ByVal keys As String, ByVal expected As String)
        Press(keys)
        Assert.Equal(expected, Display)
    End Sub

    <Fact>
    Public Sub ChosenUnitTurnsWhiteAndTheNextOneTakesOver()
        Press("kg 1 gr")
        Assert.Equal("1000", Display)
        Assert.True(Form.btnkg.Enabled)
        Assert.Equal(Drawing.Color.White, Form.btngr.BackColor)
        Assert.False(Form.btngr.Enabled)
        Press("lb")
        Assert.Equal("2.20462262184878", Display)
        ' A shown fraction is read back whole where the user's culture writes a decimal comma.
        Dim userCulture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        Try
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
            Form.Dispose()
            Form = ShowForm()
            Press("lb 1 kg oz")
            Assert.Equal("16", Display)
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = userCulture
        End Try
    End Sub

    <Fact>
    Public Sub AnotherGroupGivesTheCrossGroupErrorUntilCOrAC()
        Press("inch 5 kg")
        Assert.True(IsError)
        Press("C")
        Assert.False(IsError)
        Assert.Equal("0", Display)
        Press("5 kg")
        Assert.True(IsError)
        Press("AC kg")
        Assert.False(IsError)
        Assert.False(Form.btnkg.Enabled)
    End Sub

    <Fact>
    Public Sub ACGivesTheChosenUnitItsGroupColourBack()
        Press("den")
        Assert.Equal(Drawing.Color.White, Form.btnden.BackColor)
        Press("AC")
        Assert.True(Form.btnden.Enabled)
        Assert.Equal(Form.btnNm.BackColor, Form.btnden.BackColor)
    End Sub

    <Fact>
    Public Sub RoundOffRoundsAndASecondPressBringsTheExactValueBack()
        Press("2 . 5")
        Form.btnRoundOff.PerformClick()
        Assert.Equal("3", Display)
        Form.btnRoundOff.PerformClick()
        Assert.Equal("2.5", Display)
        Press("AC 3 . 4 9")
        Form.btnRoundOff.PerformClick()
        Assert.Equal("3", Display)
    End Sub

    <Fact>
    Public Sub ResizeKeyBringsBackTheDesignLayout()
        Form.Size = New Drawing.Size(706, 1060)
        GetType(Form).GetMethod("OnResizeEnd", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Form, {EventArgs.Empty})
        Assert.Equal(New Drawing.Point(8, 280), Form.btnInch.Location)
        Assert.Equal(New Drawing.Size(166, 50), Form.btnInch.Size)
        Form.btnResize.PerformClick()
        Assert.Equal(New Drawing.Size(353, 530), Form.Size)
        Assert.Equal(New Drawing.Point(4, 140), Form.btnInch.Location)
        Assert.Equal(New Drawing.Point(208, 464), Form.btnNumPeriod.Location)
    End Sub
End Class
