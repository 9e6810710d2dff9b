Partial Class frmPrireBex
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    Friend WithEvents pcImage As System.Windows.Forms.PictureBox
    Friend WithEvents btnMemoryMinus As System.Windows.Forms.Button
    Friend WithEvents btnNumPeriod As System.Windows.Forms.Button
    Friend WithEvents btnCalculate As System.Windows.Forms.Button
    Friend WithEvents btn_Num_0 As System.Windows.Forms.Button
    Friend WithEvents btnAC As System.Windows.Forms.Button
    Friend WithEvents btnMemoryPlus As System.Windows.Forms.Button
    Friend WithEvents btn_Num_3 As System.Windows.Forms.Button
    Friend WithEvents btn_Num_2 As System.Windows.Forms.Button
    Friend WithEvents btn_Num_1 As System.Windows.Forms.Button
    Friend WithEvents btnCLR As System.Windows.Forms.Button
    Friend WithEvents btnMemoryRecall As System.Windows.Forms.Button
    Friend WithEvents btn_Num_6 As System.Windows.Forms.Button
    Friend WithEvents btn_Num_5 As System.Windows.Forms.Button
    Friend WithEvents btn_Num_4 As System.Windows.Forms.Button
    Friend WithEvents btn_Operator_Add As System.Windows.Forms.Button
    Friend WithEvents btnCMe As System.Windows.Forms.Button
    Friend WithEvents btn_Num_9 As System.Windows.Forms.Button
    Friend WithEvents btn_Num_8 As System.Windows.Forms.Button
    Friend WithEvents btn_Num_7 As System.Windows.Forms.Button
    Friend WithEvents btn_Operator_Subt As System.Windows.Forms.Button
    Friend WithEvents btnInverse As System.Windows.Forms.Button
    Friend WithEvents btnSqrt As System.Windows.Forms.Button
    Friend WithEvents btnSquare As System.Windows.Forms.Button
    Friend WithEvents btn_Operator_div As System.Windows.Forms.Button
    Friend WithEvents btn_Operator_Multi As System.Windows.Forms.Button
    Friend WithEvents btnCloseBracket As System.Windows.Forms.Button
    Friend WithEvents btnStartBracket As System.Windows.Forms.Button
    Friend WithEvents btnEXP As System.Windows.Forms.Button
    Friend WithEvents btnnumSign As System.Windows.Forms.Button
    Friend WithEvents btnpercentage As System.Windows.Forms.Button
    Friend WithEvents btncNtex As System.Windows.Forms.Button
    Friend WithEvents btnRKM As System.Windows.Forms.Button
    Friend WithEvents btngftex As System.Windows.Forms.Button
    Friend WithEvents btngfden As System.Windows.Forms.Button
    Friend WithEvents btnalphae As System.Windows.Forms.Button
    Friend WithEvents btnalpham As System.Windows.Forms.Button
    Friend WithEvents btndegc As System.Windows.Forms.Button
    Friend WithEvents btndegf As System.Windows.Forms.Button
    Friend WithEvents btntpi As System.Windows.Forms.Button
    Friend WithEvents btntpm As System.Windows.Forms.Button
    Friend WithEvents btnbar As System.Windows.Forms.Button
    Friend WithEvents btnpa As System.Windows.Forms.Button
    Friend WithEvents btnlb As System.Windows.Forms.Button
    Friend WithEvents btnkg As System.Windows.Forms.Button
    Friend WithEvents btngr As System.Windows.Forms.Button
    Friend WithEvents btnoz As System.Windows.Forms.Button
    Friend WithEvents btnden As System.Windows.Forms.Button
    Friend WithEvents btnNeK As System.Windows.Forms.Button
    Friend WithEvents btndtex As System.Windows.Forms.Button
    Friend WithEvents btntex As System.Windows.Forms.Button
    Friend WithEvents btnNeC As System.Windows.Forms.Button
    Friend WithEvents btnNeW As System.Windows.Forms.Button
    Friend WithEvents btnNel As System.Windows.Forms.Button
    Friend WithEvents btnNm As System.Windows.Forms.Button
    Friend WithEvents btnHelp As System.Windows.Forms.Button
    Friend WithEvents btnResize As System.Windows.Forms.Button
    Friend WithEvents btnRoundOff As System.Windows.Forms.Button
    Friend WithEvents btnyd As System.Windows.Forms.Button
    Friend WithEvents btnm As System.Windows.Forms.Button
    Friend WithEvents btncm As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlTitle = New System.Windows.Forms.Panel
        Me.pcImage = New System.Windows.Forms.PictureBox
        Me.lblMemory = New System.Windows.Forms.Label
        Me.lblDisplay = New System.Windows.Forms.Label
        Me.btnInch = New System.Windows.Forms.Button
        Me.btncm = New System.Windows.Forms.Button
        Me.btnyd = New System.Windows.Forms.Button
        Me.btnm = New System.Windows.Forms.Button
        Me.btnoz = New System.Windows.Forms.Button
        Me.btngr = New System.Windows.Forms.Button
        Me.btnlb = New System.Windows.Forms.Button
        Me.btnkg = New System.Windows.Forms.Button
        Me.btnbar = New System.Windows.Forms.Button
        Me.btnpa = New System.Windows.Forms.Button
        Me.btndegc = New System.Windows.Forms.Button
        Me.btndegf = New System.Windows.Forms.Button
        Me.btngftex = New System.Windows.Forms.Button
        Me.btngfden = New System.Windows.Forms.Button
        Me.btncNtex = New System.Windows.Forms.Button
        Me.btnRKM = New System.Windows.Forms.Button
        Me.btntpi = New System.Windows.Forms.Button
        Me.btntpm = New System.Windows.Forms.Button
        Me.btnalphae = New System.Windows.Forms.Button
        Me.btnalpham = New System.Windows.Forms.Button
        Me.btnNm = New System.Windows.Forms.Button
        Me.btnNel = New System.Windows.Forms.Button
        Me.btnNeC = New System.Windows.Forms.Button
        Me.btnNeW = New System.Windows.Forms.Button
        Me.btntex = New System.Windows.Forms.Button
        Me.btndtex = New System.Windows.Forms.Button
        Me.btnden = New System.Windows.Forms.Button
        Me.btnNeK = New System.Windows.Forms.Button
        Me.btnpercentage = New System.Windows.Forms.Button
        Me.btnnumSign = New System.Windows.Forms.Button
        Me.btnEXP = New System.Windows.Forms.Button
        Me.btnStartBracket = New System.Windows.Forms.Button
        Me.btnCloseBracket = New System.Windows.Forms.Button
        Me.btn_Operator_Multi = New System.Windows.Forms.Button
        Me.btn_Operator_div = New System.Windows.Forms.Button
        Me.btnSquare = New System.Windows.Forms.Button
        Me.btnSqrt = New System.Windows.Forms.Button
        Me.btnInverse = New System.Windows.Forms.Button
        Me.btn_Operator_Subt = New System.Windows.Forms.Button
        Me.btn_Num_7 = New System.Windows.Forms.Button
        Me.btn_Num_8 = New System.Windows.Forms.Button
        Me.btn_Num_9 = New System.Windows.Forms.Button
        Me.btnCMe = New System.Windows.Forms.Button
        Me.btn_Operator_Add = New System.Windows.Forms.Button
        Me.btn_Num_4 = New System.Windows.Forms.Button
        Me.btn_Num_5 = New System.Windows.Forms.Button
        Me.btn_Num_6 = New System.Windows.Forms.Button
        Me.btnMemoryRecall = New System.Windows.Forms.Button
        Me.btnCLR = New System.Windows.Forms.Button
        Me.btn_Num_1 = New System.Windows.Forms.Button
        Me.btn_Num_2 = New System.Windows.Forms.Button
        Me.btn_Num_3 = New System.Windows.Forms.Button
        Me.btnMemoryPlus = New System.Windows.Forms.Button
        Me.btnAC = New System.Windows.Forms.Button
        Me.btn_Num_0 = New System.Windows.Forms.Button
        Me.btnCalculate = New System.Windows.Forms.Button
        Me.btnNumPeriod = New System.Windows.Forms.Button
        Me.btnMemoryMinus = New System.Windows.Forms.Button
        Me.btnRoundOff = New System.Windows.Forms.Button
        Me.btnResize = New System.Windows.Forms.Button
        Me.btnHelp = New System.Windows.Forms.Button
        Me.Masters = New System.Windows.Forms.MenuStrip
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuCopy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuPaste = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuDigitGrouping = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuLanguage = New System.Windows.Forms.ToolStripComboBox
        Me.pnlTitle.SuspendLayout()
        CType(Me.pcImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Masters.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTitle
        '
        Me.pnlTitle.Controls.Add(Me.pcImage)
        Me.pnlTitle.Controls.Add(Me.lblMemory)
        Me.pnlTitle.Controls.Add(Me.lblDisplay)
        Me.pnlTitle.Location = New System.Drawing.Point(pnlTitleX, pnlTitleY)
        Me.pnlTitle.Name = "pnlTitle"
        Me.pnlTitle.Size = New System.Drawing.Size(pnlTitleWidth, pnlTitleHeight)
        Me.pnlTitle.TabIndex = 0
        '
        'pcImage
        '
        Me.pcImage.Cursor = System.Windows.Forms.Cursors.Hand
        Me.pcImage.Location = New System.Drawing.Point(pcImageX, pcImageY)
        Me.pcImage.Name = "pcImage"
        Me.pcImage.Size = New System.Drawing.Size(pcImageWidth, pcImageHeight)
        Me.pcImage.TabStop = False
        '
        'lblMemory
        '
        Me.lblMemory.BackColor = System.Drawing.Color.White
        Me.lblMemory.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMemory.Location = New System.Drawing.Point(lblMemoryX, lblMemoryY)
        Me.lblMemory.Name = "lblMemory"
        Me.lblMemory.Size = New System.Drawing.Size(lblMemoryWidth, lblMemoryHeight)
        Me.lblMemory.Text = "M"
        Me.lblMemory.Visible = False
        '
        'lblDisplay
        '
        Me.lblDisplay.BackColor = System.Drawing.Color.White
        Me.lblDisplay.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDisplay.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDisplay.ForeColor = System.Drawing.Color.Black
        Me.lblDisplay.Location = New System.Drawing.Point(lblDisplayX, lblDisplayY)
        Me.lblDisplay.Name = "lblDisplay"
        Me.lblDisplay.Size = New System.Drawing.Size(lblDisplayWidth, lblDisplayHeight)
        Me.lblDisplay.Text = "0"
        Me.lblDisplay.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'btnInch
        '
        Me.btnInch.BackColor = LengthColor
        Me.btnInch.Location = New System.Drawing.Point(btnInchX, btnInchY)
        Me.btnInch.Name = "btnInch"
        Me.btnInch.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnInch.TabIndex = 1
        Me.btnInch.Text = "inch"
        Me.btnInch.UseVisualStyleBackColor = False
        '
        'btncm
        '
        Me.btncm.BackColor = LengthColor
        Me.btncm.Location = New System.Drawing.Point(btncmX, btncmY)
        Me.btncm.Name = "btncm"
        Me.btncm.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btncm.TabIndex = 2
        Me.btncm.Text = "cm"
        Me.btncm.UseVisualStyleBackColor = False
        '
        'btnyd
        '
        Me.btnyd.BackColor = LengthColor
        Me.btnyd.Location = New System.Drawing.Point(btnydX, btnydY)
        Me.btnyd.Name = "btnyd"
        Me.btnyd.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnyd.TabIndex = 3
        Me.btnyd.Text = "yd"
        Me.btnyd.UseVisualStyleBackColor = False
        '
        'btnm
        '
        Me.btnm.BackColor = LengthColor
        Me.btnm.Location = New System.Drawing.Point(btnmX, btnmY)
        Me.btnm.Name = "btnm"
        Me.btnm.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnm.TabIndex = 4
        Me.btnm.Text = "m"
        Me.btnm.UseVisualStyleBackColor = False
        '
        'btnoz
        '
        Me.btnoz.BackColor = WeightColor
        Me.btnoz.Location = New System.Drawing.Point(btnozX, btnozY)
        Me.btnoz.Name = "btnoz"
        Me.btnoz.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnoz.TabIndex = 5
        Me.btnoz.Text = "oz"
        Me.btnoz.UseVisualStyleBackColor = False
        '
        'btngr
        '
        Me.btngr.BackColor = WeightColor
        Me.btngr.Location = New System.Drawing.Point(btngrX, btngrY)
        Me.btngr.Name = "btngr"
        Me.btngr.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btngr.TabIndex = 6
        Me.btngr.Text = "gr"
        Me.btngr.UseVisualStyleBackColor = False
        '
        'btnlb
        '
        Me.btnlb.BackColor = WeightColor
        Me.btnlb.Location = New System.Drawing.Point(btnlbX, btnlbY)
        Me.btnlb.Name = "btnlb"
        Me.btnlb.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnlb.TabIndex = 7
        Me.btnlb.Text = "lb"
        Me.btnlb.UseVisualStyleBackColor = False
        '
        'btnkg
        '
        Me.btnkg.BackColor = WeightColor
        Me.btnkg.Location = New System.Drawing.Point(btnkgX, btnkgY)
        Me.btnkg.Name = "btnkg"
        Me.btnkg.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnkg.TabIndex = 8
        Me.btnkg.Text = "kg"
        Me.btnkg.UseVisualStyleBackColor = False
        '
        'btnbar
        '
        Me.btnbar.BackColor = PressureColor
        Me.btnbar.Location = New System.Drawing.Point(btnbarX, btnbarY)
        Me.btnbar.Name = "btnbar"
        Me.btnbar.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnbar.TabIndex = 9
        Me.btnbar.Text = "bar"
        Me.btnbar.UseVisualStyleBackColor = False
        '
        'btnpa
        '
        Me.btnpa.BackColor = PressureColor
        Me.btnpa.Location = New System.Drawing.Point(btnpaX, btnpaY)
        Me.btnpa.Name = "btnpa"
        Me.btnpa.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnpa.TabIndex = 10
        Me.btnpa.Text = "Pa"
        Me.btnpa.UseVisualStyleBackColor = False
        '
        'btndegc
        '
        Me.btndegc.BackColor = TemperatureColor
        Me.btndegc.Location = New System.Drawing.Point(btndegcX, btndegcY)
        Me.btndegc.Name = "btndegc"
        Me.btndegc.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btndegc.TabIndex = 11
        Me.btndegc.Text = "°C"
        Me.btndegc.UseVisualStyleBackColor = False
        '
        'btndegf
        '
        Me.btndegf.BackColor = TemperatureColor
        Me.btndegf.Location = New System.Drawing.Point(btndegfX, btndegfY)
        Me.btndegf.Name = "btndegf"
        Me.btndegf.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btndegf.TabIndex = 12
        Me.btndegf.Text = "°F"
        Me.btndegf.UseVisualStyleBackColor = False
        '
        'btngftex
        '
        Me.btngftex.BackColor = TenacityColor
        Me.btngftex.Location = New System.Drawing.Point(btngftexX, btngftexY)
        Me.btngftex.Name = "btngftex"
        Me.btngftex.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btngftex.TabIndex = 13
        Me.btngftex.Text = "gf/tex"
        Me.btngftex.UseVisualStyleBackColor = False
        '
        'btngfden
        '
        Me.btngfden.BackColor = TenacityColor
        Me.btngfden.Location = New System.Drawing.Point(btngfdenX, btngfdenY)
        Me.btngfden.Name = "btngfden"
        Me.btngfden.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btngfden.TabIndex = 14
        Me.btngfden.Text = "gf/den"
        Me.btngfden.UseVisualStyleBackColor = False
        '
        'btncNtex
        '
        Me.btncNtex.BackColor = TenacityColor
        Me.btncNtex.Location = New System.Drawing.Point(btncNtexX, btncNtexY)
        Me.btncNtex.Name = "btncNtex"
        Me.btncNtex.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btncNtex.TabIndex = 15
        Me.btncNtex.Text = "cN/tex"
        Me.btncNtex.UseVisualStyleBackColor = False
        '
        'btnRKM
        '
        Me.btnRKM.BackColor = TenacityColor
        Me.btnRKM.Location = New System.Drawing.Point(btnRKMX, btnRKMY)
        Me.btnRKM.Name = "btnRKM"
        Me.btnRKM.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnRKM.TabIndex = 16
        Me.btnRKM.Text = "RKM"
        Me.btnRKM.UseVisualStyleBackColor = False
        '
        'btntpi
        '
        Me.btntpi.BackColor = TwistColor
        Me.btntpi.Location = New System.Drawing.Point(btntpiX, btntpiY)
        Me.btntpi.Name = "btntpi"
        Me.btntpi.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btntpi.TabIndex = 17
        Me.btntpi.Text = "tpi"
        Me.btntpi.UseVisualStyleBackColor = False
        '
        'btntpm
        '
        Me.btntpm.BackColor = TwistColor
        Me.btntpm.Location = New System.Drawing.Point(btntpmX, btntpmY)
        Me.btntpm.Name = "btntpm"
        Me.btntpm.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btntpm.TabIndex = 18
        Me.btntpm.Text = "tpm"
        Me.btntpm.UseVisualStyleBackColor = False
        '
        'btnalphae
        '
        Me.btnalphae.BackColor = AlphaColor
        Me.btnalphae.Location = New System.Drawing.Point(btnalphaeX, btnalphaeY)
        Me.btnalphae.Name = "btnalphae"
        Me.btnalphae.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnalphae.TabIndex = 19
        Me.btnalphae.Text = "αe"
        Me.btnalphae.UseVisualStyleBackColor = False
        '
        'btnalpham
        '
        Me.btnalpham.BackColor = AlphaColor
        Me.btnalpham.Location = New System.Drawing.Point(btnalphamX, btnalphamY)
        Me.btnalpham.Name = "btnalpham"
        Me.btnalpham.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnalpham.TabIndex = 20
        Me.btnalpham.Text = "αm"
        Me.btnalpham.UseVisualStyleBackColor = False
        '
        'btnNm
        '
        Me.btnNm.BackColor = CountColor
        Me.btnNm.Location = New System.Drawing.Point(btnNmX, btnNmY)
        Me.btnNm.Name = "btnNm"
        Me.btnNm.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnNm.TabIndex = 21
        Me.btnNm.Text = "Nm"
        Me.btnNm.UseVisualStyleBackColor = False
        '
        'btnNel
        '
        Me.btnNel.BackColor = CountColor
        Me.btnNel.Location = New System.Drawing.Point(btnNelX, btnnelY)
        Me.btnNel.Name = "btnNel"
        Me.btnNel.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnNel.TabIndex = 22
        Me.btnNel.Text = "NeL"
        Me.btnNel.UseVisualStyleBackColor = False
        '
        'btnNeC
        '
        Me.btnNeC.BackColor = CountColor
        Me.btnNeC.Location = New System.Drawing.Point(btnNeCX, btnNeCY)
        Me.btnNeC.Name = "btnNeC"
        Me.btnNeC.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnNeC.TabIndex = 23
        Me.btnNeC.Text = "NeC"
        Me.btnNeC.UseVisualStyleBackColor = False
        '
        'btnNeW
        '
        Me.btnNeW.BackColor = CountColor
        Me.btnNeW.Location = New System.Drawing.Point(btnNeWX, btnNeWY)
        Me.btnNeW.Name = "btnNeW"
        Me.btnNeW.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnNeW.TabIndex = 24
        Me.btnNeW.Text = "NeW"
        Me.btnNeW.UseVisualStyleBackColor = False
        '
        'btntex
        '
        Me.btntex.BackColor = CountColor
        Me.btntex.Location = New System.Drawing.Point(btntexX, btntexY)
        Me.btntex.Name = "btntex"
        Me.btntex.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btntex.TabIndex = 25
        Me.btntex.Text = "tex"
        Me.btntex.UseVisualStyleBackColor = False
        '
        'btndtex
        '
        Me.btndtex.BackColor = CountColor
        Me.btndtex.Location = New System.Drawing.Point(btndtexX, btndtexY)
        Me.btndtex.Name = "btndtex"
        Me.btndtex.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btndtex.TabIndex = 26
        Me.btndtex.Text = "dtex"
        Me.btndtex.UseVisualStyleBackColor = False
        '
        'btnden
        '
        Me.btnden.BackColor = CountColor
        Me.btnden.Location = New System.Drawing.Point(btndenX, btndenY)
        Me.btnden.Name = "btnden"
        Me.btnden.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnden.TabIndex = 27
        Me.btnden.Text = "den"
        Me.btnden.UseVisualStyleBackColor = False
        '
        'btnNeK
        '
        Me.btnNeK.BackColor = CountColor
        Me.btnNeK.Location = New System.Drawing.Point(btnNeKX, btnNeKY)
        Me.btnNeK.Name = "btnNeK"
        Me.btnNeK.Size = New System.Drawing.Size(btnConvertWidth, btnConvertHeight)
        Me.btnNeK.TabIndex = 28
        Me.btnNeK.Text = "NeK"
        Me.btnNeK.UseVisualStyleBackColor = False
        '
        'btnpercentage
        '
        Me.btnpercentage.BackColor = StdCalciColor
        Me.btnpercentage.Location = New System.Drawing.Point(btnpercentageX, btnpercentageY)
        Me.btnpercentage.Name = "btnpercentage"
        Me.btnpercentage.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnpercentage.TabIndex = 29
        Me.btnpercentage.Text = "%"
        Me.btnpercentage.UseVisualStyleBackColor = False
        '
        'btnnumSign
        '
        Me.btnnumSign.BackColor = StdCalciColor
        Me.btnnumSign.Location = New System.Drawing.Point(btnnumSignX, btnnumsignY)
        Me.btnnumSign.Name = "btnnumSign"
        Me.btnnumSign.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnnumSign.TabIndex = 30
        Me.btnnumSign.Text = "+/-"
        Me.btnnumSign.UseVisualStyleBackColor = False
        '
        'btnEXP
        '
        Me.btnEXP.BackColor = StdCalciColor
        Me.btnEXP.Location = New System.Drawing.Point(btnEXPX, btnEXPY)
        Me.btnEXP.Name = "btnEXP"
        Me.btnEXP.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnEXP.TabIndex = 31
        Me.btnEXP.Text = "EXP"
        Me.btnEXP.UseVisualStyleBackColor = False
        '
        'btnStartBracket
        '
        Me.btnStartBracket.BackColor = StdCalciColor
        Me.btnStartBracket.Location = New System.Drawing.Point(btnStartBracketX, btnStartBracketY)
        Me.btnStartBracket.Name = "btnStartBracket"
        Me.btnStartBracket.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnStartBracket.TabIndex = 32
        Me.btnStartBracket.Text = "("
        Me.btnStartBracket.UseVisualStyleBackColor = False
        '
        'btnCloseBracket
        '
        Me.btnCloseBracket.BackColor = StdCalciColor
        Me.btnCloseBracket.Location = New System.Drawing.Point(btnCloseBracketX, btnCloseBracketY)
        Me.btnCloseBracket.Name = "btnCloseBracket"
        Me.btnCloseBracket.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnCloseBracket.TabIndex = 33
        Me.btnCloseBracket.Text = ")"
        Me.btnCloseBracket.UseVisualStyleBackColor = False
        '
        'btn_Operator_Multi
        '
        Me.btn_Operator_Multi.BackColor = StdCalciColor
        Me.btn_Operator_Multi.Location = New System.Drawing.Point(btn_Operator_MultiX, btn_Operator_MultiY)
        Me.btn_Operator_Multi.Name = "btn_Operator_Multi"
        Me.btn_Operator_Multi.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Operator_Multi.TabIndex = 34
        Me.btn_Operator_Multi.Text = "*"
        Me.btn_Operator_Multi.UseVisualStyleBackColor = False
        '
        'btn_Operator_div
        '
        Me.btn_Operator_div.BackColor = StdCalciColor
        Me.btn_Operator_div.Location = New System.Drawing.Point(btn_Operator_divX, btn_Operator_divY)
        Me.btn_Operator_div.Name = "btn_Operator_div"
        Me.btn_Operator_div.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Operator_div.TabIndex = 35
        Me.btn_Operator_div.Text = "/"
        Me.btn_Operator_div.UseVisualStyleBackColor = False
        '
        'btnSquare
        '
        Me.btnSquare.BackColor = StdCalciColor
        Me.btnSquare.Location = New System.Drawing.Point(btnSquareX, btnSquareY)
        Me.btnSquare.Name = "btnSquare"
        Me.btnSquare.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnSquare.TabIndex = 36
        Me.btnSquare.Text = "x²"
        Me.btnSquare.UseVisualStyleBackColor = False
        '
        'btnSqrt
        '
        Me.btnSqrt.BackColor = StdCalciColor
        Me.btnSqrt.Location = New System.Drawing.Point(btnSqrtX, btnSqrtY)
        Me.btnSqrt.Name = "btnSqrt"
        Me.btnSqrt.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnSqrt.TabIndex = 37
        Me.btnSqrt.Text = "√"
        Me.btnSqrt.UseVisualStyleBackColor = False
        '
        'btnInverse
        '
        Me.btnInverse.BackColor = StdCalciColor
        Me.btnInverse.Location = New System.Drawing.Point(btnInverseX, btnInverseY)
        Me.btnInverse.Name = "btnInverse"
        Me.btnInverse.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnInverse.TabIndex = 38
        Me.btnInverse.Text = "1/x"
        Me.btnInverse.UseVisualStyleBackColor = False
        '
        'btn_Operator_Subt
        '
        Me.btn_Operator_Subt.BackColor = StdCalciColor
        Me.btn_Operator_Subt.Location = New System.Drawing.Point(btn_Operator_SubtX, btn_Operator_SubtY)
        Me.btn_Operator_Subt.Name = "btn_Operator_Subt"
        Me.btn_Operator_Subt.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Operator_Subt.TabIndex = 39
        Me.btn_Operator_Subt.Text = "-"
        Me.btn_Operator_Subt.UseVisualStyleBackColor = False
        '
        'btn_Num_7
        '
        Me.btn_Num_7.BackColor = StdCalciColor
        Me.btn_Num_7.Location = New System.Drawing.Point(btn_Num_7X, btn_Num_7Y)
        Me.btn_Num_7.Name = "btn_Num_7"
        Me.btn_Num_7.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_7.TabIndex = 40
        Me.btn_Num_7.Text = "7"
        Me.btn_Num_7.UseVisualStyleBackColor = False
        '
        'btn_Num_8
        '
        Me.btn_Num_8.BackColor = StdCalciColor
        Me.btn_Num_8.Location = New System.Drawing.Point(btn_Num_8X, btn_Num_8Y)
        Me.btn_Num_8.Name = "btn_Num_8"
        Me.btn_Num_8.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_8.TabIndex = 41
        Me.btn_Num_8.Text = "8"
        Me.btn_Num_8.UseVisualStyleBackColor = False
        '
        'btn_Num_9
        '
        Me.btn_Num_9.BackColor = StdCalciColor
        Me.btn_Num_9.Location = New System.Drawing.Point(btn_Num_9X, btn_Num_9Y)
        Me.btn_Num_9.Name = "btn_Num_9"
        Me.btn_Num_9.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_9.TabIndex = 42
        Me.btn_Num_9.Text = "9"
        Me.btn_Num_9.UseVisualStyleBackColor = False
        '
        'btnCMe
        '
        Me.btnCMe.BackColor = StdCalciColor
        Me.btnCMe.Location = New System.Drawing.Point(btnCMeX, btnCMeY)
        Me.btnCMe.Name = "btnCMe"
        Me.btnCMe.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnCMe.TabIndex = 43
        Me.btnCMe.Text = "MC"
        Me.btnCMe.UseVisualStyleBackColor = False
        '
        'btn_Operator_Add
        '
        Me.btn_Operator_Add.BackColor = StdCalciColor
        Me.btn_Operator_Add.Location = New System.Drawing.Point(btn_Operator_AddX, btn_Operator_AddY)
        Me.btn_Operator_Add.Name = "btn_Operator_Add"
        Me.btn_Operator_Add.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Operator_Add.TabIndex = 44
        Me.btn_Operator_Add.Text = "+"
        Me.btn_Operator_Add.UseVisualStyleBackColor = False
        '
        'btn_Num_4
        '
        Me.btn_Num_4.BackColor = StdCalciColor
        Me.btn_Num_4.Location = New System.Drawing.Point(btn_Num_4X, btn_Num_4Y)
        Me.btn_Num_4.Name = "btn_Num_4"
        Me.btn_Num_4.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_4.TabIndex = 45
        Me.btn_Num_4.Text = "4"
        Me.btn_Num_4.UseVisualStyleBackColor = False
        '
        'btn_Num_5
        '
        Me.btn_Num_5.BackColor = StdCalciColor
        Me.btn_Num_5.Location = New System.Drawing.Point(btn_Num_5X, btn_Num_5Y)
        Me.btn_Num_5.Name = "btn_Num_5"
        Me.btn_Num_5.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_5.TabIndex = 46
        Me.btn_Num_5.Text = "5"
        Me.btn_Num_5.UseVisualStyleBackColor = False
        '
        'btn_Num_6
        '
        Me.btn_Num_6.BackColor = StdCalciColor
        Me.btn_Num_6.Location = New System.Drawing.Point(btn_Num_6X, btn_Num_6Y)
        Me.btn_Num_6.Name = "btn_Num_6"
        Me.btn_Num_6.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_6.TabIndex = 47
        Me.btn_Num_6.Text = "6"
        Me.btn_Num_6.UseVisualStyleBackColor = False
        '
        'btnMemoryRecall
        '
        Me.btnMemoryRecall.BackColor = StdCalciColor
        Me.btnMemoryRecall.Location = New System.Drawing.Point(btnMemoryRecallX, btnMemoryRecallY)
        Me.btnMemoryRecall.Name = "btnMemoryRecall"
        Me.btnMemoryRecall.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnMemoryRecall.TabIndex = 48
        Me.btnMemoryRecall.Text = "MR"
        Me.btnMemoryRecall.UseVisualStyleBackColor = False
        '
        'btnCLR
        '
        Me.btnCLR.BackColor = StdCalciColor
        Me.btnCLR.Location = New System.Drawing.Point(btnCLRX, btnCLRY)
        Me.btnCLR.Name = "btnCLR"
        Me.btnCLR.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnCLR.TabIndex = 49
        Me.btnCLR.Text = "C"
        Me.btnCLR.UseVisualStyleBackColor = False
        '
        'btn_Num_1
        '
        Me.btn_Num_1.BackColor = StdCalciColor
        Me.btn_Num_1.Location = New System.Drawing.Point(btn_Num_1X, btn_Num_1Y)
        Me.btn_Num_1.Name = "btn_Num_1"
        Me.btn_Num_1.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_1.TabIndex = 50
        Me.btn_Num_1.Text = "1"
        Me.btn_Num_1.UseVisualStyleBackColor = False
        '
        'btn_Num_2
        '
        Me.btn_Num_2.BackColor = StdCalciColor
        Me.btn_Num_2.Location = New System.Drawing.Point(btn_Num_2X, btn_Num_2Y)
        Me.btn_Num_2.Name = "btn_Num_2"
        Me.btn_Num_2.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_2.TabIndex = 51
        Me.btn_Num_2.Text = "2"
        Me.btn_Num_2.UseVisualStyleBackColor = False
        '
        'btn_Num_3
        '
        Me.btn_Num_3.BackColor = StdCalciColor
        Me.btn_Num_3.Location = New System.Drawing.Point(btn_Num_3X, btn_Num_3Y)
        Me.btn_Num_3.Name = "btn_Num_3"
        Me.btn_Num_3.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_3.TabIndex = 52
        Me.btn_Num_3.Text = "3"
        Me.btn_Num_3.UseVisualStyleBackColor = False
        '
        'btnMemoryPlus
        '
        Me.btnMemoryPlus.BackColor = StdCalciColor
        Me.btnMemoryPlus.Location = New System.Drawing.Point(btnMemoryPlusX, btnMemoryPlusY)
        Me.btnMemoryPlus.Name = "btnMemoryPlus"
        Me.btnMemoryPlus.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnMemoryPlus.TabIndex = 53
        Me.btnMemoryPlus.Text = "M+"
        Me.btnMemoryPlus.UseVisualStyleBackColor = False
        '
        'btnAC
        '
        Me.btnAC.BackColor = StdCalciColor
        Me.btnAC.Location = New System.Drawing.Point(btnACX, btnACY)
        Me.btnAC.Name = "btnAC"
        Me.btnAC.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnAC.TabIndex = 54
        Me.btnAC.Text = "AC"
        Me.btnAC.UseVisualStyleBackColor = False
        '
        'btn_Num_0
        '
        Me.btn_Num_0.BackColor = StdCalciColor
        Me.btn_Num_0.Location = New System.Drawing.Point(btn_Num_0X, btn_Num_0Y)
        Me.btn_Num_0.Name = "btn_Num_0"
        Me.btn_Num_0.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btn_Num_0.TabIndex = 55
        Me.btn_Num_0.Text = "0"
        Me.btn_Num_0.UseVisualStyleBackColor = False
        '
        'btnCalculate
        '
        Me.btnCalculate.BackColor = StdCalciColor
        Me.btnCalculate.Location = New System.Drawing.Point(btnCalculateX, btnCalculateY)
        Me.btnCalculate.Name = "btnCalculate"
        Me.btnCalculate.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnCalculate.TabIndex = 56
        Me.btnCalculate.Text = "="
        Me.btnCalculate.UseVisualStyleBackColor = False
        '
        'btnNumPeriod
        '
        Me.btnNumPeriod.BackColor = StdCalciColor
        Me.btnNumPeriod.Location = New System.Drawing.Point(btnNumPeriodX, btnNumPeriodY)
        Me.btnNumPeriod.Name = "btnNumPeriod"
        Me.btnNumPeriod.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnNumPeriod.TabIndex = 57
        Me.btnNumPeriod.Text = "."
        Me.btnNumPeriod.UseVisualStyleBackColor = False
        '
        'btnMemoryMinus
        '
        Me.btnMemoryMinus.BackColor = StdCalciColor
        Me.btnMemoryMinus.Location = New System.Drawing.Point(btnMemoryMinusX, btnMemoryMinusY)
        Me.btnMemoryMinus.Name = "btnMemoryMinus"
        Me.btnMemoryMinus.Size = New System.Drawing.Size(btnStdCalciWidth, btnStdCalciHeight)
        Me.btnMemoryMinus.TabIndex = 58
        Me.btnMemoryMinus.Text = "M-"
        Me.btnMemoryMinus.UseVisualStyleBackColor = False
        '
        'btnRoundOff
        '
        Me.btnRoundOff.BackColor = RoundOffColor
        Me.btnRoundOff.Location = New System.Drawing.Point(btnRoundOffX, btnRoundOffY)
        Me.btnRoundOff.Name = "btnRoundOff"
        Me.btnRoundOff.Size = New System.Drawing.Size(btnRoundOffWidth, btnRoundOffHeight)
        Me.btnRoundOff.TabIndex = 59
        Me.btnRoundOff.Text = "Round off"
        Me.btnRoundOff.UseVisualStyleBackColor = False
        '
        'btnResize
        '
        Me.btnResize.BackColor = RoundOffColor
        Me.btnResize.Location = New System.Drawing.Point(btnResizeX, btnResizeY)
        Me.btnResize.Name = "btnResize"
        Me.btnResize.Size = New System.Drawing.Size(btnResizeWidth, btnResizeHeight)
        Me.btnResize.TabIndex = 60
        Me.btnResize.Text = "Resize"
        Me.btnResize.UseVisualStyleBackColor = False
        '
        'btnHelp
        '
        Me.btnHelp.BackColor = RoundOffColor
        Me.btnHelp.Location = New System.Drawing.Point(btnHelpX, btnHelpY)
        Me.btnHelp.Name = "btnHelp"
        Me.btnHelp.Size = New System.Drawing.Size(btnHelpWidth, btnHelpHeight)
        Me.btnHelp.TabIndex = 61
        Me.btnHelp.Text = "?"
        Me.btnHelp.UseVisualStyleBackColor = False
        '
        'Masters
        '
        Me.Masters.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit, Me.mnuView, Me.mnuHelp, Me.mnuLanguage})
        Me.Masters.Location = New System.Drawing.Point(0, 0)
        Me.Masters.Name = "Masters"
        Me.Masters.Size = New System.Drawing.Size(OrgFormWidth, 24)
        Me.Masters.TabIndex = 62
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCopy, Me.mnuPaste})
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Text = "Edit"
        '
        'mnuCopy
        '
        Me.mnuCopy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuCopy.ShowShortcutKeys = False
        Me.mnuCopy.Name = "mnuCopy"
        Me.mnuCopy.Text = "Copy   Ctrl+C"
        '
        'mnuPaste
        '
        Me.mnuPaste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuPaste.ShowShortcutKeys = False
        Me.mnuPaste.Name = "mnuPaste"
        Me.mnuPaste.Text = "Paste   Ctrl+V"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuDigitGrouping})
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Text = "View"
        '
        'mnuDigitGrouping
        '
        Me.mnuDigitGrouping.CheckOnClick = True
        Me.mnuDigitGrouping.Name = "mnuDigitGrouping"
        Me.mnuDigitGrouping.Text = "Digit grouping"
        '
        'mnuHelp
        '
        Me.mnuHelp.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAbout})
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Text = "Help"
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Text = "About PrireBex"
        '
        'mnuLanguage
        '
        Me.mnuLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.mnuLanguage.Items.AddRange(New Object() {"Language", "English", "Chinese"})
        Me.mnuLanguage.Name = "mnuLanguage"
        Me.mnuLanguage.Size = New System.Drawing.Size(90, 23)
        '
        'frmPrireBex
        '
        Me.Size = New System.Drawing.Size(OrgFormWidth, OrgFormHeight)
        Me.Controls.Add(Me.Masters)
        Me.Controls.Add(Me.pnlTitle)
        Me.Controls.Add(Me.btnInch)
        Me.Controls.Add(Me.btncm)
        Me.Controls.Add(Me.btnyd)
        Me.Controls.Add(Me.btnm)
        Me.Controls.Add(Me.btnoz)
        Me.Controls.Add(Me.btngr)
        Me.Controls.Add(Me.btnlb)
        Me.Controls.Add(Me.btnkg)
        Me.Controls.Add(Me.btnbar)
        Me.Controls.Add(Me.btnpa)
        Me.Controls.Add(Me.btndegc)
        Me.Controls.Add(Me.btndegf)
        Me.Controls.Add(Me.btngftex)
        Me.Controls.Add(Me.btngfden)
        Me.Controls.Add(Me.btncNtex)
        Me.Controls.Add(Me.btnRKM)
        Me.Controls.Add(Me.btntpi)
        Me.Controls.Add(Me.btntpm)
        Me.Controls.Add(Me.btnalphae)
        Me.Controls.Add(Me.btnalpham)
        Me.Controls.Add(Me.btnNm)
        Me.Controls.Add(Me.btnNel)
        Me.Controls.Add(Me.btnNeC)
        Me.Controls.Add(Me.btnNeW)
        Me.Controls.Add(Me.btntex)
        Me.Controls.Add(Me.btndtex)
        Me.Controls.Add(Me.btnden)
        Me.Controls.Add(Me.btnNeK)
        Me.Controls.Add(Me.btnpercentage)
        Me.Controls.Add(Me.btnnumSign)
        Me.Controls.Add(Me.btnEXP)
        Me.Controls.Add(Me.btnStartBracket)
        Me.Controls.Add(Me.btnCloseBracket)
        Me.Controls.Add(Me.btn_Operator_Multi)
        Me.Controls.Add(Me.btn_Operator_div)
        Me.Controls.Add(Me.btnSquare)
        Me.Controls.Add(Me.btnSqrt)
        Me.Controls.Add(Me.btnInverse)
        Me.Controls.Add(Me.btn_Operator_Subt)
        Me.Controls.Add(Me.btn_Num_7)
        Me.Controls.Add(Me.btn_Num_8)
        Me.Controls.Add(Me.btn_Num_9)
        Me.Controls.Add(Me.btnCMe)
        Me.Controls.Add(Me.btn_Operator_Add)
        Me.Controls.Add(Me.btn_Num_4)
        Me.Controls.Add(Me.btn_Num_5)
        Me.Controls.Add(Me.btn_Num_6)
        Me.Controls.Add(Me.btnMemoryRecall)
        Me.Controls.Add(Me.btnCLR)
        Me.Controls.Add(Me.btn_Num_1)
        Me.Controls.Add(Me.btn_Num_2)
        Me.Controls.Add(Me.btn_Num_3)
        Me.Controls.Add(Me.btnMemoryPlus)
        Me.Controls.Add(Me.btnAC)
        Me.Controls.Add(Me.btn_Num_0)
        Me.Controls.Add(Me.btnCalculate)
        Me.Controls.Add(Me.btnNumPeriod)
        Me.Controls.Add(Me.btnMemoryMinus)
        Me.Controls.Add(Me.btnRoundOff)
        Me.Controls.Add(Me.btnResize)
        Me.Controls.Add(Me.btnHelp)
        Me.MainMenuStrip = Me.Masters
        Me.Name = "frmPrireBex"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PrireBex"
        Me.pnlTitle.ResumeLayout(False)
        CType(Me.pcImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Masters.ResumeLayout(False)
        Me.Masters.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
End Class
