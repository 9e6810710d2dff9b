Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' Uses the default frmPrireBex instance as the form the application opens with.
            Me.MainForm = Global.PrireBex.frmPrireBex
        End Sub
    End Class
End Namespace
