' Runs the calculator's conversion, clear, round-off toggle, help, error display and resize
' handling, all centred on lblDisplay. A red ForeColor on lblDisplay marks an error message:
' DisplayError sets it, btnAC_Click clears it, and btnRoundOff_Click refuses to act while it is
' set. ConvertCounts writes its result to lblDisplay, and btnRoundOff_Click then reads that text
' back as a number. The RoundOff field carries the unrounded value between two presses of
' btnRoundOff, so a second press can recall it.
Option Strict On

Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Picks a factor by the target unit first, then by the source unit. Between den, tex and dtex,
    ''' and among the other units, the value is multiplied by a factor. Across the two groups a
    ''' constant is divided by the value, so nValue = 0 raises a divide-by-zero exception and the
    ''' error text is shown. A pair that matches no branch, including sFrom equal to sTo, leaves
    ''' nResult at its default of 0 and displays "0".
    ''' </summary>
    Private Sub ConvertCounts(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        Dim nResult As Decimal
        Try
            If sTo = "Nm" Then
                If sFrom = "NeC" Then
                    nResult = nValue * Nec_to_Nm
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * Nel_to_Nm
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * Nek_to_Nm
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * NeW_to_Nm
                ElseIf sFrom = "den" Then
                    nResult = Den_to_Nm / nValue
                ElseIf sFrom = "tex" Then
                    nResult = tex_to_Nm / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = dtex_to_Nm / nValue
                End If
            ElseIf sTo = "NeC" Then
                If sFrom = "Nm" Then
                    nResult = nValue * Nm_to_Nec
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * Nel_to_Nec
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * Nek_to_Nec
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * NeW_to_Nec
                ElseIf sFrom = "den" Then
                    nResult = Den_to_Nec / nValue
                ElseIf sFrom = "tex" Then
                    nResult = tex_to_Nec / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = dtex_to_Nec / nValue
                End If
            ElseIf sTo = "Nel" Then
                If sFrom = "Nm" Then
                    nResult = nValue * Nm_to_Nel
                ElseIf sFrom = "NeC" Then
                    nResult = nValue * Nec_to_Nel
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * Nek_to_Nel
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * NeW_to_Nel
                ElseIf sFrom = "den" Then
                    nResult = Den_to_Nel / nValue
                ElseIf sFrom = "tex" Then
                    nResult = tex_to_Nel / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = dtex_to_Nel / nValue
                End If
            ElseIf sTo = "NeK" Then
                If sFrom = "Nm" Then
                    nResult = nValue * Nm_to_NeK
                ElseIf sFrom = "NeC" Then
                    nResult = nValue * Nec_to_NeK
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * Nel_to_NeK
                ElseIf sFrom = "NeW" Then
                    nResult = nValue * NeW_to_Nek
                ElseIf sFrom = "den" Then
                    nResult = Den_to_Nek / nValue
                ElseIf sFrom = "tex" Then
                    nResult = tex_to_Nek / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = dtex_to_Nek / nValue
                End If
            ElseIf sTo = "NeW" Then
                If sFrom = "Nm" Then
                    nResult = nValue * Nm_to_NeW
                ElseIf sFrom = "NeC" Then
                    nResult = nValue * Nec_to_NeW
                ElseIf sFrom = "Nel" Then
                    nResult = nValue * Nel_to_NeW
                ElseIf sFrom = "NeK" Then
                    nResult = nValue * Nek_to_NeW
                ElseIf sFrom = "den" Then
                    nResult = Den_to_NeW / nValue
                ElseIf sFrom = "tex" Then
                    nResult = tex_to_NeW / nValue
                ElseIf sFrom = "dtex" Then
                    nResult = dtex_to_NeW / nValue
                End If
            ElseIf sTo = "den" Then
                If sFrom = "Nm" Then
                    nResult = Nm_to_den / nValue
                ElseIf sFrom = "NeC" Then
                    nResult = Nec_to_den / nValue
                ElseIf sFrom = "Nel" Then
                    nResult = Nel_to_den / nValue
                ElseIf sFrom = "NeK" Then
                    nResult = Nek_to_den / nValue
                ElseIf sFrom = "NeW" Then
                    nResult = NeW_to_den / nValue
                ElseIf sFrom = "tex" Then
                    nResult = nValue * tex_to_den
                ElseIf sFrom = "dtex" Then
                    nResult = nValue * dtex_to_den
                End If
            ElseIf sTo = "tex" Then
                If sFrom = "Nm" Then
                    nResult = Nm_to_tex / nValue
                ElseIf sFrom = "NeC" Then
                    nResult = Nec_to_tex / nValue
                ElseIf sFrom = "Nel" Then
                    nResult = Nel_to_tex / nValue
                ElseIf sFrom = "NeK" Then
                    nResult = Nek_to_tex / nValue
                ElseIf sFrom = "NeW" Then
                    nResult = NeW_to_tex / nValue
                ElseIf sFrom = "den" Then
                    nResult = nValue * Den_to_tex
                ElseIf sFrom = "dtex" Then
                    nResult = nValue * dtex_to_tex
                End If
            ElseIf sTo = "dtex" Then
                If sFrom = "Nm" Then
                    nResult = Nm_to_dtex / nValue
                ElseIf sFrom = "NeC" Then
                    nResult = Nec_to_dtex / nValue
                ElseIf sFrom = "Nel" Then
                    nResult = Nel_to_dtex / nValue
                ElseIf sFrom = "NeK" Then
                    nResult = Nek_to_dtex / nValue
                ElseIf sFrom = "NeW" Then
                    nResult = NeW_to_dtex / nValue
                ElseIf sFrom = "den" Then
                    nResult = nValue * Den_to_dtex
                ElseIf sFrom = "tex" Then
                    nResult = nValue * tex_to_dtex
                End If
            End If
            ' If RoundupOutput's value equals the raw result once both are turned into Double, the
            ' plain Double form of the result is shown; otherwise RoundupOutput's value is shown.
            If CDbl(RoundupOutput(nResult)) = CDbl(nResult) Then
                lblDisplay.Text = CStr(CDbl(nResult))
            Else
                lblDisplay.Text = CStr(RoundupOutput(nResult))
            End If
        Catch ex As Exception
            ' Any failure, such as division by zero, becomes the red error text instead of a
            ' result.
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the calculator to "0" and clears the pending operator, both operands, the
    ''' decimal-point flag and the bracket flag.
    ''' </summary>
    Private Sub btnAC_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAC.Click
        Try
            ' Undoes DisplayError's small italic red style. Without this, later results would keep
            ' that style.
            If lblDisplay.ForeColor = Color.Red Then
                lblDisplay.Font = New Font(lblDisplay.Font.FontFamily, 14, FontStyle.Bold)
                lblDisplay.ForeColor = Color.Black
            End If
            ' Must run before sCurrentGroup is emptied, because it takes the current group as its
            ' argument.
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

    ''' <summary>
    ''' The first press rounds a decimal display to a whole number and keeps the original in
    ''' RoundOff. A second press, which now sees no ".", restores that value and resets RoundOff to
    ''' 0. The button's colour flips between RoundOffColor and White each time the guard passes.
    ''' </summary>
    Private Sub btnRoundOff_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRoundOff.Click
        Dim nRounded As Integer
        Try
            'If length < 1 then exit
            If Not (lblDisplay.Text = "0") And Not (lblDisplay.Text.Length = 0) And Not (lblDisplay.ForeColor = Color.Red) And [Operator] = "" Then
                If InStr(lblDisplay.Text, ".", CompareMethod.Text) <> 0 Then
                    RoundOff = CDec(Val(Trim(lblDisplay.Text)))
                    ' CInt rounds halves to the even number, so the check below raises true
                    ' halves. For example, 2.5 gives 2, the difference is 0.5, and the result
                    ' becomes 3. For 3.5, CInt gives 4, the difference is -0.5, and the result
                    ' stays 4. For 2.7, CInt gives 3, the difference is -0.3, and the result stays
                    ' 3.
                    nRounded = CInt(RoundOff)
                    If CDbl(RoundOff - nRounded) >= 0.5 Then
                        nRounded = nRounded + 1 'round off to nearest 1
                    End If
                    lblDisplay.Text = CStr(nRounded)

                Else
                    'Recall stored value
                    If RoundOff <> 0 Then
                        lblDisplay.Text = CStr(RoundOff)
                        RoundOff = 0
                    End If
                End If
                ' A colour other than these two is left unchanged.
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
            ' Any sAppLanguage other than these two opens no help window.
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
    ''' Shows the message in a smaller bold italic red font, which btnAC_Click later reverses. Its
    ''' own exceptions are swallowed, so a failure here cannot call back into the error path.
    ''' </summary>
    Private Sub DisplayError(ByVal sError As String)
        Try
            lblDisplay.Font = New Font(lblDisplay.Font.FontFamily, 8.25F, FontStyle.Bold Or FontStyle.Italic)
            lblDisplay.ForeColor = System.Drawing.Color.Red
            lblDisplay.Text = Trim(sError)
        Catch ex As Exception
        End Try
    End Sub

    Private Sub PrireBex_ResizeEnd(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ResizeEnd
        Try
            ' Scaling applies only when both width and height are at least the original size. If
            ' either one shrinks, both factors return to 1 and the form snaps back to its original
            ' size. For example, an original width of 300 dragged to 450 gives an X factor of 1.5.
            If Me.Width >= OrgFormWidth And Me.Height >= OrgFormHeight Then
                nFormXScaleFactor = Me.Width / OrgFormWidth
                nFormYScaleFactor = Me.Height / OrgFormHeight
            Else
                nFormXScaleFactor = 1
                nFormYScaleFactor = 1
            End If
            ' Lays out the controls with the new factors first, because the fitted size below is
            ' measured from the moved buttons.
            Call DynamicallyResizeRelocateAllContents()
            If nFormXScaleFactor <> 1 Then
                ' Fits the width to btnNel's right edge plus a 12-pixel margin scaled by the X
                ' factor.
                Me.Width = CInt(btnNel.Location.X + btnNel.Size.Width + (12 * nFormXScaleFactor))
            Else
                Me.Width = CInt(OrgFormWidth)
            End If
            If nFormYScaleFactor <> 1 Then
                ' Fits the height to btnAC's top plus 63 pixels scaled by the Y factor.
                Me.Height = CInt(btnAC.Location.Y + (63 * nFormYScaleFactor))
            Else
                Me.Height = CInt(OrgFormHeight)
            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
End Class
