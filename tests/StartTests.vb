Public Class StartTests
    Inherits FormFixture

    <Fact>
    Public Sub StartShowsEveryKeyAndZero()
        Dim keys = Form.Controls.OfType(Of Button)().ToList()
        Assert.Equal(61, keys.Count)
        Assert.True(keys.All(Function(k) k.Visible AndAlso k.Text <> ""))
        Assert.Contains(Form.btnInch, keys)
        Assert.Equal("0", Display)
        Assert.False(IsError)
    End Sub
End Class
