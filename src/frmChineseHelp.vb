''' <summary>
''' The Chinese help window: the window of frmHelp with Chinese title and text.
''' </summary>
Public Class frmChineseHelp
    Inherits frmHelp

    ''' <summary>
    ''' The inherited frmHelp constructor runs first and builds txtHelp, so only its text and the
    ''' title are replaced here, while the layout and Escape handling stay inherited.
    ''' </summary>
    Public Sub New()
        Me.txtHelp.Text = "单位换算：先选择一个单位，输入数值，再选择同一组中的另一个单位，显示屏即显示换算后的数值。" & _
            "选择其他组的单位会显示错误：请按 C 或 AC。" & vbCrLf & vbCrLf & _
            "计算器：用数字键输入数字，使用 + - * /、括号 ( ) 和 = 得到结果。" & _
            "x²、√、1/x、% 和 +/- 作用于显示的数字；EXP 将其乘以 10 的随后输入的次方。" & vbCrLf & vbCrLf & _
            "C 清除当前输入。AC 清除公式和所选单位。" & vbCrLf & vbCrLf & _
            "存储：M+ 加上显示的数字，M- 减去它，MR 调出存储值，MC 清除存储。显示屏上的 M 表示存储中有数值。" & vbCrLf & vbCrLf & _
            "四舍五入将显示的数值取整；再按一次恢复精确值。" & vbCrLf & vbCrLf & _
            "恢复视窗将最大化的窗口恢复到正常大小。" & vbCrLf & vbCrLf & _
            "视图 > 数字分组：每三位数字加一个空格。" & vbCrLf & vbCrLf & _
            "编辑 > 复制 (Ctrl+C) 和粘贴 (Ctrl+V)：复制显示屏的数字，或将数字粘贴到显示屏。"
        ' Replaces the English title that the frmHelp constructor set.
        Me.Text = "PrireBex 帮助"
    End Sub
End Class
