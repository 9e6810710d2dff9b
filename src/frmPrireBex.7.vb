Option Strict On

Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Direct counts (Nm, NeC, Nel, NeK, NeW) are multiplied by a factor, while den, tex and dtex
    ''' are length per mass and are divided into a constant. For example, 20 tex gives 1000 / 20 =
    ''' 50 Nm. A zero input to a division throws, and the catch shows the message. A From/To pair
    ''' with no branch here leaves nResult at 0.
    ''' </summary>
    Private Sub ConvertCounts(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        Dim nResult As Decimal
        Try
            If sTo = "Nm" Then
                If sFrom = "NeC" Then
                    nResult = nValue * 1.6933625269033D
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * 0.604770429145096D
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * 1.12890771405219D
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * 0.516073096593402D
                ElseIf sFrom = "den" Then
                    nResult = CDec(9000) / nValue
                ElseIf sFrom = "tex" Then
                    nResult = CDec(1000) / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = CDec(10000) / nValue
                End If
            ElseIf sTo = "NeC" Then
                If sFrom = "Nm" Then
                    nResult = nValue * 0.590541D
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * 0.357142857142857D
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * 0.666666666666667D
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * 0.304761904761905D
                ElseIf sFrom = "den" Then
                    nResult = 5314.87D / nValue
                ElseIf sFrom = "tex" Then
                    nResult = 590.541D / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = 5905.41D / nValue
                End If
            ElseIf sTo = "Nel" Then
                If sFrom = "Nm" Then
                    nResult = nValue * 1.65352D
                ElseIf sFrom = "NeC" Then
                    nResult = nValue * 2.8D
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * 1.86666766222275D
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * 0.853329692459979D
                ElseIf sFrom = "den" Then
                    nResult = 14881.6D / nValue
                ElseIf sFrom = "tex" Then
                    nResult = 1653.52D / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = 16535.2D / nValue
                End If
            ElseIf sTo = "NeK" Then
                If sFrom = "Nm" Then
                    nResult = nValue * 0.885812D
                ElseIf sFrom = "NeC" Then
                    nResult = nValue * 1.5D
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * 0.535714D
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * 0.457142857142857D
                ElseIf sFrom = "den" Then
                    nResult = 7972.31D / nValue
                ElseIf sFrom = "tex" Then
                    nResult = 885.812D / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = 8858.12D / nValue
                End If
            ElseIf sTo = "NeW" Then
                If sFrom = "Nm" Then
                    nResult = nValue * 1.93771D
                ElseIf sFrom = "NeC" Then
                    nResult = nValue * 3.28125D
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * 1.17188D
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * 2.1875D
                ElseIf sFrom = "den" Then
                    nResult = 17439.4D / nValue
                ElseIf sFrom = "tex" Then
                    nResult = 1937.71D / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = 19377.1D / nValue
                End If
            ElseIf sTo = "den" Then
                If sFrom = "Nm" Then
                    nResult = CDec(9000) / nValue
                ElseIf sFrom = "NeC" Then
                    nResult = 5314.87D / nValue
                ElseIf sFrom = "Nel" Then
                    nResult = 14881.6D / nValue
                ElseIf sFrom = "NeK" Then
                    nResult = 7972.31D / nValue
                ElseIf sFrom = "NeW" Then
                    nResult = 17439.4D / nValue
                ElseIf sFrom = "tex" Then
                    nResult = nValue * 9
                ElseIf sFrom = "dtex" Then
                    nResult = nValue * 0.9D
                End If
            ElseIf sTo = "tex" Then
                If sFrom = "Nm" Then
                    nResult = CDec(1000) / nValue
                ElseIf sFrom = "NeC" Then
                    nResult = 590.541D / nValue
                ElseIf sFrom = "Nel" Then
                    nResult = 1653.52D / nValue
                ElseIf sFrom = "NeK" Then
                    nResult = 885.812D / nValue
                ElseIf sFrom = "NeW" Then
                    nResult = 1937.71D / nValue
                ElseIf sFrom = "den" Then
                    nResult = nValue * 0.111111111111111D
                ElseIf sFrom = "dtex" Then
                    nResult = nValue * 0.1D
                End If
            ElseIf sTo = "dtex" Then
                If sFrom = "Nm" Then
                    nResult = CDec(10000) / nValue
                ElseIf sFrom = "NeC" Then
                    nResult = 5905.41D / nValue
                ElseIf sFrom = "Nel" Then
                    nResult = 16535.2D / nValue
                ElseIf sFrom = "NeK" Then
                    nResult = 8858.12D / nValue
                ElseIf sFrom = "NeW" Then
                    nResult = 19377.1D / nValue
                ElseIf sFrom = "den" Then
                    nResult = nValue * 1.11111111111111D
                ElseIf sFrom = "tex" Then
                    nResult = CDec(nValue * 10)
                End If
            End If
            ' The comparison is done as Double. When RoundupOutput leaves the value unchanged, the
            ' plain Double form is shown instead.
            If CDbl(RoundupOutput(nResult)) = CDbl(nResult) Then
                lblDisplay.Text = CStr(CDbl(nResult))
            Else
                lblDisplay.Text = CStr(RoundupOutput(nResult))
            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btnAC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAC.Click
        Try
            ' DisplayError shrinks the font to 8.25 italic, so the normal 14 bold font is restored
            ' only when leaving the error state.
            If lblDisplay.ForeColor = Color.Red Then
                Dim lblFont As New Font(lblDisplay.Font.FontFamily, 14, FontStyle.Bold)
                lblDisplay.Font = lblFont
                lblDisplay.ForeColor = Color.Black
            End If
            ' This must run before sCurrentGroup is cleared, because it is passed the group that
            ' is still highlighted.
            RemoveWhiteColor(sCurrentGroup)
            sCurrentGroup = ""
            sFormula = ""
            lblDisplay.Text = "0"
            Var1 = 0
            var2 = 0
            [Operator] = ""
            period = False
            bCloseBracket = False
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btnRoundOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRoundOff.Click
        Dim sTemp As Integer
        Try
            'If length < 1 then exit
            If Not (lblDisplay.Text = "0") And Not (lblDisplay.Text.Length = 0) And Not (lblDisplay.ForeColor = Color.Red) And [Operator] = "" Then
                If InStr(lblDisplay.Text, ".", CompareMethod.Text) <> 0 Then
                    ' Val always reads "." as the decimal point, whatever the culture. The exact
                    ' value is kept so a second press can bring it back.
                    RoundOff = CDec(Val(Trim(lblDisplay.Text)))
                    ' CInt rounds half to even, so 2.5 gives 2. The difference test below then
                    ' lifts it to 3, and 3.5 already gives 4 with a difference of -0.5. Values
                    ' past the Integer range overflow into the catch.
                    sTemp = CInt(RoundOff)
                    If CDbl(RoundOff - sTemp) >= 0.5 Then
                        sTemp = sTemp + 1 'round off to nearest 1
                    Else
                        sTemp = sTemp
                    End If
                    lblDisplay.Text = CStr(sTemp)

                Else
                    'Recall stored value
                    If RoundOff <> 0 Then
                        lblDisplay.Text = CStr(RoundOff)
                        RoundOff = 0
                    End If
                End If
                ' The button colour marks which state the display is in. Any other colour is left
                ' unchanged.
                If btnRoundOff.BackColor = RoundOffColor Then
                    btnRoundOff.BackColor = Color.White
                ElseIf btnRoundOff.BackColor = System.Drawing.Color.White Then
                    btnRoundOff.BackColor = RoundOffColor
                End If
                Status = True
            End If
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub btnHelp_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnHelp.Click
        Try
            ' For any other language value, no help is shown.
            If sAppLanguage = "English" Then
                frmHelp.ShowDialog(Me)
            ElseIf sAppLanguage = "Chinese" Then
                frmChineseHelp.ShowDialog(Me)
            End If
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Exceptions are swallowed because this is called from catch blocks, where a new throw would
    ''' escape the event handler.
    ''' </summary>
    Private Sub DisplayError(ByVal sError As String)
        Try
            Dim lblFont As New Font(lblDisplay.Font.FontFamily, 8.25F, FontStyle.Bold Or FontStyle.Italic)
            lblDisplay.Font = lblFont
            lblDisplay.ForeColor = System.Drawing.Color.Red
            lblDisplay.Text = ("" & Trim(sError))
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PrireBex_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        Try
            ' Scaling applies only when both sides are at least the original size. Otherwise both
            ' factors fall back to 1 and the form returns to 353 x 530. For example, a width of
            ' 706 gives an X factor of 2.
            If Me.Width >= OrgFormWidth And Me.Height >= OrgFormHeight Then
                nFormXScaleFactor = Me.Width / OrgFormWidth
                nFormYScaleFactor = Me.Height / OrgFormHeight
            Else
                nFormXScaleFactor = 1
                nFormYScaleFactor = 1
            End If
            ' Controls are moved first, because the new form size below is taken from their new
            ' positions.
            Call DynamicallyResizeRelocateAllContents()
            If nFormXScaleFactor <> 1 Then
                ' The width is trimmed to the right edge of btnNel plus a scaled 12-pixel margin.
                Me.Width = CInt(btnNel.Location.X + btnNel.Size.Width + (12 * nFormXScaleFactor))
            Else
                Me.Width = CInt(OrgFormWidth)
            End If
            If nFormYScaleFactor <> 1 Then
                ' The height is trimmed to the top of btnAC plus a scaled 63 pixels.
                Me.Height = CInt(btnAC.Location.Y + (63 * nFormYScaleFactor))
            Else
                Me.Height = CInt(OrgFormHeight)
            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
End Class
