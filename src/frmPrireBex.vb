' Holds the field and layout side of the frmPrireBex form: its constructor, disposal, child
' control references, calculator state, per-group button colors and geometry constants, and two
' Windows profile-file functions. The constants place the buttons in a grid of rows and columns,
' and each group has its own color field. The scale factors start at 1. The private profile
' functions read and write keyed string values in a named settings file.
Imports System.IO
Imports System.IO.Path
Imports System.Resources
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPrireBex
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any control field is used, because it creates and
    ''' assigns every WithEvents field declared below.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures that the base form releases its window handle even if
        ' disposing the component container throws.
        Try
            ' disposing is False when the call comes from the finalizer, where other managed
            ' objects must not be touched; components stays Nothing if the designer never created
            ' a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents, so any handler using a Handles clause on them is
    ''' attached again whenever the field is reassigned.
    ''' </summary>
    Friend WithEvents btnInch As Button
    Friend WithEvents pnlLength As Panel
    Friend WithEvents pnlWeight As Panel
    Friend WithEvents pnlPressure As Panel
    Friend WithEvents pnlTemperature As Panel
    Friend WithEvents pnlTwistMultiplier As Panel
    Friend WithEvents pnlTenacity As Panel
    Friend WithEvents pnlTwist As Panel
    Friend WithEvents pnlCount As Panel
    Friend WithEvents pnlRound As Panel
    Friend WithEvents pnlTitle As Panel
    Friend WithEvents lblMemory As Label
    Friend WithEvents lblDisplay As Label
    Friend WithEvents Masters As MenuStrip
    Friend WithEvents mnuEdit As ToolStripMenuItem
    Friend WithEvents mnuView As ToolStripMenuItem
    Friend WithEvents mnuHelp As ToolStripMenuItem
    Friend WithEvents mnuCopy As ToolStripMenuItem
    Friend WithEvents mnuPaste As ToolStripMenuItem
    Friend WithEvents mnuDigitGrouping As ToolStripMenuItem
    Friend WithEvents mnuAbout As ToolStripMenuItem
    Friend WithEvents mnuLanguage As ToolStripComboBox

#Region "Variables and Constants"
    'Variables'
    Dim sAppLanguage As String
    ''' <summary>
    ''' Both fonts are created once per form instance when fields initialize, which happens before
    ''' the constructor body runs.
    ''' </summary>
    Dim chineseFont As New Font("SimSun", 8)
    Dim EnglishFont As New Font("Microsoft Sans Serif", 8)
    ''' <summary>
    ''' Decimal keeps base-10 digits exactly, so entering 0.1 + 0.2 yields exactly 0.3 with no
    ''' binary rounding; each of these values starts at 0.
    ''' </summary>
    Dim Var1, var2, Temp, Memory As Decimal
    ''' <summary>
    ''' Period starts False; [Operator] is bracketed because Operator is a reserved word in Visual
    ''' Basic.
    ''' </summary>
    Dim period As Boolean
    Dim [Operator] As String
    Dim Status As Boolean
    Dim sMemStatus As String
    Dim RoundOff As Decimal
    Dim bExp As Boolean
    Dim nExpCount As Integer
    ''' <summary>
    ''' Both scale factors start at 1.0, so unscaled values equal the constants exactly until
    ''' something changes them.
    ''' </summary>
    Dim nFormXScaleFactor As Double = 1
    Dim nFormYScaleFactor As Double = 1

    'Form'

    'Panel'
    Const pnlTitleX As Double = 0
    ''' <summary>
    ''' The title panel spans Y 6 to 108 (6 + 102), which sits just above the first button row at Y
    ''' 110.
    ''' </summary>
    Const pnlTitleY As Double = 6
    Const pnlTitleWidth As Double = 354
    Const pnlTitleHeight As Double = 102

    'PictureBox'
    Const pcImageX As Double = 245
    Const pcImageY As Double = 24
    Const pcImageWidth As Double = 94
    Const pcImageHeight As Double = 26

    'Label'
    Const lblDisplayX As Double = 2
    ''' <summary>
    ''' The display label spans Y 55 to 100 and X 2 to 343, so it fits inside the 354-wide title
    ''' panel.
    ''' </summary>
    Const lblDisplayY As Double = 55
    Const lblDisplayWidth As Double = 341
    Const lblDisplayHeight As Double = 45

    'Label'
    Const lblMemoryX As Double = 9
    ''' <summary>
    ''' The memory label at Y 89 with height 13 ends at 102, so it overlaps the lower part of the
    ''' display label.
    ''' </summary>
    Const lblMemoryY As Double = 89
    Const lblMemoryWidth As Double = 16
    Const lblMemoryHeight As Double = 13

    'RoundOff Buttons'
    Dim RoundOffColor As System.Drawing.Color = System.Drawing.Color.FromArgb(238, 243, 232)
    Const btnRoundOffX As Double = 4
    ''' <summary>
    ''' The top button row is three buttons of widths 168, 121 and 43 at X 4, 175 and 299, which
    ''' leaves a 3-unit gap after each one (4 + 168 + 3 = 175).
    ''' </summary>
    Const btnRoundOffY As Double = 110
    Const btnRoundOffWidth As Double = 168
    Const btnRoundOffHeight As Double = 25

    Const btnResizeX As Double = 175
    Const btnResizeY As Double = 110
    Const btnResizeWidth As Double = 121
    Const btnResizeHeight As Double = 25

    Const btnHelpX As Double = 299
    Const btnHelpY As Double = 110
    Const btnHelpWidth As Double = 43
    Const btnHelpHeight As Double = 25

    'Length Convertion Buttons'
    Const btnConvertWidth As Double = 83
    ''' <summary>
    ''' The conversion columns sit at X 4, 89, 174 and 259, a pitch of 85, which is the 83 button
    ''' width plus a 2-unit gap.
    ''' </summary>
    Const btnConvertHeight As Double = 25
    Dim LengthColor As System.Drawing.Color = System.Drawing.Color.FromArgb(227, 236, 174)
    Const btnInchX As Double = 4
    ''' <summary>
    ''' After the 30-unit gap below the top row at 110, the rows follow at a 27-unit pitch: 140,
    ''' 167, 194, 221, 248, 275, 302. That is the 25 button height plus 2.
    ''' </summary>
    Const btnInchY As Double = 140
    Const btncmX As Double = 89
    Const btncmY As Double = 140
    Const btnmX As Double = 89
    Const btnmY As Double = 167
    Const btnydX As Double = 4
    Const btnydY As Double = 167

    ' Weight Convertion Buttons'
    Dim WeightColor As System.Drawing.Color = System.Drawing.Color.FromArgb(131, 166, 178)
    Const btnozX As Double = 4
    Const btnozY As Double = 194
    Const btngrX As Double = 89
    Const btngrY As Double = 194
    Const btnlbX As Double = 4
    Const btnlbY As Double = 221
    Const btnkgX As Double = 89
    Const btnkgY As Double = 221

    'Pressure Convertion Buttons'
    Dim PressureColor As System.Drawing.Color = System.Drawing.Color.FromArgb(172, 169, 123)
    Const btnbarX As Double = 4
    Const btnbarY As Double = 248
    Const btnpaX As Double = 89
    Const btnpaY As Double = 248

    'Temperature Convertion Buttons'
    Dim TemperatureColor As System.Drawing.Color = System.Drawing.Color.FromArgb(203, 221, 92)
    Const btndegcX As Double = 4
    Const btndegcY As Double = 275
    Const btndegfX As Double = 89
    Const btndegfY As Double = 275

    'Tenacity Convertion Buttons'
    Dim TenacityColor As System.Drawing.Color = System.Drawing.Color.FromArgb(196, 198, 200)
    Const btngftexX As Double = 4
    Const btngftexY As Double = 302
    Const btngfdenX As Double = 89
    Const btngfdenY As Double = 302
    Const btncNtexX As Double = 174
    Const btncNtexY As Double = 302
    Const btnRKMX As Double = 259
    Const btnRKMY As Double = 302

    'twist, alpha e, alpha m Buttons'
    Dim AlphaColor As System.Drawing.Color = System.Drawing.Color.FromArgb(105, 187, 255)

    ''' <summary>
    ''' The alpha and twist buttons share the right two columns (174 and 259) with the count
    ''' buttons, in rows 248 and 275.
    ''' </summary>
    Const btnalphaeX As Double = 174
    Const btnalphaeY As Double = 275
    Const btnalphamX As Double = 259
    Const btnalphamY As Double = 275
    Dim TwistColor As System.Drawing.Color = System.Drawing.Color.FromArgb(243, 192, 154)
    Const btntpiX As Double = 174
    Const btntpiY As Double = 248
    Const btntpmX As Double = 259
    Const btntpmY As Double = 248

    'Count Convertion Buttons'
    Dim CountColor As System.Drawing.Color = System.Drawing.Color.FromArgb(172, 219, 246)
    Const btnNmX As Double = 174
    Const btnNmY As Double = 140
    Const btnNelX As Double = 259
    Const btnnelY As Double = 140
    Const btnNeCX As Double = 174
    Const btnNeCY As Double = 167
    Const btnNeWX As Double = 259
    Const btnNeWY As Double = 167
    Const btntexX As Double = 174
    Const btntexY As Double = 194
    Const btndtexX As Double = 259
    Const btndtexY As Double = 194
    Const btndenX As Double = 174
    Const btndenY As Double = 221
    Const btnNeKX As Double = 259
    Const btnNeKY As Double = 221

    'Standard Calculator Buttons'
    Dim StdCalciColor As System.Drawing.Color = System.Drawing.Color.FromArgb(238, 243, 232)
    ''' <summary>
    ''' The calculator pad uses five columns at X 4, 72, 140, 208 and 276, a pitch of 68 (the 66
    ''' width plus 2), in rows 329 through 464 at the same 27 pitch.
    ''' </summary>
    Const btnStdCalciWidth As Double = 66
    Const btnStdCalciHeight As Double = 25
    Const btnpercentageX As Double = 4
    Const btnpercentageY As Double = 329
    Const btnnumSignX As Double = 72
    Const btnnumsignY As Double = 329
    Const btnEXPX As Double = 140
    Const btnEXPY As Double = 329
    Const btnStartBracketX As Double = 208
    Const btnStartBracketY As Double = 329
    Const btnCloseBracketX As Double = 276
    Const btnCloseBracketY As Double = 329
    Const btn_Operator_MultiX As Double = 4
    Const btn_Operator_MultiY As Double = 356
    Const btn_Operator_divX As Double = 72
    Const btn_Operator_divY As Double = 356
    Const btnSquareX As Double = 140
    Const btnSquareY As Double = 356
    Const btnSqrtX As Double = 208
    Const btnSqrtY As Double = 356
    Const btnInverseX As Double = 276
    Const btnInverseY As Double = 356
    Const btn_Operator_SubtX As Double = 4
    Const btn_Operator_SubtY As Double = 383
    Const btn_Num_7X As Double = 72
    Const btn_Num_7Y As Double = 383
    Const btn_Num_8X As Double = 140
    Const btn_Num_8Y As Double = 383
    Const btn_Num_9X As Double = 208
    Const btn_Num_9Y As Double = 383
    Const btnCMeX As Double = 276
    Const btnCMeY As Double = 383
    Const btn_Operator_AddX As Double = 4
    Const btn_Operator_AddY As Double = 410
    Const btn_Num_4X As Double = 72
    Const btn_Num_4Y As Double = 410
    Const btn_Num_5X As Double = 140
    Const btn_Num_5Y As Double = 410
    Const btn_Num_6X As Double = 208
    Const btn_Num_6Y As Double = 410
    Const btnMemoryRecallX As Double = 276
    Const btnMemoryRecallY As Double = 410
    Const btnCLRX As Double = 4
    Const btnCLRY As Double = 437
    Const btn_Num_1X As Double = 72
    Const btn_Num_1Y As Double = 437
    Const btn_Num_2X As Double = 140
    Const btn_Num_2Y As Double = 437
    Const btn_Num_3X As Double = 208
    Const btn_Num_3Y As Double = 437
    Const btnMemoryPlusX As Double = 276
    Const btnMemoryPlusY As Double = 437
    Const btnACX As Double = 4
    Const btnACY As Double = 464
    Const btn_Num_0X As Double = 72
    Const btn_Num_0Y As Double = 464
    Const btnCalculateX As Double = 140
    Const btnCalculateY As Double = 464
    Const btnNumPeriodX As Double = 208
    Const btnNumPeriodY As Double = 464
    Const btnMemoryMinusX As Double = 276
    Const btnMemoryMinusY As Double = 464


#End Region

#Region "Variables and Constants for Printing"
    Dim sCurrentGroup As String
    ''' <summary>
    ''' sFormula starts as an empty string rather than Nothing, so appending to it or reading its
    ''' length needs no null check.
    ''' </summary>
    Dim sFormula As String = ""
    Dim parameters As New Hashtable


    Private nVariableCounter As Double
    ''' <summary>
    ''' The open and close bracket counts both start at 0.
    ''' </summary>
    Private nOpenBkCount As Double = 0
    Private nCloseBkCount As Double = 0
    Private bCloseBracket As Boolean
#End Region

#Region "Windows API for config file"
    ''' <summary>
    ''' Declared Unicode with the W alias. The function copies the value for the section and key
    ''' into the caller's string buffer, up to nSize characters, and returns the number of
    ''' characters copied. If the key is absent, it copies lpDefault instead.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" Alias "GetPrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpDefault As String, ByVal lpReturnedString As String, ByVal nSize As Integer, ByVal lpFileName As String) As Integer
    ''' <summary>
    ''' The function returns nonzero on success and zero on failure; passing Nothing as lpKeyName
    ''' deletes the whole section, and passing Nothing as lpString deletes the key.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringW" (ByVal lpApplicationName As String, ByVal lpKeyName As String, ByVal lpString As String, ByVal lpFileName As String) As Integer
#End Region

End Class
