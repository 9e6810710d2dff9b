''' <summary>
''' Evaluates the formulas that the keypad handlers build, such as "(4) +sqrt(9)" or
''' "(5) * 10^(3)": numbers, + - * /, ^ (binding tighter than * and /), unary minus, brackets and
''' sqrt(...). A formula it cannot read and a division by zero throw.
''' </summary>
Public Class mcCalc
    ''' <summary>
    ''' sText and nPos are shared by every Read function. Each one consumes tokens by moving nPos
    ''' forward, so evaluate must set both before parsing starts.
    ''' </summary>
    Dim sText As String
    Dim nPos As Integer

    Public Function evaluate(ByVal sFormula As String) As String
        ' Removing spaces lets NextIs match tokens directly, so "(4) +sqrt(9)" is read as
        ' "(4)+sqrt(9)".
        sText = sFormula.Replace(" ", "")
        nPos = 0
        Dim nResult As Double = ReadSum()
        ' Text left over after a complete sum is rejected. For example, "2)3" stops after 2 and
        ' throws at ")3".
        If nPos < sText.Length Then Throw New Exception("Syntax error in formula at '" & sText.Substring(nPos) & "'")
        Return CStr(nResult)
    End Function

    Private Function NextIs(ByVal sToken As String) As Boolean
        ' The match is case-insensitive, so "SQRT(" also matches. Near the end of sText, the
        ' shorter remainder never equals the token.
        If String.Compare(sText, nPos, sToken, 0, sToken.Length, StringComparison.OrdinalIgnoreCase) = 0 Then
            nPos = nPos + sToken.Length
            Return True
        End If
        Return False
    End Function

    Private Function ReadSum() As Double
        Dim nValue As Double = ReadProduct()
        Do
            ' Operators are applied left to right, so "8-2-1" gives 5.
            If NextIs("+") Then
                nValue = nValue + ReadProduct()
            ElseIf NextIs("-") Then
                nValue = nValue - ReadProduct()
            Else
                Return nValue
            End If
        Loop
    End Function

    Private Function ReadProduct() As Double
        Dim nValue As Double = ReadSigned()
        Do
            If NextIs("*") Then
                nValue = nValue * ReadSigned()
            ElseIf NextIs("/") Then
                Dim nDivisor As Double = ReadSigned()
                If nDivisor = 0 Then Throw New DivideByZeroException()
                nValue = nValue / nDivisor
            Else
                Return nValue
            End If
        Loop
    End Function

    Private Function ReadSigned() As Double
        ' A sign wraps the whole power: "-2^2" gives -4. Because ^ recurses through ReadSigned, it
        ' groups from the right, so "2^3^2" gives 512 and "2^-1" gives 0.5.
        If NextIs("-") Then Return -ReadSigned()
        If NextIs("+") Then Return ReadSigned()
        Dim nValue As Double = ReadOperand()
        If NextIs("^") Then nValue = nValue ^ ReadSigned()
        Return nValue
    End Function

    Private Function ReadOperand() As Double
        Dim nValue As Double
        If NextIs("sqrt(") Then
            nValue = System.Math.Sqrt(ReadSum())
        ElseIf NextIs("(") Then
            nValue = ReadSum()
        Else
            Dim nStart As Integer = nPos
            ' A sign counts as part of the number only right after an E, so "1E-3" is read as one
            ' number.
            Do While nPos < sText.Length AndAlso (Char.IsDigit(sText(nPos)) OrElse sText(nPos) = "."c OrElse _
                    Char.ToUpper(sText(nPos)) = "E"c OrElse (nPos > nStart AndAlso "+-".Contains(sText(nPos)) AndAlso Char.ToUpper(sText(nPos - 1)) = "E"c))
                nPos = nPos + 1
            Loop
            If nPos = nStart Then Throw New Exception("Syntax error in formula: a number is missing")
            ' Val reads only the leading valid number, using '.' as the decimal point.
            Return Val(sText.Substring(nStart, nPos - nStart))
        End If
        ' Both "sqrt(" and "(" end here and need their closing bracket.
        If Not NextIs(")") Then Throw New Exception("Syntax error in formula: a ')' is missing")
        Return nValue
    End Function
End Class
