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
#End Region
End Class
