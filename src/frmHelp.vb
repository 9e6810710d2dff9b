''' <summary>
''' The English help window that the Help key and Help > About open.
''' </summary>
Public Class frmHelp
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Friend, so frmChineseHelp can replace its text after this constructor has built it.
    ''' </summary>
    Friend WithEvents txtHelp As System.Windows.Forms.TextBox

    Public Sub New()
        Me.txtHelp = New System.Windows.Forms.TextBox
        Me.txtHelp.Dock = System.Windows.Forms.DockStyle.Fill
        ' Multiline with a vertical scroll bar lets the long help text wrap and scroll inside the
        ' fixed-size window.
        Me.txtHelp.Multiline = True
        Me.txtHelp.ReadOnly = True
        Me.txtHelp.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtHelp.TabStop = False
        Me.txtHelp.Text = "Unit conversion: choose a unit, type a value, then choose another unit of the same group. " & _
            "The display shows the value in the new unit. A unit of another group shows an error: click C or AC." & vbCrLf & vbCrLf & _
            "Calculator: type numbers on the keypad, use + - * /, the brackets ( ) and = for the result. " & _
            "x², √, 1/x, % and +/- work on the shown number; EXP multiplies it by 10 to the power typed next." & vbCrLf & vbCrLf & _
            "C clears the entry. AC clears the formula and the chosen unit." & vbCrLf & vbCrLf & _
            "Memory: M+ adds the shown number, M- subtracts it, MR recalls the memory and MC clears it. " & _
            "M on the display shows that the memory holds a value." & vbCrLf & vbCrLf & _
            "Round off rounds the shown value to a whole number; press it again for the exact value." & vbCrLf & vbCrLf & _
            "Resize brings the maximized window back to its normal size." & vbCrLf & vbCrLf & _
            "View > Digit grouping puts a space every three digits." & vbCrLf & vbCrLf & _
            "Edit > Copy (Ctrl+C) and Paste (Ctrl+V) copy the display and paste a number into it."
        Me.Controls.Add(Me.txtHelp)
        Me.ClientSize = New System.Drawing.Size(380, 400)
        ' A fixed dialog border with no maximize or minimize box keeps the window at 380 x 400
        ' client pixels.
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        ' KeyPreview lets the form's KeyDown see Escape even while txtHelp has focus, and without
        ' it frmHelp_KeyDown would not run.
        Me.KeyPreview = True
        Me.ShowInTaskbar = False
        ' CenterParent takes effect when an owner is passed, as btnHelp_Click does with
        ' ShowDialog(Me).
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "PrireBex Help"
    End Sub

    Private Sub frmHelp_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Escape closes the window and returns control from ShowDialog to the caller.
        If e.KeyCode = System.Windows.Forms.Keys.Escape Then Me.Close()
    End Sub
End Class
