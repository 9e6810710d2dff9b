''' <summary>
''' Each test gets a shown frmPrireBex and presses its keys by caption, as a user does. Closing the
''' form saves the language, so the settings file is removed again afterwards.
''' </summary>
Public MustInherit Class FormFixture
    Implements IDisposable

    Friend Shared ReadOnly SettingsFile As String = Application.StartupPath & "\RCLangSet.ini"
    Friend Form As frmPrireBex = ShowForm()

    Friend Shared Function ShowForm() As frmPrireBex
        Dim shown As New frmPrireBex
        shown.Show()
        Application.DoEvents()
        Return shown
    End Function

    ''' <summary>Clicks the keys whose captions are given, separated by spaces.</summary>
    Friend Sub Press(ByVal captions As String)
        For Each caption As String In captions.Split(" "c)
            Dim key As Button = Form.Controls.OfType(Of Button)().Single(Function(b) b.Text = caption)
            key.PerformClick()
        Next
        Application.DoEvents()
    End Sub

    Friend ReadOnly Property Display As String
        Get
            Return Form.lblDisplay.Text
        End Get
    End Property

    Friend ReadOnly Property IsError As Boolean
        Get
            Return Form.lblDisplay.ForeColor = Drawing.Color.Red
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
        IO.File.Delete(SettingsFile)
    End Sub
End Class
