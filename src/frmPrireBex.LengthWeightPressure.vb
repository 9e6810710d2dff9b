' Converts the calculator's displayed number between length, weight and pressure units, and
' switches it between the two temperature units, when a unit button is clicked. Each unit button
' handler first locks the calculator to one unit group through sCurrentGroup. It then takes the
' disabled sibling button as the unit the display is currently in, converts lblDisplay's number
' into the clicked unit, and re-enables and recolors the old unit's button. The Convert methods
' multiply by a factor for each unit pair and pass the product through RoundupOutput, which trims
' tails such as runs of 000 or 999 in the decimal digits before the text is shown. The shared
' state is lblDisplay's text and color, sCurrentGroup, the buttons' Enabled flags and Status.
Imports System.Math

Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Multiplies nValue by the factor for the sFrom-to-sTo pair and writes the result to
    ''' lblDisplay. A pair with no branch, including sFrom equal to sTo or an unknown name, leaves
    ''' nresult at its default of 0, so 0 is shown.
    ''' </summary>
    Private Sub ConvertLength(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        Try
            Dim nresult As Decimal
            If sTo = "inch" Then
                '***Changes values to inches
                If sFrom = "cm" Then
                    nresult = nValue * cm_To_Inch
                ElseIf sFrom = "m" Then
                    nresult = nValue * m_To_Inch
                ElseIf sFrom = "yd" Then
                    nresult = nValue * yard_To_Inch
                End If
            ElseIf sTo = "cm" Then
                '***Changes values to Centimeters
                If sFrom = "inch" Then
                    nresult = nValue * Inch_To_cm
                ElseIf sFrom = "m" Then
                    nresult = nValue * m_To_cm
                ElseIf sFrom = "yd" Then
                    nresult = nValue * yard_To_cm
                End If
            ElseIf sTo = "m" Then
                '***Changes values to Meters
                If sFrom = "inch" Then
                    nresult = nValue * Inch_To_m
                ElseIf sFrom = "cm" Then
                    nresult = nValue * cm_To_m
                ElseIf sFrom = "yd" Then
                    nresult = nValue * yard_To_m
                End If
            ElseIf sTo = "yd" Then
                '***Changes values to Yards
                If sFrom = "inch" Then
                    nresult = nValue * Inch_To_yard

                ElseIf sFrom = "cm" Then
                    nresult = nValue * cm_To_yard
                ElseIf sFrom = "m" Then
                    nresult = nValue * m_To_yard
                End If
            End If
            ' Comparing as Double means a result that RoundupOutput changes only in Decimal scale,
            ' such as 2.5400 against 2.54, counts as unchanged. In that case the Double text is
            ' shown, which carries no trailing zeros; otherwise the rounded Decimal is shown.
            If CDbl(RoundupOutput(nresult)) = CDbl(nresult) Then
                lblDisplay.Text = CStr(CDbl(nresult)) 'display result
            Else
                lblDisplay.Text = CStr(RoundupOutput(nresult)) 'display result
            End If
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Rounds nValue where its fractional digits contain a run of three zeros or three nines, and
    ''' otherwise returns it unchanged. For 2.54000012 the digits after the point are "54000012" and
    ''' "000" first appears at position 3, so the value is rounded to 2 places, giving 2.54. For
    ''' 3.12999 there is no "000", but "999" starts at position 3, which gives 3.13.
    ''' </summary>
    Private Function RoundupOutput(ByVal nValue As Decimal) As Decimal
        Try
            Dim nLeftValue As Decimal
            Dim nRemainValue As String
            Dim nDecimalPlace As Integer
            nLeftValue = nValue
            ' CStr uses the current culture, which the form's Load sets to the invariant one, so
            ' the separator looked for is ".".
            nDecimalPlace = InStr(CStr(nLeftValue), ".", CompareMethod.Text)
            ' No point in the text means a whole number, which is returned as it is.
            If nDecimalPlace > 0 Then
                If Len(CStr(nLeftValue)) > nDecimalPlace Then
                    nRemainValue = Mid(CStr(nLeftValue), nDecimalPlace + 1, Len(CStr(nLeftValue)) - nDecimalPlace)
                    ' Fewer than three fractional digits cannot hold a run of three, so such
                    ' values pass through unchanged.
                    If Len(nRemainValue) >= 3 Then
                        If InStr(1, nRemainValue, "000", CompareMethod.Text) = 1 Then
                            ' A fraction beginning with 000, such as 4.0002, is rounded to a whole
                            ' number only when the value is at least 1. A small value such as
                            ' 0.0002 is kept rather than becoming 0, and a negative value such as
                            ' -4.0002 is also left as it is.
                            If nLeftValue >= 1 Then
                                nLeftValue = CDec(Round(nLeftValue, 0))
                            End If
                        ElseIf InStr(1, nRemainValue, "999", CompareMethod.Text) = 1 Then
                            ' A fraction beginning with 999 is rounded to the nearest whole
                            ' number, away from zero; for example, 1.9996 becomes 2.
                            nLeftValue = CDec(Round(nLeftValue, 0))
                        Else
                            ' InStr is 1-based, so a run starting at position p has p-1 digits
                            ' before it, and those are the places kept.
                            nDecimalPlace = InStr(1, nRemainValue, "000", CompareMethod.Text)
                            If nDecimalPlace > 0 Then
                                nLeftValue = CDec(Round(nLeftValue, nDecimalPlace - 1))
                            Else
                                ' Reached only when the fraction has no 000 run; a 999 run at
                                ' position p rounds to p-1 places, carrying into the digit before
                                ' it.
                                nDecimalPlace = InStr(1, nRemainValue, "999", CompareMethod.Text)
                                If nDecimalPlace > 0 Then
                                    nLeftValue = CDec(Round(nLeftValue, nDecimalPlace - 1))
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            Return nLeftValue
        Catch exp As Exception
            ' On any failure the caller gets the unrounded value back and the message goes to
            ' DisplayError.
            RoundupOutput = nValue
            DisplayError(exp.Message.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Makes ounces the active weight unit and, when another weight unit was active, converts the
    ''' displayed number from it to ounces. The group check runs first, so a click while another
    ''' group is active either does nothing or reports an error before any button state changes.
    ''' </summary>
    Private Sub btnoz_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnoz.Click
        Try
            ' With the display at 0, a click while another group is active is ignored silently;
            ' with a nonzero display it is reported as a cross group error.
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Weight" Then
                    sCurrentGroup = "Weight"
                Else
                    Exit Sub
                End If
            Else
                ' A number entered before any unit group was chosen is discarded by resetting the
                ' display to 0, so nothing is converted from an unknown unit.
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Weight"
                Else
                    If Not sCurrentGroup = "Weight" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            ' A disabled weight button is taken as the unit the display is in; if more than one is
            ' disabled, the first in the order gr, lb, kg wins. An empty s means no weight unit
            ' was active yet, so the clicked unit is only selected.
            If Not btngr.Enabled Then
                s = "gr"
            ElseIf Not btnlb.Enabled Then
                s = "lb"
            ElseIf Not btnkg.Enabled Then
                s = "kg"
            Else
                s = ""
            End If
            If s <> "" Then
                ' Conversion is skipped for a display of 0, for empty text and for red text. Val
                ' parses the text up to its first non-numeric character using "." as the
                ' separator, and its Double result is converted to the Decimal parameter.
                If btnoz.Enabled = True And lblDisplay.Text <> "0" And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertWeight(Val(Trim(lblDisplay.Text)), s, "oz")
                End If
                ' The old unit's button is re-enabled and recolored even when the conversion was
                ' skipped, so the previous unit is released whether or not the number changed.
                MakeButtonLightSlateGray(s)
            End If

            MakeButtonWhite(btnoz)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the ounce handler's sequence for grams, searching for the source unit in the order
    ''' oz, lb, kg.
    ''' </summary>
    Private Sub btngr_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngr.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Weight" Then
                    sCurrentGroup = "Weight"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Weight"
                Else
                    If Not sCurrentGroup = "Weight" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            If Not btnoz.Enabled Then
                s = "oz"
            ElseIf Not btnlb.Enabled Then
                s = "lb"
            ElseIf Not btnkg.Enabled Then
                s = "kg"
            Else
                s = ""
            End If
            If s <> "" Then
                If btngr.Enabled = True And lblDisplay.Text <> "0" And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertWeight(Val(Trim(lblDisplay.Text)), s, "gr")
                End If
                MakeButtonLightSlateGray(s)
            End If
            MakeButtonWhite(btngr)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same sequence for pounds, searching for the source unit in the order oz, gr, kg.
    ''' </summary>
    Private Sub btnlb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnlb.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Weight" Then
                    sCurrentGroup = "Weight"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Weight"
                Else
                    If Not sCurrentGroup = "Weight" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            If Not btnoz.Enabled Then
                s = "oz"
            ElseIf Not btngr.Enabled Then
                s = "gr"
            ElseIf Not btnkg.Enabled Then
                s = "kg"
            Else
                s = ""
            End If
            If s <> "" Then
                If btnlb.Enabled = True And lblDisplay.Text <> "0" And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertWeight(Val(Trim(lblDisplay.Text)), s, "lb")
                End If
                MakeButtonLightSlateGray(s)
            End If

            MakeButtonWhite(btnlb)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same sequence for kilograms, searching for the source unit in the order oz, gr,
    ''' lb.
    ''' </summary>
    Private Sub btnkg_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnkg.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Weight" Then
                    sCurrentGroup = "Weight"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Weight"
                Else
                    If Not sCurrentGroup = "Weight" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            If Not btnoz.Enabled Then
                s = "oz"
            ElseIf Not btngr.Enabled Then
                s = "gr"
            ElseIf Not btnlb.Enabled Then
                s = "lb"
            Else
                s = ""
            End If
            If s <> "" Then
                If btnkg.Enabled = True And lblDisplay.Text <> "0" And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertWeight(Val(Trim(lblDisplay.Text)), s, "kg")
                End If
                MakeButtonLightSlateGray(s)
            End If

            MakeButtonWhite(btnkg)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Gives a former weight unit's button the weight group's color and standard style and enables
    ''' it again. It can then be clicked as a target and is no longer taken as the source unit by
    ''' the handlers. A name other than oz, gr, lb or kg changes nothing.
    ''' </summary>
    Private Sub MakeButtonLightSlateGray(ByVal sbtnName As String)
        Try
            If sbtnName = "oz" Then
                btnoz.BackColor = WeightColor
                btnoz.FlatStyle = FlatStyle.Standard
                btnoz.Enabled = True
            ElseIf sbtnName = "gr" Then
                btngr.BackColor = WeightColor
                btngr.FlatStyle = FlatStyle.Standard
                btngr.Enabled = True
            ElseIf sbtnName = "lb" Then
                btnlb.BackColor = WeightColor
                btnlb.FlatStyle = FlatStyle.Standard
                btnlb.Enabled = True
            ElseIf sbtnName = "kg" Then
                btnkg.BackColor = WeightColor
                btnkg.FlatStyle = FlatStyle.Standard
                btnkg.Enabled = True
            End If
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Uses the same multiply-and-round path as ConvertLength over oz, gr, lb and kg; an unmatched
    ''' pair yields 0.
    ''' </summary>
    Private Sub ConvertWeight(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        Try
            Dim nresult As Decimal
            If sTo = "oz" Then '***Changes values to ounce
                If sFrom = "gr" Then
                    nresult = nValue * gm_To_oz
                ElseIf sFrom = "lb" Then
                    nresult = nValue * lb_To_oz
                ElseIf sFrom = "kg" Then
                    nresult = nValue * Kg_To_oz
                End If
            ElseIf sTo = "gr" Then '***Changes values to gram
                If sFrom = "oz" Then
                    nresult = nValue * oz_To_gm
                ElseIf sFrom = "lb" Then
                    nresult = nValue * lb_To_gm
                ElseIf sFrom = "kg" Then
                    nresult = nValue * Kg_To_gm
                End If
            ElseIf sTo = "lb" Then         '***Changes values to pounds
                If sFrom = "oz" Then
                    nresult = nValue * oz_To_lb
                ElseIf sFrom = "gr" Then
                    nresult = nValue * gm_To_lb
                ElseIf sFrom = "kg" Then
                    nresult = nValue * Kg_To_lb
                End If
            ElseIf sTo = "kg" Then         '***Changes values to kg
                If sFrom = "oz" Then
                    nresult = nValue * oz_To_kg
                ElseIf sFrom = "gr" Then
                    nresult = nValue * gm_To_kg
                ElseIf sFrom = "lb" Then
                    nresult = nValue * lb_To_Kg
                End If
            End If
            If CDbl(RoundupOutput(nresult)) = CDbl(nresult) Then
                lblDisplay.Text = CStr(CDbl(nresult)) 'display result
            Else
                lblDisplay.Text = CStr(RoundupOutput(nresult)) 'display result
            End If
        Catch exp As Exception
            ' Failures, such as a Decimal overflow when multiplying a very large value, are
            ' reported here and not rethrown, so the calling handler still goes on to swap the
            ' unit buttons.
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Pressure has only bar and Pa, so the source unit can only be Pa, found when btnpa is
    ''' disabled; otherwise bar becomes the active unit with no conversion.
    ''' </summary>
    Private Sub btnbar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnbar.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Pressure" Then
                    sCurrentGroup = "Pressure"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Pressure"
                Else
                    If Not sCurrentGroup = "Pressure" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim s As String = ""
            If Not btnpa.Enabled Then
                s = "Pa"
            Else
                s = ""
            End If

            If s <> "" Then
                If btnbar.Enabled = True And lblDisplay.Text <> "0" And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertPressure(Val(Trim(lblDisplay.Text)), s, "bar")
                End If
                MakeButtonRosyBrown(s)
            End If
            MakeButtonWhite(btnbar)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    Private Sub btnpa_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnpa.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Pressure" Then
                    sCurrentGroup = "Pressure"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Pressure"
                Else
                    If Not sCurrentGroup = "Pressure" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            ' Mirrors the bar handler: the only possible source unit is bar, detected when btnbar
            ' is disabled.
            If Not btnbar.Enabled Then
                s = "bar"
            Else
                s = ""
            End If
            If s <> "" Then
                If btnpa.Enabled = True And lblDisplay.Text <> "0" And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertPressure(Val(Trim(lblDisplay.Text)), s, "Pa")
                End If
                MakeButtonRosyBrown(s)
            End If
            MakeButtonWhite(btnpa)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Re-enables a former pressure unit's button with the pressure color and standard style; only
    ''' the names "bar" and "Pa" are matched.
    ''' </summary>
    Private Sub MakeButtonRosyBrown(ByVal sbtnName As String)
        Try
            If sbtnName = "bar" Then
                btnbar.BackColor = PressureColor
                btnbar.FlatStyle = FlatStyle.Standard
                btnbar.Enabled = True
            ElseIf sbtnName = "Pa" Then
                btnpa.BackColor = PressureColor
                btnpa.FlatStyle = FlatStyle.Standard
                btnpa.Enabled = True
            End If
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Only the Pa-to-bar and bar-to-Pa pairs have a factor; any other pair leaves the result at 0
    ''' before rounding and display.
    ''' </summary>
    Private Sub ConvertPressure(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        Try
            Dim nresult As Decimal
            If sTo = "bar" Then         '***Changes values to bar
                If sFrom = "Pa" Then
                    nresult = nValue * Pa_To_bar
                End If
            ElseIf sTo = "Pa" Then         '***Changes values to Pa
                If sFrom = "bar" Then
                    nresult = nValue * bar_To_Pa
                End If
            End If
            If CDbl(RoundupOutput(nresult)) = CDbl(nresult) Then
                lblDisplay.Text = CStr(CDbl(nresult)) 'display result
            Else
                lblDisplay.Text = CStr(RoundupOutput(nresult)) 'display result
            End If
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Temperature follows the same group and unit checks with DegC and DegF, handing the
    ''' arithmetic to ConvertTemperature and the button restore to MakeButtonYellowGreen.
    ''' </summary>
    Private Sub btndegc_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndegc.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Temperature" Then
                    sCurrentGroup = "Temperature"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Temperature"
                Else
                    If Not sCurrentGroup = "Temperature" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            If Not btndegf.Enabled Then
                s = "DegF"
            Else
                s = ""
            End If
            If s <> "" Then
                ' Unlike the other groups, a display of 0 is still converted, because 0 degrees on
                ' one scale is not 0 on the other; only empty or red text skips the conversion.
                If btndegc.Enabled = True And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertTemperature(Val(Trim(lblDisplay.Text)), s, "DegC")
                End If
                MakeButtonYellowGreen(s)
            End If
            MakeButtonWhite(btndegc)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
    Private Sub btndegf_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btndegf.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Temperature" Then
                    sCurrentGroup = "Temperature"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Temperature"
                Else
                    If Not sCurrentGroup = "Temperature" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If
            Dim s As String = ""
            If Not btndegc.Enabled Then
                s = "DegC"
            Else
                s = ""
            End If
            If s <> "" Then
                ' The 0 check is left out here too, since 0 °F is a nonzero Celsius value; the
                ' source can only be DegC, found when btndegc is disabled.
                If btndegf.Enabled = True And lblDisplay.Text.Length <> 0 And lblDisplay.ForeColor <> Color.Red Then
                    ConvertTemperature(Val(Trim(lblDisplay.Text)), s, "DegF")
                End If
                MakeButtonYellowGreen(s)
            End If
            MakeButtonWhite(btndegf)
            Status = True
            lblDisplay.Focus()
        Catch exp As Exception
            DisplayError(exp.Message.ToString)
        End Try
    End Sub
End Class
