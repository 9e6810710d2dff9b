' Handles clicks on the eight count-unit buttons (Nm, NeC, Nel, NeK, NeW, den, tex, dtex), which
' all run the same steps. Each click first checks sCurrentGroup, so count units cannot be mixed
' with another unit group. It then treats whichever other count button is disabled as the unit the
' display is in now. If the display holds a usable number, it passes that number, the old unit and
' the new unit to ConvertCounts. Finally MakeButtonLightSkyBlue restores the old button and
' MakeButtonWhite is applied to the clicked one, so the Enabled state of these buttons carries the
' selected unit from one click to the next.
Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The group gate below has four outcomes. A zero display joins or keeps the "Count" group, or
    ''' exits silently if another group owns it. A nonzero display with no group is reset to "0"
    ''' before joining. A nonzero display in another group raises an error and stops.
    ''' </summary>
    Private Sub btnNm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNm.Click
        Try
            ' A display of "0" holds nothing to convert, so switching group is harmless here
            ' unless another group is already set.
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    ' No error is shown on this path because the display is still zero; the click
                    ' is simply ignored.
                    Exit Sub
                End If
            Else
                ' A nonzero value with no group is not tied to any count unit, so it is dropped.
                ' For example, "25" with sCurrentGroup empty becomes "0", and the conversion guard
                ' below then skips ConvertCounts.
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    ' Group is set but is not "Count", so the value belongs to another unit
                    ' family; nothing is changed and the user must clear first.
                    If sCurrentGroup <> "Count" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Finds the previous unit as the first disabled button in the fixed order NeC, Nel,
            ' NeK, NeW, den, tex, dtex. If two are disabled, only the first one found is converted
            ' from and restored.
            If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            ' An empty name means no count unit was selected yet: the first unit chosen in a
            ' group, so there is nothing to convert or restore.
            If sOtherUnitName <> "" Then
                ' Converts the shown value from the previous unit (second argument) to the clicked
                ' unit (third argument). It is skipped when the display is "0", empty or red, so a
                ' zero or an error text is never converted. Val reads only the leading number,
                ' always with "." as the decimal point, and gives 0 for plain text: "12.5 x"
                ' becomes 12.5. A value outside the Decimal range throws when it is passed as a
                ' Decimal, and the catch below reports it.
                If btnNm.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "Nm")
                ' Restored even when the conversion was skipped, for example on a zero display, so
                ' the old unit always becomes clickable again.
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            ' The handlers only read a button as the current unit while its Enabled is False.
            ' Whatever MakeButtonWhite does to Enabled therefore decides whether this unit is
            ' found on the next click.
            MakeButtonWhite(btnNm)
            ' Reached on every successful path, including a first selection with no conversion.
            Status = True
            ' Focus goes back to the display so keyboard entry continues there after a unit click.
            Me.lblDisplay.Focus()
        Catch ex As Exception
            ' sCurrentGroup and the display may already have been changed before a failure. Any
            ' exception from ConvertCounts, or from Val or the Decimal range, leaves that state in
            ' place and only reports the message.
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same gate, lookup, conversion and restore as btnNm_Click, with NeC as the target unit.
    ''' </summary>
    Private Sub btnNeC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeC.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    ' Example: the display shows "3.2", no group is set and NeC is clicked. The
                    ' display becomes "0", the group becomes "Count", and nothing is converted.
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Same lookup order as the other handlers, with NeC itself left out; Nm is checked
            ' first.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                ' Same conversion guard as in btnNm_Click; ConvertCounts gets the old unit name
                ' second and "NeC" third.
                If btnNeC.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "NeC")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btnNeC)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Nel target: the steps match btnNm_Click, with Nel left out of the lookup and passed as the
    ''' target unit.
    ''' </summary>
    Private Sub btnNel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNel.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        ' The check runs before any button state is touched, so an error here
                        ' leaves every unit button as it was.
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Because the order is fixed, if both Nm and tex were disabled, clicking Nel would
            ' convert from "Nm" and restore only btnNm.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                If btnNel.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "Nel")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btnNel)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' NeK target: the steps match btnNm_Click, with NeK left out of the lookup.
    ''' </summary>
    Private Sub btnNeK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeK.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Worked case: btnNeC and btndtex are both disabled when NeK is clicked. "NeC" is
            ' picked, so the value is converted from NeC, and btndtex stays disabled.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                ' A display that DisplayError turned red is never converted, so an error text
                ' cannot reach Val here.
                If btnNeK.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "NeK")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btnNeK)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' NeW target: the steps match btnNm_Click, with NeW left out of the lookup.
    ''' </summary>
    Private Sub btnNeW_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNeW.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Lookup order with NeW left out: Nm, NeC, Nel, NeK, den, tex, dtex.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                ' The guard also checks the clicked button's own Enabled flag, here btnNeW, not
                ' the old unit's button.
                If btnNeW.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "NeW")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btnNeW)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' den target: the steps match btnNm_Click, with den left out of the lookup.
    ''' </summary>
    Private Sub btnden_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnden.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        ' The same message text is used by every count handler, so the user sees
                        ' the same error whichever unit caused it.
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Lookup order with den left out: Nm, NeC, Nel, NeK, NeW, tex, dtex.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                ' Conversion into "den" from whichever unit the lookup found; a zero, empty or red
                ' display skips it.
                If btnden.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "den")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btnden)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' tex target: the steps match btnNm_Click, with tex left out of the lookup.
    ''' </summary>
    Private Sub btntex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntex.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Lookup order with tex left out; dtex is checked last, so it is picked only when no
            ' other count button is disabled.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btndtex.Enabled = False Then sOtherUnitName = "dtex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                ' Conversion into "tex" under the same guard as the other handlers.
                If btntex.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "tex")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btntex)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' dtex target: the steps match btnNm_Click, with dtex left out of the lookup.
    ''' </summary>
    Private Sub btndtex_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndtex.Click
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Count" Then
                    sCurrentGroup = "Count"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    Me.lblDisplay.Text = "0"
                    sCurrentGroup = "Count"
                Else
                    If sCurrentGroup <> "Count" Then
                        DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                        Exit Sub
                    End If
                End If
            End If

            Dim sOtherUnitName As String = ""
            ' Here tex is the last button checked, and dtex is never its own source unit.
            If btnNm.Enabled = False Then sOtherUnitName = "Nm" Else If btnNeC.Enabled = False Then sOtherUnitName = "NeC" Else If btnNel.Enabled = False Then sOtherUnitName = "Nel" Else If btnNeK.Enabled = False Then sOtherUnitName = "NeK" Else If btnNeW.Enabled = False Then sOtherUnitName = "NeW" Else If btnden.Enabled = False Then sOtherUnitName = "den" Else If btntex.Enabled = False Then sOtherUnitName = "tex" Else sOtherUnitName = ""

            If sOtherUnitName <> "" Then
                ' Conversion into "dtex"; if the display is still "0" after the gate above reset
                ' it, the call is skipped.
                If btndtex.Enabled = True And Not Me.lblDisplay.Text = "0" And Me.lblDisplay.Text.Length <> 0 And Me.lblDisplay.ForeColor <> Color.Red Then ConvertCounts(Val(Trim(Me.lblDisplay.Text)), sOtherUnitName, "dtex")
                MakeButtonLightSkyBlue(sOtherUnitName)
            End If

            MakeButtonWhite(btndtex)
            Status = True
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Restores a unit button to its selectable state: the CountColor back color, Standard flat
    ''' style and Enabled. It takes the name string that the click handlers build, not a button
    ''' reference. A name that matches none of the eight branches changes nothing.
    ''' </summary>
    Private Sub MakeButtonLightSkyBlue(ByVal sbtnName As String)
        Try
            If sbtnName = "Nm" Then
                ' The color comes from the CountColor field, so the result follows whatever that
                ' field holds, not a fixed color.
                btnNm.BackColor = CountColor
                btnNm.FlatStyle = Windows.Forms.FlatStyle.Standard
                ' Re-enabling the button also removes it from the other handlers' lookups, which
                ' only pick disabled buttons.
                btnNm.Enabled = True
            ElseIf sbtnName = "NeC" Then
                btnNeC.BackColor = CountColor
                btnNeC.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnNeC.Enabled = True
            ElseIf sbtnName = "Nel" Then
                btnNel.BackColor = CountColor
                btnNel.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnNel.Enabled = True
            ElseIf sbtnName = "NeK" Then
                btnNeK.BackColor = CountColor
                btnNeK.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnNeK.Enabled = True
            ElseIf sbtnName = "NeW" Then
                btnNeW.BackColor = CountColor
                btnNeW.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnNeW.Enabled = True
            ElseIf sbtnName = "den" Then
                btnden.BackColor = CountColor
                btnden.FlatStyle = Windows.Forms.FlatStyle.Standard
                btnden.Enabled = True
            ElseIf sbtnName = "tex" Then
                btntex.BackColor = CountColor
                btntex.FlatStyle = Windows.Forms.FlatStyle.Standard
                btntex.Enabled = True
            ElseIf sbtnName = "dtex" Then
                btndtex.BackColor = CountColor
                btndtex.FlatStyle = Windows.Forms.FlatStyle.Standard
                btndtex.Enabled = True
            End If
        Catch ex As Exception
            ' Errors are reported the same way as in the click handlers, so a failure here shows
            ' in the display instead of being thrown to the caller.
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

End Class
