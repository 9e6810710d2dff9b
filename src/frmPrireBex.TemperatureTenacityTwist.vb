Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

#Region "Global Variables"
#Region "Button UI Variables"
    ' variables for changing the colors of the buttons when selected
#End Region


#End Region

#Region " Common Methods "
#Region " Temperature "
#Region " Textile "
#Region "Temperature Color Changing"

    ''' <summary>
    ''' An empty or unknown name changes nothing.
    ''' </summary>
    Private Sub MakeButtonYellowGreen(ByVal sbtnName As String)
        'this routine gives the named temperature button its group color again
        'and enables it
        Try
            If sbtnName = "DegC" Then
                btndegc.BackColor = TemperatureColor
                btndegc.FlatStyle = FlatStyle.Standard
                btndegc.Enabled = True
            ElseIf sbtnName = "DegF" Then
                btndegf.BackColor = TemperatureColor
                btndegf.FlatStyle = FlatStyle.Standard
                btndegf.Enabled = True
            End If
        Catch ex As Exception
            'error message passed to display routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

#End Region

#Region "Temperature Computations"
    ''' <summary>
    ''' Only DegC and DegF are handled. Any other pair, or the same unit on both sides, displays 0.
    ''' </summary>
    Private Sub ConvertTemperature(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        'This subroutine displays temperature values rounded to a maximum of three digits when
        'the convertion changes a two or three digit integer value into a large number of 6 or more 
        'decimal places.
        Dim nResult As Decimal
        Try
            If sTo = "DegC" Then
                'conversions from Fahrenheit
                'deg C = (deg F - 32) / 1.8
                If sFrom = "DegF" Then
                    ' 0.555555555555556 is 1/1.8 cut to 15 places, so the result can be slightly
                    ' off. Example: 212 gives 180 × 0.555555555555556 = 100.00000000000008, and
                    ' the rounded text is shown instead.
                    nResult = (nValue - 32D) * DegF_To_DegC
                End If
            ElseIf sTo = "DegF" Then
                'conversions from Celsius
                'deg F = (deg C * 1.8) + 32
                If sFrom = "DegC" Then
                    ' Example: 100 gives 100 × 1.8 + 32 = 212.0 exactly, which is shown as 212.
                    nResult = (nValue * Degc_To_DegF) + 32D
                End If
            End If
            ' The same display rule as in ConvertTenacityStrength applies: raw Double text when
            ' rounding leaves the value unchanged, otherwise the rounded text.
            If Convert.ToDouble(RoundupOutput(nResult)) = Convert.ToDouble(nResult) Then
                lblDisplay.Text = Convert.ToDouble(nResult)
            Else
                lblDisplay.Text = RoundupOutput(nResult)
            End If

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region
#End Region
#End Region

#Region " Tenacity "
#Region " Textile "
#Region "tenacity Color Changing"
    Private Sub btngftex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngftex.Click
        'this subroutine highlights btngftex and determines if a conversion has to take place
        'believe it or not, you do want to spend some time on understanding what the code does as it
        'a) allows you to detect what unit is disabled and a conversion is about to take place
        '+ 2)  detects what unit is enabled and will require a conversion after you press the unit
        'but the unit disabled and the unit enabled may not be the same
        Try
            ' A zero display lets any unit start a group, but a unit from another group is ignored
            ' here without a message, unlike the non-zero case below.
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Tenacity" Then
                    sCurrentGroup = "Tenacity"
                Else
                    Exit Sub
                End If
            Else
                ' A value typed before any unit was chosen is dropped and the display goes back to
                ' "0", so the first unit picked never converts anything.
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Tenacity"
                ElseIf sCurrentGroup = "Tenacity" Then
                    ' do nothing
                Else
                    ' The value stays in the old group's unit, so the selected buttons are left
                    ' untouched.
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            ' The disabled button in the group marks the unit the shown value is in. The buttons
            ' are tested in this order and the first disabled one wins, so the group should never
            ' have more than one disabled.
            Dim btnFromFeed As String = ""
            If btngfden.Enabled = False Then
                btnFromFeed = "gf/den"
            ElseIf btncNtex.Enabled = False Then
                btnFromFeed = "cN/tex"
            ElseIf btnRKM.Enabled = False Then
                btnFromFeed = "RKM"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                ' Only a non-zero, non-empty display that is not red is converted. Otherwise the
                ' unit changes and the shown number stays as it is. Val reads only the leading
                ' number of the text. A value too large for Decimal throws, and the Catch below
                ' reports it.
                If btngftex.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTenacityStrength(Val(Trim(lblDisplay.Text)), btnFromFeed, "gf/tex")
                End If
                ' The old unit is restored only after the display has been read and converted,
                ' because the conversion uses the old unit as its source.
                MakeButtonGray(btnFromFeed)
            End If
            ' The clicked unit becomes the selected one even when no conversion took place, for
            ' example on a zero display.
            MakeButtonWhite(btngftex)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as btngftex_Click, with gf/den as the target.
    ''' </summary>
    Private Sub btngfden_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btngfden.Click
        'this subroutine highlights btngfden and determines if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Tenacity" Then
                    sCurrentGroup = "Tenacity"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Tenacity"
                ElseIf sCurrentGroup = "Tenacity" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            If btngftex.Enabled = False Then
                btnFromFeed = "gf/tex"
            ElseIf btncNtex.Enabled = False Then
                btnFromFeed = "cN/tex"
            ElseIf btnRKM.Enabled = False Then
                btnFromFeed = "RKM"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btngfden.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTenacityStrength(Val(Trim(lblDisplay.Text)), btnFromFeed, "gf/den")
                End If
                MakeButtonGray(btnFromFeed)
            End If
            MakeButtonWhite(btngfden)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Same steps as btngftex_Click, with cN/tex as the target.
    ''' </summary>
    Private Sub btncNtex_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btncNtex.Click
        'this subroutine highlights btncNtex and determines if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Tenacity" Then
                    sCurrentGroup = "Tenacity"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Tenacity"
                ElseIf sCurrentGroup = "Tenacity" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            If btngftex.Enabled = False Then
                btnFromFeed = "gf/tex"
            ElseIf btngfden.Enabled = False Then
                btnFromFeed = "gf/den"
            ElseIf btnRKM.Enabled = False Then
                btnFromFeed = "RKM"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btncNtex.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTenacityStrength(Val(Trim(lblDisplay.Text)), btnFromFeed, "cN/tex")
                End If
                MakeButtonGray(btnFromFeed)
            End If
            MakeButtonWhite(btncNtex)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as btngftex_Click, with RKM as the target.
    ''' </summary>
    Private Sub btnRKM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRKM.Click
        'this subroutine highlights btnRKM and determines if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Tenacity" Then
                    sCurrentGroup = "Tenacity"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Tenacity"
                ElseIf sCurrentGroup = "Tenacity" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            If btngftex.Enabled = False Then
                btnFromFeed = "gf/tex"
            ElseIf btngfden.Enabled = False Then
                btnFromFeed = "gf/den"
            ElseIf btncNtex.Enabled = False Then
                btnFromFeed = "cN/tex"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btnRKM.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTenacityStrength(Val(Trim(lblDisplay.Text)), btnFromFeed, "RKM")
                End If
                MakeButtonGray(btnFromFeed)
            End If
            MakeButtonWhite(btnRKM)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' The names match the strings used as btnFromFeed. An empty or unknown name changes nothing.
    ''' </summary>
    Private Sub MakeButtonGray(ByVal sbtnName As String)
        'this routine gives the named tenacity button its group color again
        'and enables it
        Try
            If sbtnName = "gf/tex" Then
                'The code which follows changes a button from disabled to enabled
                btngftex.BackColor = TenacityColor
                btngftex.FlatStyle = FlatStyle.Standard
                btngftex.Enabled = True
            ElseIf sbtnName = "gf/den" Then
                btngfden.BackColor = TenacityColor
                btngfden.FlatStyle = FlatStyle.Standard
                btngfden.Enabled = True
            ElseIf sbtnName = "cN/tex" Then
                btncNtex.BackColor = TenacityColor
                btncNtex.FlatStyle = FlatStyle.Standard
                btncNtex.Enabled = True
            ElseIf sbtnName = "RKM" Then
                btnRKM.BackColor = TenacityColor
                btnRKM.FlatStyle = FlatStyle.Standard
                btnRKM.Enabled = True
            End If
        Catch ex As Exception
            'error message passed to display routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

#End Region

#Region " Computations "
    ''' <summary>
    ''' Any pair not listed, including the same unit as source and target, leaves nResult at 0, so
    ''' the display shows 0. A product above Decimal's range throws and goes to DisplayError.
    ''' </summary>
    Private Sub ConvertTenacityStrength(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        'This routine evaluates the conversion defined by the parameter sTo
        'and processes it
        Dim nResult As Decimal
        Try
            If sTo = "gf/tex" Then
                If sFrom = "gf/den" Then
                    ' Each factor here is the reciprocal of the factor for the reverse pair. For
                    ' example, 9.011930254 × 0.110964019007598 ≈ 1 and 1.019679821 × 0.9807 ≈ 1,
                    ' so changing one factor means changing its partner as well.
                    nResult = nValue * gfden_To_gftex
                ElseIf sFrom = "cN/tex" Then
                    ' Example: 10 cN/tex gives 10.19679821 gf/tex.
                    nResult = nValue * cntex_To_gftex
                ElseIf sFrom = "RKM" Then
                    ' RKM and gf/tex are treated as equal, so RKM conversions use the same factors
                    ' as gf/tex.
                    nResult = nValue * RKM_To_gftex
                End If
            ElseIf sTo = "gf/den" Then
                If sFrom = "gf/tex" Then
                    nResult = nValue * gftex_To_gfden
                ElseIf sFrom = "cN/tex" Then
                    nResult = nValue * cntex_To_gfden
                ElseIf sFrom = "RKM" Then
                    nResult = nValue * RKM_To_gfden
                End If
            ElseIf sTo = "cN/tex" Then
                If sFrom = "gf/tex" Then
                    nResult = nValue * gftex_To_cntex
                ElseIf sFrom = "gf/den" Then
                    ' 8.838 ≈ 9.011930254 × 0.9807, so going from gf/den through gf/tex to cN/tex
                    ' gives about the same result as this direct factor.
                    nResult = nValue * gfden_To_cntex
                ElseIf sFrom = "RKM" Then
                    nResult = nValue * RKM_To_cntex
                End If
            ElseIf sTo = "RKM" Then
                If sFrom = "gf/tex" Then
                    nResult = nValue * gftex_To_RKM
                ElseIf sFrom = "gf/den" Then
                    nResult = nValue * gfden_To_RKM
                ElseIf sFrom = "cN/tex" Then
                    nResult = nValue * cntex_To_RKM
                End If
            End If

            ' The unrounded value is shown only when RoundupOutput would not change it. Going
            ' through Double also drops the trailing zeros that Decimal keeps, so 212.0 is shown
            ' as "212".
            If Convert.ToDouble(RoundupOutput(nResult)) = Convert.ToDouble(nResult) Then
                lblDisplay.Text = Convert.ToDouble(nResult)
            Else
                lblDisplay.Text = RoundupOutput(nResult)
            End If
        Catch ex As Exception
            'Send the error message to the display error routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region
#End Region
#End Region

#Region " twist "
#Region " Textile "
#Region "Color Changing"
    ''' <summary>
    ''' Same steps as the tenacity handlers, with the twist group holding only tpi and tpm.
    ''' </summary>
    Private Sub btntpi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntpi.Click
        'Select the unit when button is clicked and determine if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Twist" Then
                    sCurrentGroup = "Twist"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Twist"
                ElseIf sCurrentGroup = "Twist" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            ' With only two units in the group, a disabled tpm is the only possible source.
            If btntpm.Enabled = False Then
                btnFromFeed = "tpm"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btntpi.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTwistPerIM(Val(Trim(lblDisplay.Text)), btnFromFeed, "tpi")
                End If
                MakeButtonSandyBrown(btnFromFeed)
            End If
            MakeButtonWhite(btntpi)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as btntpi_Click, with tpm as the target.
    ''' </summary>
    Private Sub btntpm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btntpm.Click
        'Select the unit when button is clicked and determine if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Twist" Then
                    sCurrentGroup = "Twist"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Twist"
                ElseIf sCurrentGroup = "Twist" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            If btntpi.Enabled = False Then
                btnFromFeed = "tpi"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btntpm.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTwistPerIM(Val(Trim(lblDisplay.Text)), btnFromFeed, "tpm")
                End If
                'This routine restores the previously selected button
                MakeButtonSandyBrown(btnFromFeed)
            End If
            MakeButtonWhite(btntpm)
            Status = True
            lblDisplay.Focus()

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' An empty or unknown name changes nothing.
    ''' </summary>
    Private Sub MakeButtonSandyBrown(ByVal sbtnName As String)
        'this routine gives the named twist button its group color again
        'and enables it
        Try
            If sbtnName = "tpi" Then
                btntpi.BackColor = TwistColor
                btntpi.FlatStyle = FlatStyle.Standard
                btntpi.Enabled = True
            ElseIf sbtnName = "tpm" Then
                btntpm.BackColor = TwistColor
                btntpm.FlatStyle = FlatStyle.Standard
                btntpm.Enabled = True
            End If
        Catch ex As Exception
            'error message passed to display routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region

#Region " Computations "
    ''' <summary>
    ''' Only tpi and tpm are handled. Any other pair leaves nResult at 0 and shows 0.
    ''' </summary>
    Private Sub ConvertTwistPerIM(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        ' determine if conversion from one twist unit to another is required
        Dim nResult As Decimal
        Try
            If sTo = "tpi" Then
                If sFrom = "tpm" Then
                    ' One inch is 0.0254 m, so turns per metre times 0.0254 gives turns per inch.
                    ' Example: 1000 tpm gives 25.4 tpi.
                    nResult = nValue * tpm_To_tpi
                End If
            ElseIf sTo = "tpm" Then
                If sFrom = "tpi" Then
                    ' 39.3700787401575 is 1 / 0.0254. Example: 10 tpi gives 393.700787401575 tpm.
                    nResult = nValue * tpi_To_tpm
                End If
            End If
            If Convert.ToDouble(RoundupOutput(nResult)) = Convert.ToDouble(nResult) Then
                lblDisplay.Text = Convert.ToDouble(nResult)
            Else
                lblDisplay.Text = RoundupOutput(nResult)
            End If
        Catch ex As Exception
            'Send the error message to the display error routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region
#End Region
#End Region

#Region " alpha "
#Region " Textile "
#Region "Color Changing"
    ''' <summary>
    ''' Same steps as the tenacity handlers, with the group holding only alphae and alpham.
    ''' </summary>
    Private Sub btnalphae_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnalphae.Click
        'Select the unit when button is clicked and determine if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Alpha" Then
                    sCurrentGroup = "Alpha"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Alpha"
                ElseIf sCurrentGroup = "Alpha" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            If btnalpham.Enabled = False Then
                btnFromFeed = "alpham"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btnalphae.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTwistMultiplier(Val(Trim(lblDisplay.Text)), btnFromFeed, "alphae")
                End If
                'This routine restores the previously selected button
                MakeButtonCornflowerBlue(btnFromFeed)
            End If
            MakeButtonWhite(btnalphae)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Same steps as btnalphae_Click, with alpham as the target.
    ''' </summary>
    Private Sub btnalpham_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnalpham.Click
        'Select the unit when button is clicked and determine if a conversion has to take place
        Try
            If lblDisplay.Text = "0" Then
                If sCurrentGroup = "" Or sCurrentGroup = "Alpha" Then
                    sCurrentGroup = "Alpha"
                Else
                    Exit Sub
                End If
            Else
                If sCurrentGroup = "" Then
                    lblDisplay.Text = "0"
                    sCurrentGroup = "Alpha"
                ElseIf sCurrentGroup = "Alpha" Then
                    ' do nothing
                Else
                    DisplayError("Cross group unit selected. Click 'C' or 'AC' to resume.")
                    Exit Sub
                End If
            End If
            Dim btnFromFeed As String = ""
            If btnalphae.Enabled = False Then
                btnFromFeed = "alphae"
            Else
                btnFromFeed = ""
            End If
            If btnFromFeed <> "" Then
                If btnalpham.Enabled = True And Not lblDisplay.Text = "0" And Not lblDisplay.Text.Length = 0 And lblDisplay.ForeColor <> Color.Red Then
                    'The following line calls the computation routine which processes the desired conversion
                    ConvertTwistMultiplier(Val(Trim(lblDisplay.Text)), btnFromFeed, "alpham")
                End If
                'This routine restores the previously selected button
                MakeButtonCornflowerBlue(btnFromFeed)
            End If
            MakeButtonWhite(btnalpham)
            Status = True
            lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' An empty or unknown name changes nothing.
    ''' </summary>
    Private Sub MakeButtonCornflowerBlue(ByVal sbtnName As String)
        'this routine gives the named twist multiplier button its group color again
        'and enables it
        Try
            If sbtnName = "alphae" Then
                btnalphae.BackColor = AlphaColor
                btnalphae.FlatStyle = FlatStyle.Standard
                btnalphae.Enabled = True
            ElseIf sbtnName = "alpham" Then
                btnalpham.BackColor = AlphaColor
                btnalpham.FlatStyle = FlatStyle.Standard
                btnalpham.Enabled = True
            End If
        Catch ex As Exception
            'error message passed to display routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region

#Region " Computations "
    ''' <summary>
    ''' Only alphae and alpham are handled. Any other pair shows 0.
    ''' </summary>
    Private Sub ConvertTwistMultiplier(ByVal nValue As Decimal, ByVal sFrom As String, ByVal sTo As String)
        ' determine if conversion from one twist multiplier unit to another is required
        Dim nResult As Decimal
        Try
            If sTo = "alphae" Then
                If sFrom = "alpham" Then
                    ' 0.0330578512396694 is 1 / 30.25, the reciprocal of the factor below. Keep
                    ' the two factors in step.
                    nResult = nValue * alpham_To_alphae
                End If
            ElseIf sTo = "alpham" Then
                If sFrom = "alphae" Then
                    ' Example: 4 gives 4 × 30.25 = 121.00, which is shown as 121.
                    nResult = nValue * alphae_To_alpham
                End If
            End If
            If Convert.ToDouble(RoundupOutput(nResult)) = Convert.ToDouble(nResult) Then
                lblDisplay.Text = Convert.ToDouble(nResult)
            Else
                lblDisplay.Text = RoundupOutput(nResult)
            End If
        Catch ex As Exception
            'Send the error message to the display error routine
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region
#End Region
#End Region
#End Region

End Class
