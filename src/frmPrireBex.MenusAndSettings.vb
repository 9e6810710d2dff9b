' Menu, window-size and settings handlers for the calculator form, all working on the shared
' lblDisplay label and on form-level state kept elsewhere (scale factors, sAppLanguage, Status).
' Resizing recomputes nFormXScaleFactor and nFormYScaleFactor from the original form size, and
' DynamicallyResizeRelocateAllContents then relays out the controls. The display helpers convert
' between grouped text like "1 234 567.25" and bare text: paste and grouping strip spaces first
' and then reformat as needed. The chosen language is applied to menu and button captions by
' UpdateLanguage, saved to RCLangSet.ini beside the executable, and read back by
' GetLanguageSettings through the INIRead and INIWrite wrappers over the Win32 profile-string
' calls.
Imports System.Globalization

Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Size the form returns to on Resize, and the divisor for the scale factors when maximized.
    ''' Declared as Double so that Width / OrgFormWidth keeps its fraction.
    ''' </summary>
    Private Const OrgFormWidth As Double = 353
    Private Const OrgFormHeight As Double = 530

    Private Sub btnResize_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnResize.Click
        Try
            ' Factors go back to 1 before the layout pass so controls are placed at their unscaled
            ' positions. The Size is set last, after the contents have been moved.
            nFormXScaleFactor = 1
            nFormYScaleFactor = 1
            Me.WindowState = FormWindowState.Normal
            DynamicallyResizeRelocateAllContents()
            Me.Size = New Size(OrgFormWidth, OrgFormHeight)
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub frmPrireBex_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.SizeChanged
        Try
            ' While maximized, the maximize box is turned off. Any other state turns it back on in
            ' the Else branch.
            If Me.WindowState.ToString = "Maximized" Then
                Me.MaximizeBox = False
                ' Scaling happens only when both dimensions reach the original size. Example: a
                ' 1280 x 1024 maximized form gives X = 1280 / 353 ≈ 3.63 and Y = 1024 / 530 ≈
                ' 1.93. A smaller screen keeps both factors at 1.
                If Me.Width >= OrgFormWidth And Me.Height >= OrgFormHeight Then
                    nFormXScaleFactor = Me.Width / OrgFormWidth
                    nFormYScaleFactor = Me.Height / OrgFormHeight
                Else
                    nFormXScaleFactor = 1
                    nFormYScaleFactor = 1
                End If
                DynamicallyResizeRelocateAllContents()

                ' After the layout pass, the width is cut to btnNel's right edge plus a 12-pixel
                ' margin scaled by X. The height is cut to btnAC's top plus 63 pixels scaled by Y.
                ' Each dimension uses these edges only when its own factor is not 1.
                If nFormXScaleFactor <> 1 Then
                    Me.Width = CInt(btnNel.Location.X + btnNel.Size.Width + (12 * nFormXScaleFactor))
                Else
                    Me.Width = CInt(OrgFormWidth)
                End If
                If nFormYScaleFactor <> 1 Then
                    Me.Height = CInt(btnAC.Location.Y + (63 * nFormYScaleFactor))
                Else
                    Me.Height = CInt(OrgFormHeight)
                End If
            Else
                Me.MaximizeBox = True
            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Resets the buttons of one named unit group to that group's colour helper. Any name not
    ''' matched here, including an empty one, resets every group at once.
    ''' </summary>
    Private Sub RemoveWhiteColor(ByVal sGroupName As String)
        Try
            If sGroupName = "Length" Then
                MakeButtonDarkKhaki("inch")
                MakeButtonDarkKhaki("cm")
                MakeButtonDarkKhaki("yd")
                MakeButtonDarkKhaki("m")
            ElseIf sGroupName = "Weight" Then
                MakeButtonLightSlateGray("oz")
                MakeButtonLightSlateGray("gr")
                MakeButtonLightSlateGray("lb")
                MakeButtonLightSlateGray("kg")
            ElseIf sGroupName = "Pressure" Then
                MakeButtonRosyBrown("bar")
                MakeButtonRosyBrown("Pa")
            ElseIf sGroupName = "Temperature" Then
                MakeButtonYellowGreen("DegC")
                MakeButtonYellowGreen("DegF")
            ElseIf sGroupName = "Tenacity" Then
                MakeButtonGray("gf/tex")
                MakeButtonGray("gf/den")
                MakeButtonGray("cN/tex")
                MakeButtonGray("RKM")
            ElseIf sGroupName = "Alpha" Then
                MakeButtonCornflowerBlue("alphae")
                MakeButtonCornflowerBlue("alpham")
            ElseIf sGroupName = "Twist" Then
                MakeButtonSandyBrown("tpi")
                MakeButtonSandyBrown("tpm")
            ElseIf sGroupName = "Count" Then
                MakeButtonLightSkyBlue("Nm")
                MakeButtonLightSkyBlue("NeC")
                MakeButtonLightSkyBlue("Nel")
                MakeButtonLightSkyBlue("NeK")
                MakeButtonLightSkyBlue("NeW")
                MakeButtonLightSkyBlue("den")
                MakeButtonLightSkyBlue("tex")
                MakeButtonLightSkyBlue("dtex")
            Else
                MakeButtonDarkKhaki("inch")
                MakeButtonDarkKhaki("cm")
                MakeButtonDarkKhaki("yd")
                MakeButtonDarkKhaki("m")

                MakeButtonLightSlateGray("oz")
                MakeButtonLightSlateGray("gr")
                MakeButtonLightSlateGray("lb")
                MakeButtonLightSlateGray("kg")

                MakeButtonRosyBrown("bar")
                MakeButtonRosyBrown("Pa")


                MakeButtonYellowGreen("DegC")
                MakeButtonYellowGreen("DegF")

                MakeButtonGray("gf/tex")
                MakeButtonGray("gf/den")
                MakeButtonGray("cN/tex")
                MakeButtonGray("RKM")

                MakeButtonCornflowerBlue("alphae")
                MakeButtonCornflowerBlue("alpham")

                MakeButtonSandyBrown("tpi")
                MakeButtonSandyBrown("tpm")

                MakeButtonLightSkyBlue("Nm")
                MakeButtonLightSkyBlue("NeC")
                MakeButtonLightSkyBlue("Nel")
                MakeButtonLightSkyBlue("NeK")
                MakeButtonLightSkyBlue("NeW")
                MakeButtonLightSkyBlue("den")
                MakeButtonLightSkyBlue("tex")
                MakeButtonLightSkyBlue("dtex")

            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub pcImage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pcImage.Click
        Try
            ' The address is opened by the shell's default handler. If no handler exists, the
            ' exception is shown through DisplayError.
            Process.Start("http://www.textile-calculator.example")
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click
        Try
            ' Which help dialog opens depends on sAppLanguage. Any value other than the two tested
            ' shows nothing. Focus goes back to the display either way.
            If (sAppLanguage = "English") Then
                frmHelp.ShowDialog(Me)
            ElseIf (sAppLanguage = "Chinese") Then
                frmChineseHelp.ShowDialog(Me)
            End If
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub mnuDigitGrouping_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuDigitGrouping.Click
        Try
            ' The item checks itself on click, so Checked already tells the wanted view.
            If Me.lblDisplay.ForeColor <> Color.Red Then
                If mnuDigitGrouping.Checked Then
                    ' Existing spaces are stripped first, so AddDigitGrouping's length and decimal
                    ' checks see the bare number and spaces are never doubled.
                    Me.lblDisplay.Text = AddDigitGrouping(RemoveDigitGrouping(Me.lblDisplay.Text))
                Else
                    Me.lblDisplay.Text = RemoveDigitGrouping(Me.lblDisplay.Text)
                End If
            End If
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Formats a display string with a space every three digits, keeping as many decimals as were
    ''' typed, e.g. "1234567.25" becomes "1 234 567.25" and "1234567" becomes "1 234 567". Strings
    ''' in E notation (E+ or E-) or longer than 15 characters come back unchanged, and any failure
    ''' returns "0".
    ''' </summary>
    Private Function AddDigitGrouping(ByVal sValue As String) As String
        Try
            Dim nfi As NumberFormatInfo
            ' A new culture object is created with user overrides, so its NumberFormat can be
            ' changed. The separator and decimal settings below affect only this call.
            nfi = New CultureInfo("en-us", True).NumberFormat
            If InStr(sValue, ".", CompareMethod.Text) = 0 Then
                nfi.NumberDecimalDigits = 0
            Else
                nfi.NumberDecimalDigits = GetDecimalCount(sValue)
            End If
            nfi.NumberGroupSeparator = " "
            Dim dValue As Double = Val(sValue)
            ' CompareMethod.Text makes the test case-insensitive, so a lowercase "e" also counts
            ' as E notation.
            If InStr(sValue, "E", CompareMethod.Text) = 0 Then
                ' The 15-character limit is measured on the ungrouped text. This is the same
                ' length at which CheckLblDisplayLength starts to return False.
                If RemoveDigitGrouping(sValue).Length > 15 Then
                    Return sValue
                Else
                    ' Val ignores embedded spaces, so dValue is right even if sValue still held
                    ' separators. The "n" format then inserts a space every three digits and pads
                    ' or rounds to the counted decimals.
                    Return dValue.ToString("n", nfi)
                End If
            Else
                Return sValue
            End If

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            Return "0"
        End Try
    End Function

    Private Function RemoveDigitGrouping(ByVal sValue As String) As String
        Try
            Return sValue.Replace(" ", "")
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            Return "0"
        End Try
    End Function

    Private Sub mnuCopy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuCopy.Click
        Try
            ' Empty text, a plain "0" and red text are not copied. The second argument keeps the
            ' data on the clipboard after the application exits.
            If Me.lblDisplay.Text.Length > 0 And Me.lblDisplay.Text <> "0" And Me.lblDisplay.ForeColor <> Color.Red Then
                Clipboard.SetDataObject(Me.lblDisplay.Text, True)
            End If
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub mnuPaste_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPaste.Click
        Try
            If Clipboard.ContainsData(DataFormats.Text) And Me.lblDisplay.ForeColor <> Color.Red Then
                ' The clipboard text is accepted only if it is numeric once its spaces are
                ' removed. For example, "1 234.5" passes as "1234.5".
                If IsNumeric(RemoveDigitGrouping(CStr(Clipboard.GetData(DataFormats.Text)))) Then

                    ' When Status is False, the pasted digits are appended to the current text,
                    ' unless that text is "0", which is replaced. When Status is True, the text is
                    ' always replaced and Status is cleared, so the next paste appends.
                    If Status = False Then
                        If Me.lblDisplay.Text <> "0" Then
                            Me.lblDisplay.Text = Me.lblDisplay.Text & RemoveDigitGrouping(CStr(Clipboard.GetData(DataFormats.Text)))
                        Else
                            Me.lblDisplay.Text = RemoveDigitGrouping(CStr(Clipboard.GetData(DataFormats.Text)))
                        End If
                    Else
                        Me.lblDisplay.Text = RemoveDigitGrouping(CStr(Clipboard.GetData(DataFormats.Text)))
                        Status = False
                    End If

                End If


            End If
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Counts the characters after the first dot. Example: "1234567.25" has the dot at 1-based
    ''' position 8 and length 10, giving 2. Both "12." and text without a dot give 0.
    ''' </summary>
    Private Function GetDecimalCount(ByVal sValue As String) As Integer
        Try
            Dim nCount As Integer = 0
            Dim nIndex As Integer
            nIndex = InStr(sValue, ".", CompareMethod.Text)
            If nIndex > 0 Then
                If (Len(sValue) - nIndex) > 0 Then
                    nCount = Len(sValue) - nIndex
                End If
            End If
            Return nCount
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            Return 0
        End Try
    End Function

    Private Sub lblDisplay_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDisplay.GotFocus

        Try
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Private Sub lblDisplay_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblDisplay.TextChanged

    End Sub

    ''' <summary>
    ''' Returns True while more characters may be entered, meaning the ungrouped display has fewer
    ''' than 15 characters. For example, "12 345" becomes "12345", of length 5, and returns True.
    ''' </summary>
    Private Function CheckLblDisplayLength() As Boolean
        Try
            Dim bResult As Boolean = False
            Dim sValue As String
            sValue = RemoveDigitGrouping(Me.lblDisplay.Text)
            If RemoveDigitGrouping(sValue).Length >= 15 Then
                bResult = False
            Else
                bResult = True
            End If
            Return bResult

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            Return False
        End Try
    End Function

    Private Function ReplaceEwithPower(ByVal sInput As String) As String
        Try
            ' Only positive exponents are rewritten. For example, "1.5E+20" becomes "1.5 * 10^
            ' 20", while "1.5E-20" is returned unchanged.
            Return sInput.Replace("E+", " * 10^ ")
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            Return ""
        End Try
    End Function


    Private Sub lblDisplay_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblDisplay.Click

    End Sub


    Private Sub mnuLanguage_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLanguage.SelectedIndexChanged
        Try
            ' Index 1 selects English and index 2 selects Chinese. Index 0, or no selection,
            ' changes nothing. The captions are updated before sAppLanguage is set, and
            ' sAppLanguage later decides which help dialog opens.
            If (Me.mnuLanguage.SelectedIndex = 1) Then
                UpdateLanguage("English")
                sAppLanguage = "English"
            ElseIf (Me.mnuLanguage.SelectedIndex = 2) Then
                UpdateLanguage("Chinese")
                sAppLanguage = "Chinese"
            End If
            Me.lblDisplay.Focus()
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Sets both the font and the caption of the menu items and the two text buttons. Any language
    ''' string other than the two handled leaves them as they are.
    ''' </summary>
    Private Sub UpdateLanguage(ByVal sLanguage As String)
        Try
            If (sLanguage = "English") Then
                mnuEdit.Font = EnglishFont
                mnuEdit.Text = "Edit"
                mnuCopy.Font = EnglishFont
                mnuCopy.Text = "Copy   Ctrl+C"
                mnuPaste.Font = EnglishFont
                mnuPaste.Text = "Paste   Ctrl+V"

                mnuView.Font = EnglishFont
                mnuView.Text = "View"
                mnuDigitGrouping.Font = EnglishFont
                mnuDigitGrouping.Text = "Digit grouping"

                mnuHelp.Font = EnglishFont
                mnuHelp.Text = "Help"
                mnuAbout.Font = EnglishFont
                mnuAbout.Text = "About PrireBex"

                btnRoundOff.Font = EnglishFont
                btnRoundOff.Text = "Round off"
                btnResize.Font = EnglishFont
                btnResize.Text = "Resize"

            ElseIf (sLanguage = "Chinese") Then
                mnuEdit.Font = chineseFont
                mnuEdit.Text = "编辑"
                mnuCopy.Font = chineseFont
                mnuCopy.Text = "复制   Ctrl+C"
                mnuPaste.Font = chineseFont
                mnuPaste.Text = "粘贴   Ctrl+V"

                mnuView.Font = chineseFont
                mnuView.Text = "视图"
                mnuDigitGrouping.Font = chineseFont
                mnuDigitGrouping.Text = "数字分组"

                mnuHelp.Font = chineseFont
                mnuHelp.Text = "帮助"
                mnuAbout.Font = chineseFont
                mnuAbout.Text = "关于立达计算器"

                btnRoundOff.Font = chineseFont
                btnRoundOff.Text = "四舍五入"
                btnResize.Font = chineseFont
                btnResize.Text = "恢复视窗"
            End If

        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal DefaultValue As String) As String
        Try
            Dim num As Integer
            Dim buf As String
            ' GetPrivateProfileString writes into this 1024-character space-filled buffer. It
            ' returns the number of characters copied, not counting the terminating null, so only
            ' that prefix is kept. Longer values come back truncated.
            buf = Space(1024)
            num = GetPrivateProfileString(SectionName, KeyName, DefaultValue, buf, buf.Length, INIPath)
            ' A missing key with the empty default gives 0, and an empty string is returned.
            If num > 0 Then
                INIRead = buf.Substring(0, num)
            Else
                INIRead = ""
            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            INIRead = ""
        End Try
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String) As String
        Try
            INIRead = INIRead(INIPath, SectionName, KeyName, "")
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            INIRead = ""
        End Try
    End Function

    Public Function INIRead(ByVal INIPath As String, ByVal SectionName As String) As String
        Try
            ' A null key name makes the API return every key name in the section, separated by
            ' null characters, in the same buffer.
            INIRead = INIRead(INIPath, SectionName, vbNullString, "")
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            INIRead = ""
        End Try
    End Function

    Public Function INIRead(ByVal INIPath As String) As String
        Try
            ' A null section name makes the API return every section name in the file, separated
            ' by null characters.
            INIRead = INIRead(INIPath, vbNullString, vbNullString, "")
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
            INIRead = ""
        End Try
    End Function

    Public Sub INIWrite(ByVal INIPath As String, ByVal SectionName As String, ByVal KeyName As String, ByVal TheValue As String)
        Try
            ' The API creates the file, section or key if missing and overwrites an existing
            ' value. Its return value is not checked, so a failed write goes unreported.
            WritePrivateProfileString(SectionName, KeyName, TheValue, INIPath)
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Public Sub WriteIniFile()
        Try
            ' The language combo's caption is saved as typed, trimmed of surrounding spaces, under
            ' section LangSet, key Language.
            Dim sLanguage As String = Trim(mnuLanguage.Text)
            Dim sIniPath As String
            sIniPath = System.Windows.Forms.Application.StartupPath & "\RCLangSet.ini"
            INIWrite(sIniPath, "LangSet", "Language", sLanguage)
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

    Public Sub GetLanguageSettings()
        Try
            Dim sLanguage As String

            Dim sIniPath As String = System.Windows.Forms.Application.StartupPath & "\RCLangSet.ini"
            ' With no settings file, English is assumed. If the file exists but has no Language
            ' key, INIRead returns an empty string and the combo text is set to it.
            If System.IO.File.Exists(sIniPath) = False Then
                mnuLanguage.Text = "English"
            Else
                ' The section is written as "LangSet" but read as "LAngSet". This works because
                ' Windows profile lookups ignore case in section names.
                sLanguage = INIRead(sIniPath, "LAngSet", "Language")
                mnuLanguage.Text = sLanguage
            End If
        Catch ex As Exception
            DisplayError(ex.Message.ToString)
        End Try
    End Sub

End Class
