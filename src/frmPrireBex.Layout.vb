Option Explicit On
Imports Microsoft.VisualBasic.ControlChars

Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

#Region "Dynamic Resizing Functions and Subs"

    ''' <summary>
    ''' Moves, resizes and re-fonts every control on the form. Each position and size is a
    ''' design-time value multiplied by nFormXScaleFactor or nFormYScaleFactor, so both factors must
    ''' be set before this runs. With a factor of 1, the layout matches the design values.
    ''' </summary>
    Private Sub DynamicallyResizeRelocateAllContents()
        ' All five fonts are created before any control is touched, so an exception while building
        ' a font leaves every control as it was. Only a failure in one of the later With blocks
        ' leaves a half-applied layout.
        Try
            ' Used only to choose a font band. Positions and sizes below multiply by the X or Y
            ' factor directly, so a form stretched only horizontally gets wider controls and
            ' larger text but unchanged control heights.
            Dim LongestFormScaleFactor As Single
            ' Holds the display label's font for this pass. Its size and style depend on both the
            ' band and whether lblDisplay is red at the moment this routine runs.
            Dim drawingFontDisplay As System.Drawing.Font
            ' Applied only to lblMemory.
            Dim drawingFontMemoryDisplay As System.Drawing.Font
            ' Plain font shared by the help button, every converter button and every calculator
            ' key except the ten digit keys.
            Dim drawingFontFuncButtonText As System.Drawing.Font
            ' Bold twin of the function-button font, with the same family and the same size in
            ' each band. It is assigned only to btn_Num_0 through btn_Num_9.
            Dim drawingFontStdCalciFuncButtonText As System.Drawing.Font
            ' Despite its name, this font is assigned only to btnRoundOff and btnResize, and its
            ' family is read from btnRoundOff's own font.
            Dim drawingFontStdCalciNumpadButtonText As System.Drawing.Font


            ' The font size follows the larger of the two factors, so stretching in only one
            ' direction still enlarges the text. When the factors are equal, X is taken, which is
            ' the same value.
            If nFormXScaleFactor > nFormYScaleFactor Then
                ' Example: an X factor of 1.8 and a Y factor of 1.2 give 1.8, which lands in the
                ' medium band.
                LongestFormScaleFactor = nFormXScaleFactor
            ElseIf nFormYScaleFactor > nFormXScaleFactor Then
                ' Example: X 2 and Y 3 give 3, the large band, even though controls are only
                ' doubled horizontally.
                LongestFormScaleFactor = nFormYScaleFactor
            Else
                ' Example: both factors at 1, the design size, give 1 and the small band.
                LongestFormScaleFactor = nFormXScaleFactor
            End If

            ' The bands are: up to 1, small fonts; above 1.5 and below 2.5, medium; above 2.5 and
            ' below 4, large. Anything else, which includes values above 1 up to 1.5, exactly 2.5,
            ' and 4 or more, falls to the last branch and gets the same small sizes as the first
            ' band.
            If LongestFormScaleFactor <= 1 Then 'more precisely, nFormscale factor is 1 (Go by the Longest FormXScaleFactor)
                ' Red display text is drawn italic bold. In the small band it also drops from 14
                ' to 8.25 points, while in the larger bands red and normal text share one size.
                If lblDisplay.ForeColor = System.Drawing.Color.Red Then
                    ' Only size and style are replaced here. The family is read from the label's
                    ' current font, so whatever family the designer set survives every resize. Red
                    ' text at factor 1 gives 8.25 pt italic bold.
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 8.25, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
                Else
                    ' Normal display text in the small band is 14 pt bold, with no italic.
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 14.0, System.Drawing.FontStyle.Bold)
                End If
                ' Built without a style argument, so the memory text is regular weight, at 7 pt in
                ' this band.
                drawingFontMemoryDisplay = New System.Drawing.Font(lblMemory.Font.FontFamily, 7)
                ' btnInch's family is borrowed for every button that uses this font. Changing
                ' btnInch's font family in the designer therefore changes the family on all
                ' converter and calculator keys at the next resize.
                drawingFontFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 8)
                ' Same family and size as the function font, only bold, so digit keys and the
                ' other keys share one point size in each band.
                drawingFontStdCalciFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 8, System.Drawing.FontStyle.Bold)
                ' Round-off and resize text is 8 pt regular here, the same size as the function
                ' buttons but in btnRoundOff's family.
                drawingFontStdCalciNumpadButtonText = New System.Drawing.Font(btnRoundOff.Font.FontFamily, 8)
            ElseIf LongestFormScaleFactor > 1.5 And LongestFormScaleFactor < 2.5 Then
                ' Reached for factors strictly between 1.5 and 2.5, for example 2. A factor of
                ' exactly 1.5 fails the strict test and drops through to the final branch.
                If lblDisplay.ForeColor = System.Drawing.Color.Red Then
                    ' In this band, italic is the only difference for red text. Both variants are
                    ' 18 pt.
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 18.0, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
                Else
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 18.0, System.Drawing.FontStyle.Bold)
                End If
                ' Memory text grows by one point per band: 7, 8, then 9.
                drawingFontMemoryDisplay = New System.Drawing.Font(lblMemory.Font.FontFamily, 8)
                ' Function text grows by two points per band: 8, 10, then 12.
                drawingFontFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 10)
                ' The bold digit font keeps pace with the plain function font at 10 pt.
                drawingFontStdCalciFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 10, System.Drawing.FontStyle.Bold)
                ' Round-off and resize text grows in step with the function text, at 10 pt here.
                drawingFontStdCalciNumpadButtonText = New System.Drawing.Font(btnRoundOff.Font.FontFamily, 10)
            ElseIf LongestFormScaleFactor > 2.5 And LongestFormScaleFactor < 4 Then
                ' Reached for factors strictly between 2.5 and 4, for example 3. Exactly 2.5, and
                ' anything from 4 up, skip this branch.
                If lblDisplay.ForeColor = System.Drawing.Color.Red Then
                    ' 22 pt in both variants, the largest display size any band produces.
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 22.0, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
                Else
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 22.0, System.Drawing.FontStyle.Bold)
                End If
                ' 9 pt, the largest memory size.
                drawingFontMemoryDisplay = New System.Drawing.Font(lblMemory.Font.FontFamily, 9)
                ' 12 pt, the largest function-button size.
                drawingFontFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 12)
                drawingFontStdCalciFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 12, System.Drawing.FontStyle.Bold)
                drawingFontStdCalciNumpadButtonText = New System.Drawing.Font(btnRoundOff.Font.FontFamily, 12)
            Else
                ' Catch-all branch whose sizes copy the first band. A factor of 1.2 enlarges every
                ' control by 20 percent while the text stays at design size. A factor of 5 puts 8
                ' pt text on buttons five times the design size.
                If lblDisplay.ForeColor = System.Drawing.Color.Red Then
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 8.25, System.Drawing.FontStyle.Italic Or System.Drawing.FontStyle.Bold)
                Else
                    drawingFontDisplay = New System.Drawing.Font(lblDisplay.Font.FontFamily, 14.0, System.Drawing.FontStyle.Bold)
                End If
                drawingFontMemoryDisplay = New System.Drawing.Font(lblMemory.Font.FontFamily, 7)
                drawingFontFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 8) 'NO MID CASE for drawing small fonts
                drawingFontStdCalciFuncButtonText = New System.Drawing.Font(btnInch.Font.FontFamily, 8, System.Drawing.FontStyle.Bold) 'NO MID CASE for drawing small fonts
                drawingFontStdCalciNumpadButtonText = New System.Drawing.Font(btnRoundOff.Font.FontFamily, 8) 'NO MID CASE for drawing small fonts
            End If

            ' The title panel must be sized before pcImage, because the image's X is computed from
            ' pnlTitle.Width.
            With pnlTitle
                ' Point and Size take integers, so each Single product is converted by rounding.
                ' For example, 89 * 1.25 = 111.25 gives 111.
                .Location = New System.Drawing.Point(pnlTitleX * nFormXScaleFactor, pnlTitleY * nFormYScaleFactor)
                ' Width scales by X and height by Y, independently. At X 2 and Y 1, a 100 by 20
                ' panel becomes 200 by 20.
                .Size = New System.Drawing.Size(pnlTitleWidth * nFormXScaleFactor, pnlTitleHeight * nFormYScaleFactor)
            End With
            ' Runs after pnlTitle is sized, so pnlTitle.Width and pnlTitle.Location.Y already
            ' reflect the current factors when the image position is computed.
            With pcImage
                ' This keeps the image 15 scaled units in from the panel's right edge, 14 units
                ' below the panel top. pcImage.Width itself is not scaled here. Example at factor
                ' 1: with a panel width of 400 and an image width of 48, X = 400 - 48 - 15 = 337.
                .Location = New System.Drawing.Point(pnlTitle.Width - pcImage.Width - 15 * nFormXScaleFactor, pnlTitle.Location.Y + 14 * nFormYScaleFactor)
            End With


            ' Placed after the title block. Nothing below reads lblDisplay's geometry, so its
            ' position in the sequence matters only for the font it receives.
            With lblDisplay
                ' The display's position and size come from the lblDisplay* fields rather than
                ' literals, so changing those fields moves the display at every scale.
                .Location = New System.Drawing.Point(lblDisplayX * nFormXScaleFactor, lblDisplayY * nFormYScaleFactor)
                ' As with every control, width and height scale separately, so the label's aspect
                ' ratio follows the form's. When a product ends exactly in .5, the implicit
                ' conversion rounds to the even integer. For example, 25 * 1.5 = 37.5 gives 38,
                ' and 27 * 1.5 = 40.5 gives 40.
                .Size = New System.Drawing.Size(lblDisplayWidth * nFormXScaleFactor, lblDisplayHeight * nFormYScaleFactor)
                ' The red-or-not choice was made from ForeColor at the start of this call. If
                ' ForeColor changes later, the font style does not follow until this routine runs
                ' again.
                lblDisplay.Font = drawingFontDisplay
            End With
            ' The memory label is positioned from its own lblMemory* fields, so it moves
            ' independently of the display above it.
            With lblMemory
                ' The memory label sits at fixed design coordinates (9, 89), just above the button
                ' row at Y 110.
                .Location = New System.Drawing.Point(lblMemoryX * nFormXScaleFactor, lblMemoryY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(lblMemoryWidth * nFormXScaleFactor, lblMemoryHeight * nFormYScaleFactor)
                ' Receives the memory size for the current band: 7, 8 or 9 pt.
                lblMemory.Font = drawingFontMemoryDisplay
            End With
            ' btnRoundOff sets the pattern of font plus colour-with-white-check that btnResize and
            ' btnHelp repeat for the top row.
            With btnRoundOff
                ' The top row (round-off, resize, help) sits at design Y 110, above the converter
                ' grid that starts at 140.
                .Location = New System.Drawing.Point(btnRoundOffX * nFormXScaleFactor, btnRoundOffY * nFormYScaleFactor)
                ' Sized from its own btnRoundOff* width and height fields rather than the shared
                ' converter or calculator sizes.
                .Size = New System.Drawing.Size(btnRoundOffWidth * nFormXScaleFactor, btnRoundOffHeight * nFormYScaleFactor)
                ' The round-off and resize buttons use the StdCalciNumpad font, and help uses the
                ' function-button font, so the three can differ in size only through those two
                ' font choices.
                btnRoundOff.Font = drawingFontStdCalciNumpadButtonText
                ' A button whose background is already white keeps it. Any other color is reset to
                ' the group color on every resize, so a color change other than white does not
                ' survive a resize.
                If .BackColor <> Color.White Then .BackColor = RoundOffColor
            End With
            ' Shares RoundOffColor with round-off and help, so all three top-row buttons reset to
            ' one colour.
            With btnResize
                .Location = New System.Drawing.Point(btnResizeX * nFormXScaleFactor, btnResizeY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnResizeWidth * nFormXScaleFactor, btnResizeHeight * nFormYScaleFactor)
                ' Same font object as btnRoundOff, so the two always show identical text size and
                ' family.
                btnResize.Font = drawingFontStdCalciNumpadButtonText
                ' Same white check as round-off. A button made white by MakeButtonWhite stays
                ' white through this resize.
                If .BackColor <> Color.White Then .BackColor = RoundOffColor
            End With
            ' Help is the third top-row button and also has its own size fields.
            With btnHelp
                .Location = New System.Drawing.Point(btnHelpX * nFormXScaleFactor, btnHelpY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnHelpWidth * nFormXScaleFactor, btnHelpHeight * nFormYScaleFactor)
                ' Help takes the function-button font rather than the numpad font its two
                ' neighbours use, so its family comes from btnInch.
                btnHelp.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = RoundOffColor
            End With
            '-------------------------------


            With btnInch
                ' Converter buttons form a grid. The columns are at X 4, 89, 174 and 259, which
                ' are 85 units apart, and the rows start at Y 140 and step by 27. With a height of
                ' 25, that leaves a 2-unit gap between rows. Length, weight, pressure and
                ' temperature fill the two left columns. Count, twist and alpha fill the two right
                ' columns.
                .Location = New System.Drawing.Point(btnInchX * nFormXScaleFactor, btnInchY * nFormYScaleFactor)
                ' All converter buttons share btnConvertWidth. It should stay at or below 85 in
                ' design units, or neighboring columns overlap.
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                ' Every converter button shares this one font object. The band decides whether it
                ' is 8, 10 or 12 pt.
                btnInch.Font = drawingFontFuncButtonText
                ' Checking for white preserves the marker MakeButtonWhite sets. This routine never
                ' touches FlatStyle or Enabled, so a marked button also stays flat and disabled
                ' across resizes. Any other colour reverts to LengthColor.
                If .BackColor <> Color.White Then .BackColor = LengthColor
            End With
            ' The length group continues. btncm shares LengthColor, the converter size and the
            ' function font with btnInch, and differs only in its X and Y fields.
            With btncm
                .Location = New System.Drawing.Point(btncmX * nFormXScaleFactor, btncmY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btncm.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = LengthColor
            End With
            With btnm
                .Location = New System.Drawing.Point(btnmX * nFormXScaleFactor, btnmY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnm.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = LengthColor
            End With
            With btnyd
                .Location = New System.Drawing.Point(btnydX * nFormXScaleFactor, btnydY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnyd.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = LengthColor
            End With
            ' First of the weight group. The four weight buttons use WeightColor with the same
            ' white check as the length buttons.
            With btnoz
                .Location = New System.Drawing.Point(btnozX * nFormXScaleFactor, btnozY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnoz.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = WeightColor
            End With
            With btngr
                .Location = New System.Drawing.Point(btngrX * nFormXScaleFactor, btngrY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btngr.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = WeightColor
            End With
            With btnlb
                .Location = New System.Drawing.Point(btnlbX * nFormXScaleFactor, btnlbY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnlb.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = WeightColor
            End With
            With btnkg
                .Location = New System.Drawing.Point(btnkgX * nFormXScaleFactor, btnkgY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnkg.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = WeightColor
            End With
            ' Pressure group: btnbar and btnpa share PressureColor.
            With btnbar
                .Location = New System.Drawing.Point(btnbarX * nFormXScaleFactor, btnbarY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnbar.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = PressureColor
            End With
            With btnpa
                .Location = New System.Drawing.Point(btnpaX * nFormXScaleFactor, btnpaY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnpa.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = PressureColor
            End With
            ' Temperature group: btndegc and btndegf share TemperatureColor.
            With btndegc
                .Location = New System.Drawing.Point(btndegcX * nFormXScaleFactor, btndegcY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btndegc.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TemperatureColor
            End With
            With btndegf
                .Location = New System.Drawing.Point(btndegfX * nFormXScaleFactor, btndegfY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btndegf.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TemperatureColor
            End With
            With btngftex
                ' The tenacity row at Y 302 is the only converter row that spans all four columns.
                .Location = New System.Drawing.Point(btngftexX * nFormXScaleFactor, btngftexY * nFormYScaleFactor)
                ' Tenacity buttons use the same btnConvertWidth as every other converter. Four of
                ' them fit across the row without touching only while that width stays within the
                ' column pitch.
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btngftex.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TenacityColor
            End With
            ' btngfden, btncNtex and btnRKM join btngftex in TenacityColor.
            With btngfden
                .Location = New System.Drawing.Point(btngfdenX * nFormXScaleFactor, btngfdenY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btngfden.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TenacityColor
            End With
            With btncNtex
                .Location = New System.Drawing.Point(btncNtexX * nFormXScaleFactor, btncNtexY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btncNtex.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TenacityColor
            End With
            With btnRKM
                .Location = New System.Drawing.Point(btnRKMX * nFormXScaleFactor, btnRKMY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnRKM.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TenacityColor
            End With
            ' Alpha group: btnalphae and btnalpham share AlphaColor.
            With btnalphae
                .Location = New System.Drawing.Point(btnalphaeX * nFormXScaleFactor, btnalphaeY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnalphae.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = AlphaColor
            End With
            With btnalpham
                .Location = New System.Drawing.Point(btnalphamX * nFormXScaleFactor, btnalphamY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnalpham.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = AlphaColor
            End With
            ' Twist group: btntpi and btntpm share TwistColor.
            With btntpi
                .Location = New System.Drawing.Point(btntpiX * nFormXScaleFactor, btntpiY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btntpi.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TwistColor
            End With
            With btntpm
                .Location = New System.Drawing.Point(btntpmX * nFormXScaleFactor, btntpmY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btntpm.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = TwistColor
            End With
            With btnNm
                ' Count buttons take the right-hand block from Y 140 to 221, so the same rows as
                ' the length and weight buttons on the left.
                .Location = New System.Drawing.Point(btnNmX * nFormXScaleFactor, btnNmY * nFormYScaleFactor)
                ' Count buttons share btnConvertWidth and btnConvertHeight with the left-hand
                ' converters, so one change to those fields resizes both blocks together.
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnNm.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btnNel
                ' The Y field is written btnnelY here. Visual Basic names are case-insensitive, so
                ' this is the same field as btnNelY.
                .Location = New System.Drawing.Point(btnNelX * nFormXScaleFactor, btnnelY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnNel.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            ' The count group continues. btnNeC through btnNeK all fall back to CountColor unless
            ' already white.
            With btnNeC
                .Location = New System.Drawing.Point(btnNeCX * nFormXScaleFactor, btnNeCY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnNeC.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btnNeW
                .Location = New System.Drawing.Point(btnNeWX * nFormXScaleFactor, btnNeWY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnNeW.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btntex
                .Location = New System.Drawing.Point(btntexX * nFormXScaleFactor, btntexY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btntex.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btndtex
                .Location = New System.Drawing.Point(btndtexX * nFormXScaleFactor, btndtexY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btndtex.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btnden
                .Location = New System.Drawing.Point(btndenX * nFormXScaleFactor, btndenY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnden.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btnNeK
                .Location = New System.Drawing.Point(btnNeKX * nFormXScaleFactor, btnNeKY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnConvertWidth * nFormXScaleFactor, btnConvertHeight * nFormYScaleFactor)
                btnNeK.Font = drawingFontFuncButtonText
                If .BackColor <> Color.White Then .BackColor = CountColor
            End With
            With btnpercentage
                ' The standard calculator grid has five columns at X 4, 72, 140, 208 and 276,
                ' which are 68 apart, with rows from Y 329 to 464 stepping by 27. btnStdCalciWidth
                ' should stay at or below 68 in design units to avoid overlap.
                .Location = New System.Drawing.Point(btnpercentageX * nFormXScaleFactor, btnpercentageY * nFormYScaleFactor)
                ' Calculator keys take their size from btnStdCalciWidth and btnStdCalciHeight,
                ' which are separate from the converter size fields, so the two grids can be
                ' resized independently.
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnpercentage.Font = drawingFontFuncButtonText
                ' Unlike the converter buttons, calculator buttons always get StdCalciColor, with
                ' no white check, so any other background set on them is replaced on every resize.
                .BackColor = StdCalciColor
            End With
            With btnnumSign
                ' btnnumsignY and btnnumSignY name the same field, because Visual Basic ignores
                ' case in identifiers.
                .Location = New System.Drawing.Point(btnnumSignX * nFormXScaleFactor, btnnumsignY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnnumSign.Font = drawingFontFuncButtonText
                ' With no white check, a calculator key marked by MakeButtonWhite would lose its
                ' white colour here. It would keep the flat style and disabled state, which this
                ' routine does not reset.
                .BackColor = StdCalciColor
            End With
            With btnEXP
                .Location = New System.Drawing.Point(btnEXPX * nFormXScaleFactor, btnEXPY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnEXP.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnStartBracket
                .Location = New System.Drawing.Point(btnStartBracketX * nFormXScaleFactor, btnStartBracketY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnStartBracket.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnCloseBracket
                .Location = New System.Drawing.Point(btnCloseBracketX * nFormXScaleFactor, btnCloseBracketY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnCloseBracket.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            '----------------------------------------
            With btn_Operator_Multi
                ' Operator keys use the plain function font, not the bold digit font.
                .Location = New System.Drawing.Point(btn_Operator_MultiX * nFormXScaleFactor, btn_Operator_MultiY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Operator_Multi.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Operator_div
                .Location = New System.Drawing.Point(btn_Operator_divX * nFormXScaleFactor, btn_Operator_divY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Operator_div.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnSquare
                .Location = New System.Drawing.Point(btnSquareX * nFormXScaleFactor, btnSquareY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnSquare.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnSqrt
                .Location = New System.Drawing.Point(btnSqrtX * nFormXScaleFactor, btnSqrtY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnSqrt.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnInverse
                .Location = New System.Drawing.Point(btnInverseX * nFormXScaleFactor, btnInverseY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnInverse.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            '--------------------------------------------------------
            With btn_Operator_Subt
                .Location = New System.Drawing.Point(btn_Operator_SubtX * nFormXScaleFactor, btn_Operator_SubtY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Operator_Subt.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_7
                .Location = New System.Drawing.Point(btn_Num_7X * nFormXScaleFactor, btn_Num_7Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                ' Digit buttons use the bold StdCalciFunc font. Operators, memory keys and other
                ' calculator keys use the plain function-button font, so digits stand out at every
                ' scale.
                btn_Num_7.Font = drawingFontStdCalciFuncButtonText
                ' Digit keys share StdCalciColor with operators, so only the bold font sets them
                ' apart.
                .BackColor = StdCalciColor
            End With
            With btn_Num_8
                .Location = New System.Drawing.Point(btn_Num_8X * nFormXScaleFactor, btn_Num_8Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_8.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_9
                .Location = New System.Drawing.Point(btn_Num_9X * nFormXScaleFactor, btn_Num_9Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_9.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            ' The memory keys btnCMe, btnMemoryRecall, btnMemoryPlus and btnMemoryMinus all take
            ' the plain function font.
            With btnCMe
                .Location = New System.Drawing.Point(btnCMeX * nFormXScaleFactor, btnCMeY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnCMe.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            '-----------------------------------------


            With btn_Operator_Add
                .Location = New System.Drawing.Point(btn_Operator_AddX * nFormXScaleFactor, btn_Operator_AddY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Operator_Add.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_4
                .Location = New System.Drawing.Point(btn_Num_4X * nFormXScaleFactor, btn_Num_4Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_4.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_5
                .Location = New System.Drawing.Point(btn_Num_5X * nFormXScaleFactor, btn_Num_5Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_5.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_6
                .Location = New System.Drawing.Point(btn_Num_6X * nFormXScaleFactor, btn_Num_6Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_6.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnMemoryRecall
                .Location = New System.Drawing.Point(btnMemoryRecallX * nFormXScaleFactor, btnMemoryRecallY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnMemoryRecall.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With

            '---------------------

            With btnCLR
                ' The clear keys btnCLR and btnAC use the plain function font and the calculator
                ' colour like the other non-digit keys.
                .Location = New System.Drawing.Point(btnCLRX * nFormXScaleFactor, btnCLRY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnCLR.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_1
                .Location = New System.Drawing.Point(btn_Num_1X * nFormXScaleFactor, btn_Num_1Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_1.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_2
                .Location = New System.Drawing.Point(btn_Num_2X * nFormXScaleFactor, btn_Num_2Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_2.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btn_Num_3
                .Location = New System.Drawing.Point(btn_Num_3X * nFormXScaleFactor, btn_Num_3Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_3.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnMemoryPlus
                .Location = New System.Drawing.Point(btnMemoryPlusX * nFormXScaleFactor, btnMemoryPlusY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnMemoryPlus.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            '----------------
            With btnAC
                .Location = New System.Drawing.Point(btnACX * nFormXScaleFactor, btnACY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnAC.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            ' btn_Num_0 is the last of the ten keys that receive the bold digit font.
            With btn_Num_0
                .Location = New System.Drawing.Point(btn_Num_0X * nFormXScaleFactor, btn_Num_0Y * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btn_Num_0.Font = drawingFontStdCalciFuncButtonText
                .BackColor = StdCalciColor
            End With
            ' btnCalculate gets the same btnStdCalciWidth and btnStdCalciHeight as every other
            ' calculator key.
            With btnCalculate
                .Location = New System.Drawing.Point(btnCalculateX * nFormXScaleFactor, btnCalculateY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnCalculate.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnNumPeriod
                .Location = New System.Drawing.Point(btnNumPeriodX * nFormXScaleFactor, btnNumPeriodY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                ' The decimal point uses the plain font, not the bold digit font.
                btnNumPeriod.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With
            With btnMemoryMinus
                .Location = New System.Drawing.Point(btnMemoryMinusX * nFormXScaleFactor, btnMemoryMinusY * nFormYScaleFactor)
                .Size = New System.Drawing.Size(btnStdCalciWidth * nFormXScaleFactor, btnStdCalciHeight * nFormYScaleFactor)
                btnMemoryMinus.Font = drawingFontFuncButtonText
                .BackColor = StdCalciColor
            End With

        Catch ex As System.Exception
            ' Any exception in layout is reported through DisplayError instead of being thrown.
            ' Controls handled before the failing one keep their new layout, and the rest keep
            ' their previous position, size and font.
            DisplayError(ex.Message.ToString)
        End Try

    End Sub

#End Region

#Region "GENERAL PURPOSE ROUTINES"
    ''' <summary>
    ''' Marks a unit button as the unit in use: white, flat and disabled. The MakeButton colour
    ''' routines undo it.
    ''' </summary>
    Private Sub MakeButtonWhite(ByVal btn As Button)
        ' Properties are set one at a time inside the Try. If a later assignment fails, the
        ' earlier ones stay applied: an exception on FlatStyle would leave the button white but
        ' still enabled.
        Try
            ' White is the exact colour the resize routine's checks test for. This marker
            ' therefore survives DynamicallyResizeRelocateAllContents on converter and top-row
            ' buttons.
            btn.BackColor = Color.White
            btn.FlatStyle = FlatStyle.Flat
            ' Disabled so the unit in use cannot be clicked again. The resize routine does not
            ' re-enable it, so only another routine can.
            btn.Enabled = False
        Catch ex As Exception
            ' The error is shown through DisplayError rather than raised, so the caller carries on
            ' as if the button had been marked.
            DisplayError(ex.Message.ToString)
        End Try
    End Sub
#End Region

End Class
