Option Explicit On
Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

    Private Sub btnCalculate_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnCalculate.Click

        Try

            ' = does nothing with an empty formula, an empty display, or while the red error state
            ' lasts. A single number entered without an operator is left as it is.
            If (sFormula <> "" AndAlso lblDisplay.Text.Length <> 0) AndAlso lblDisplay.ForeColor <> Color.Red Then

                ' With a pending bracket, the display value is closed inside it. With Status True
                ' only the ")" is added, because the value is already in the formula.
                If bCloseBracket Then
                    If Status Then
                        sFormula = sFormula & ")"
                    Else
                        sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & "))"
                    End If
                Else
                    ' When Status is True, the formula already ends in its last operand and is
                    ' evaluated unchanged.
                    If Status Then
                        sFormula = sFormula
                    Else
                        sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ")"
                    End If
                End If

                If sFormula <> "" Then sFormula = ReplaceEwithPower(sFormula) 'Check if sFormula contains "e" and change it with 10 power

                Dim mycalc As New mcCalc
                ' Digit grouping is unchecked only around the evaluation and checked again
                ' afterwards, so its checked state is the same on return. The grouping handler
                ' then runs on the result only when the result holds no "e".
                If InStr(sFormula, "10^", CompareMethod.Text) > 0 Then
                    'Ensure first that digit grouping is not selected
                    If mnuDigitGrouping.Checked Then
                        mnuDigitGrouping.Checked = False
                        Try
                            lblDisplay.Text = mycalc.evaluate(Trim(sFormula))
                        Finally
                            mnuDigitGrouping.Checked = True
                        End Try
                        If InStr(lblDisplay.Text, "e", CompareMethod.Text) = 0 Then
                            mnuDigitGrouping_Click(sender, e)
                        End If
                    Else
                        lblDisplay.Text = mycalc.evaluate(Trim(sFormula))
                    End If
                Else
                    lblDisplay.Text = mycalc.evaluate(Trim(sFormula))
                End If
                ' After this reset a second = does nothing, since the first condition needs a
                ' non-empty sFormula.
                sFormula = ""
                [Operator] = ""
                period = False
                bCloseBracket = False
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' True when root, 1/x, x squared or % has already written the shown value into the formula
    ''' (it then ends in ")" or "^2"), so an operator adds only a pending bracket and itself.
    ''' </summary>
    Private Function ShownValueIsInFormula() As Boolean
        Return Status AndAlso (sFormula.EndsWith(")") Or sFormula.EndsWith("^2"))
    End Function
    Private Sub btn_Operator_Subt_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btn_Operator_Subt.Click

        Try

            ' Operators ignore a display of exactly "0", so they never append zero as an operand.
            ' Each operand is written in its own brackets, e.g. 5 then - gives "(5) -".
            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then

                If ShownValueIsInFormula() Then
                    sFormula = sFormula & If(bCloseBracket, ")", "") & " -"
                ElseIf bCloseBracket Then
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ")) -"
                Else
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ") -"
                End If
                Status = True
                period = False
                bCloseBracket = False

            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btn_Operator_Multi_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btn_Operator_Multi.Click

        Try

            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                If ShownValueIsInFormula() Then
                    sFormula = sFormula & If(bCloseBracket, ")", "") & " *"
                ElseIf bCloseBracket Then
                    ' As with subtraction, a pending bracket is closed around the display value
                    ' before the operator.
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ")) *"
                Else
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ") *"
                End If
                Status = True
                bCloseBracket = False
                period = False
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    Private Sub btn_Operator_div_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btn_Operator_div.Click

        Try

            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                If ShownValueIsInFormula() Then
                    sFormula = sFormula & If(bCloseBracket, ")", "") & " /"
                ElseIf bCloseBracket Then
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ")) /"

                Else
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ") /"

                End If
                Status = True
                bCloseBracket = False
                period = False
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    Private Sub btnSqrt_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnSqrt.Click

        Try

            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then

                ' With no formula in progress, the root is taken at once on the display. Otherwise
                ' "sqrt(value)" is appended and evaluated only on =. For example, "(4) +" with 9
                ' displayed gives "(4) +sqrt(9)" while the display still shows 9.
                If sFormula = "" Then
                    Temp = Val(Trim(lblDisplay.Text))
                    ' Temp is Decimal, so a negative display gives NaN from Sqrt and the
                    ' conversion back throws. The catch reports it and the display keeps its
                    ' value.
                    Temp = System.Math.Sqrt(Temp)
                    lblDisplay.Text = Temp
                Else
                    If bCloseBracket Then
                        ' A pending bracket is closed right after the root, giving "sqrt(9))".
                        sFormula = sFormula & "sqrt(" & Val(Trim(lblDisplay.Text)) & "))"
                    Else
                        sFormula = sFormula & "sqrt(" & Val(Trim(lblDisplay.Text)) & ")"
                    End If
                End If

                bCloseBracket = False
                period = False
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    Private Sub btnInverse_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnInverse.Click

        Try
            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then

                If sFormula = "" Then
                    Temp = Val(Trim(lblDisplay.Text))
                    ' The guard rejects only the exact text "0". Text such as "0.0" passes, Val
                    ' gives 0, and the Decimal division throws, which the catch reports.
                    Temp = 1 / Temp
                    lblDisplay.Text = Temp
                Else
                    If bCloseBracket Then
                        sFormula = sFormula & "(1/" & Val(Trim(lblDisplay.Text)) & "))"
                    Else
                        sFormula = sFormula & "(1/" & Val(Trim(lblDisplay.Text)) & ")"
                    End If
                End If
                bCloseBracket = False
                period = False
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try


    End Sub
    Private Sub btnMemoryPlus_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnMemoryPlus.Click
        Try
            If lblDisplay.Text.Length > 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                ' CDec throws for a value outside Decimal range before Memory is changed. M+ and
                ' M- both skip a display of "0".
                Memory = Memory + CDec(Val(Trim(lblDisplay.Text)))
                sMemStatus = "M"
                lblMemory.Visible = True
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnMemoryMinus_Click(ByVal sender As System.Object, _
      ByVal e As System.EventArgs) Handles btnMemoryMinus.Click

        Try
            If lblDisplay.Text.Length > 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                Memory = Memory - CDec(Val(Trim(lblDisplay.Text)))
                sMemStatus = "M"
                lblMemory.Visible = True
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnMemoryRecall_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnMemoryRecall.Click
        'Displays the memory value in lbl

        Try

            ' Recall needs both the "M" flag and the visible indicator; CMe clears both.
            If sMemStatus = "M" And lblMemory.Visible = True And lblDisplay.ForeColor <> Color.Red Then
                ' Status False makes the next = append this recalled value to the formula.
                lblDisplay.Text = Memory
                Status = False
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnCLR_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCLR.Click
        Try

            ' Red foreground marks the error state that every handler checks. Clearing restores a
            ' black 14 pt bold font so input is accepted again.
            If lblDisplay.ForeColor = Color.Red Then

                lblDisplay.Font = New Font(lblDisplay.Font.FontFamily, 14, FontStyle.Bold)
                lblDisplay.ForeColor = Color.Black
            End If

            lblDisplay.Text = "0"

            'also sFormula is empty that is, 
            'if we have "(%")" or "(.5")" as part of the long formula Then Don't 
            'necessarily set the period and bCloseBracket values
            If sFormula = "" Then

                period = False
                bCloseBracket = False

            End If
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    Sub Calculate()

        Try

            '## Calculate() is called only when '=' key is pressed and never
            'directly by a click of a mathematical proc button/function

            var2 = CDbl(lblDisplay.Text)

            ' var2 comes from CDbl of the display text, which throws on non-numeric text. Decimal
            ' division by zero also throws. Both land in the catch.
            If [Operator] = "Add" Then

                Var1 = Var1 + var2
                lblDisplay.Text = Var1

            ElseIf [Operator] = "Sub" Then

                Var1 = Var1 - var2
                lblDisplay.Text = Var1

            ElseIf [Operator] = "Mult" Then

                Var1 = Var1 * var2
                lblDisplay.Text = Var1

            ElseIf [Operator] = "Div" Then

                Var1 = Var1 / var2
                lblDisplay.Text = Var1

            ElseIf [Operator] = "Sqrt" Then

                Exit Sub

            ElseIf [Operator] = "Inve" Then

                Exit Sub

            ElseIf [Operator] = "Exp" Then

                'Calculate power of 10 if no point(period = false)

                If Not period Then 'point not selected so power the no to 10. else syntax error

                    Dim i As Double = 1
                    Dim power As Double = 1


                    ' The loop runs once per whole step up to var2. So var2 = 3 multiplies by
                    ' 1000, var2 = 2.5 by 100, and var2 of 0 or less leaves Var1 unchanged.
                    Do Until i > var2
                        power = power * 10
                        i = i + 1
                    Loop

                    Var1 = Var1 * power

                    lblDisplay.Text = Var1
                Else

                    MsgBox("Syntax ERROR", , "Calculate")
                    Exit Sub
                End If


            End If

            ' Sqrt, Inve and the syntax-error path return before this, so Status is left as it was
            ' on those paths.
            Status = True

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnEXP_Click(ByVal sender As System.Object, _
         ByVal e As System.EventArgs) Handles btnEXP.Click

        Try

            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                If ShownValueIsInFormula() Then
                    sFormula = sFormula & If(bCloseBracket, " )", "") & " * 10^"
                ElseIf bCloseBracket Then
                    ' The formula is left ending in "10^", so the next operand written becomes the
                    ' exponent.
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ") ) * 10^"
                Else
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ") * 10^"
                End If

                Status = True
                bCloseBracket = False
                ' Unlike the other operators, this leaves period True.
                period = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    Private Sub btnSquare_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btnSquare.Click

        Try

            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                If sFormula = "" Then
                    Temp = Val(Trim(lblDisplay.Text))
                    ' Decimal multiplication throws on overflow beyond about 7.9E28 instead of
                    ' giving infinity, and the catch reports it.
                    Temp = Temp * Temp

                    lblDisplay.Text = Temp
                Else
                    If bCloseBracket Then
                        sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & "))^2"
                    Else
                        sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ")^2"
                    End If

                End If

                period = False
                bCloseBracket = False
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnCMe_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCMe.Click
        'Reset memory to 0

        Try
            Memory = 0
            sMemStatus = ""
            lblMemory.Visible = False
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnStartBracket_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles btnStartBracket.Click

        Try

            ' Adds "(" with no check of the error state or of what comes before it.
            sFormula = sFormula & "("
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnCloseBracket_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnCloseBracket.Click

        Try

            ' The test is for any "(" in sFormula, not for an unmatched one.
            If InStr(sFormula, "(", CompareMethod.Text) <> 0 AndAlso lblDisplay.ForeColor <> Color.Red Then
                ' A display of "0" has no operand to write, so the bracket is closed at once.
                ' Otherwise closing waits for the next operator or =.
                If lblDisplay.Text <> "0" Then
                    bCloseBracket = True
                Else
                    bCloseBracket = False
                    sFormula = sFormula & ")"
                End If
            End If
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btn_Num_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btn_Num_0.Click, btn_Num_1.Click, btn_Num_2.Click, btn_Num_3.Click, _
            btn_Num_4.Click, btn_Num_5.Click, btn_Num_6.Click, btn_Num_7.Click, btn_Num_8.Click, btn_Num_9.Click

        Try
            If lblDisplay.ForeColor <> Color.Red Then
                ' After a result, an operator or a unit the digit starts a new number.
                If Status Then
                    lblDisplay.Text = CType(sender, Button).Text
                    Status = False
                ElseIf lblDisplay.Text = "0" Then
                    lblDisplay.Text = CType(sender, Button).Text
                ElseIf CheckLblDisplayLength() Then
                    lblDisplay.Text = lblDisplay.Text & CType(sender, Button).Text
                End If
                If mnuDigitGrouping.Checked Then lblDisplay.Text = AddDigitGrouping(RemoveDigitGrouping(lblDisplay.Text))
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnNumPeriod_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnNumPeriod.Click

        Try
            ' One point a number; EXP leaves period True so the exponent stays whole.
            If lblDisplay.ForeColor <> Color.Red And Not period Then
                If Status Then
                    lblDisplay.Text = "0."
                    Status = False
                ElseIf CheckLblDisplayLength() Then
                    lblDisplay.Text = lblDisplay.Text & "."
                End If
                period = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btn_Operator_Add_Click(ByVal sender As System.Object, _
            ByVal e As System.EventArgs) Handles btn_Operator_Add.Click

        Try

            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then

                If ShownValueIsInFormula() Then
                    sFormula = sFormula & If(bCloseBracket, ")", "") & " +"
                ElseIf bCloseBracket Then
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ")) +"
                Else
                    sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & ") +"
                End If
                Status = True
                period = False
                bCloseBracket = False

            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnnumSign_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnnumSign.Click

        Try
            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then
                If lblDisplay.Text.StartsWith("-") Then
                    lblDisplay.Text = lblDisplay.Text.Substring(1)
                Else
                    lblDisplay.Text = "-" & lblDisplay.Text
                End If
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnpercentage_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnpercentage.Click

        Try
            If lblDisplay.Text.Length <> 0 And lblDisplay.Text <> "0" And lblDisplay.ForeColor <> Color.Red Then

                If sFormula = "" Then
                    Temp = Val(Trim(lblDisplay.Text))
                    Temp = Temp / 100
                    lblDisplay.Text = Temp
                Else
                    If bCloseBracket Then
                        sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & "/100))"
                    Else
                        sFormula = sFormula & "(" & Val(Trim(lblDisplay.Text)) & "/100)"
                    End If
                End If
                bCloseBracket = False
                period = False
                Status = True
            End If

            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnInch_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnInch.Click

        Dim sOtherUnitName As String

        Try
            'Add this to check for some special conditions
            'sCurrentGroup"" only when calculator reset is in the beginning or 
            'C or AC buttons are clicked

            If lblDisplay.Text = "0" Then
                ' With "0" displayed, a click on a unit of another group is ignored silently. With
                ' a value displayed, the same click reports an error.
                If sCurrentGroup = "" Or sCurrentGroup = "Length" Then
                    sCurrentGroup = "Length"
                Else
                    'We don't change the units if group in the display is different and they click the units
                    Exit Sub
                End If
            Else
                ' Choosing the first unit while a value is displayed discards that value, so this
                ' click converts nothing.
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Length"

                ElseIf sCurrentGroup <> "Length" Then
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If


            'We find which length unit has changed to other units and make it dark gold to show it in use
            If btncm.Enabled = False Then
                ' The disabled length button is the unit now in use. If more than one is disabled,
                ' the first in this order is taken.
                sOtherUnitName = "cm"
            ElseIf btnyd.Enabled = False Then
                sOtherUnitName = "yd"
            ElseIf btnm.Enabled = False Then
                sOtherUnitName = "m"
            Else
                sOtherUnitName = ""
            End If

            ' With no unit active yet nothing is converted; this button is only marked as in use.
            If sOtherUnitName <> "" Then
                'We convert an amount only if a non-zero, non-empty value in lbl and make all other buttons available
                If btnInch.Enabled And (lblDisplay.Text <> "0") And (lblDisplay.Text.Length <> 0) And lblDisplay.ForeColor <> Color.Red Then
                    ' The previously active unit is passed first and this button's unit second,
                    ' converting the displayed value into the new unit.
                    ConvertLength(Val(Trim(lblDisplay.Text)), sOtherUnitName, "inch")
                End If

                'The preceeding code only ensures that the active button is disabled and other 2 buttons enabled
                MakeButtonDarkKhaki(sOtherUnitName)

            End If
            'Finally, make the calling button white to show it's disabled
            MakeButtonWhite(btnInch)
            ' With Status True, a following = does not append the converted display value.
            Status = True
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    Private Sub btncm_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btncm.Click

        Dim sOtherUnitName As String

        Try
            'Add this to check for some special conditions
            'sCurrentGroup"" only when calculator reset is in the beginning or 
            'C or AC buttons are clicked

            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Length" Then
                    sCurrentGroup = "Length"
                Else
                    'We don't change the units if group in the display is different and they click the units
                    Exit Sub
                End If
            Else
                ' Same group rules as btnInch_Click: a value entered before any unit is chosen is
                ' reset to "0".
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Length"

                ElseIf sCurrentGroup <> "Length" Then
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If

            'We find which length unit has changed to other units and make it dark gold to show it in use
            If btnInch.Enabled = False Then
                sOtherUnitName = "inch"
            ElseIf btnyd.Enabled = False Then
                sOtherUnitName = "yd"
            ElseIf btnm.Enabled = False Then
                sOtherUnitName = "m"
            Else
                sOtherUnitName = ""
            End If

            If sOtherUnitName <> "" Then
                'We convert an amount only if a non-zero, non-empty value in lbl and make all other buttons available
                If btncm.Enabled And (lblDisplay.Text <> "0") And (lblDisplay.Text.Length <> 0) And lblDisplay.ForeColor <> Color.Red Then
                    ConvertLength(Val(Trim(lblDisplay.Text)), sOtherUnitName, "cm")
                End If

                'The preceeding code only ensures that the active button is disabled and other 2 buttons enabled
                MakeButtonDarkKhaki(sOtherUnitName)

            End If 'Finally, make the calling button white to show it's disabled

            MakeButtonWhite(btncm)
            Status = True
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub


    Private Sub btnyd_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnyd.Click
        Dim sOtherUnitName As String

        Try
            'Add this to check for some special conditions
            'sCurrentGroup"" only when calculator reset is in the beginning or 
            'C or AC buttons are clicked

            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Length" Then

                    sCurrentGroup = "Length"
                Else
                    'We don't change the units if group in the display is different and they click the units
                    Exit Sub

                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Length"

                ElseIf sCurrentGroup <> "Length" Then
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If

            'We find which length unit has changed to other units and make it dark gold to show it in use
            If btnInch.Enabled = False Then
                sOtherUnitName = "inch"
            ElseIf btncm.Enabled = False Then
                sOtherUnitName = "cm"
            ElseIf btnm.Enabled = False Then
                sOtherUnitName = "m"

            Else
                sOtherUnitName = ""
            End If

            If sOtherUnitName <> "" Then
                'We convert an amount only if a non-zero, non-empty value in lbl and make all other buttons available
                If btnyd.Enabled And (lblDisplay.Text <> "0") And (lblDisplay.Text.Length <> 0) And lblDisplay.ForeColor <> Color.Red Then
                    ConvertLength(Val(Trim(lblDisplay.Text)), sOtherUnitName, "yd")
                End If

                'The preceeding code only ensures that the active button is disabled and other 2 buttons enabled
                MakeButtonDarkKhaki(sOtherUnitName)

            End If
            'Finally, make the calling button white to show it's disabled
            MakeButtonWhite(btnyd)
            Status = True
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    Private Sub btnm_Click(ByVal sender As System.Object, _
        ByVal e As System.EventArgs) Handles btnm.Click
        Dim sOtherUnitName As String

        Try
            'Add this to check for some special conditions
            'sCurrentGroup"" only when calculator reset is in the beginning or 
            'C or AC buttons are clicked

            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Length" Then
                    sCurrentGroup = "Length"
                Else
                    'We don't change the units if group in the display is different and they click the units
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Length"

                ElseIf sCurrentGroup <> "Length" Then
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If


            'We find which length unit has changed to other units and make it dark gold to show it in use

            If btnInch.Enabled = False Then
                sOtherUnitName = "inch"
            ElseIf btncm.Enabled = False Then
                sOtherUnitName = "cm"
            ElseIf btnyd.Enabled = False Then
                sOtherUnitName = "yd"
            Else
                sOtherUnitName = ""
            End If

            If sOtherUnitName <> "" Then
                'We convert an amount only if a non-zero, non-empty value in lbl and make all other buttons available
                If btnm.Enabled And (lblDisplay.Text <> "0") And (lblDisplay.Text.Length <> 0) And lblDisplay.ForeColor <> Color.Red Then
                    ConvertLength(Val(Trim(lblDisplay.Text)), sOtherUnitName, "m")
                End If

                'The preceeding code only ensures that the active button is disabled and other buttons enabled
                MakeButtonDarkKhaki(sOtherUnitName)

            End If
            'Finally, make the calling button white to show it's disabled
            MakeButtonWhite(btnm)
            Status = True
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Puts a length button back in its available state. An unknown name changes nothing.
    ''' </summary>
    Private Sub MakeButtonDarkKhaki(ByVal sbtnName As String)
        Try

            If sbtnName = "inch" Then

                btnInch.BackColor = LengthColor
                btnInch.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnInch.Enabled = True
            ElseIf sbtnName = "cm" Then

                btncm.BackColor = LengthColor
                btncm.FlatStyle = Windows.Forms.FlatStyle.Standard
                btncm.Enabled = True
            ElseIf sbtnName = "yd" Then

                btnyd.BackColor = LengthColor
                btnyd.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnyd.Enabled = True
            ElseIf sbtnName = "m" Then

                btnm.BackColor = LengthColor
                btnm.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnm.Enabled = True

            End If

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
End Class
