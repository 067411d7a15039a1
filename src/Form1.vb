' Solves a pair of linear equations typed as ax+by=c in TextBox1 and TextBox2 by eliminating x,
' and writes each step of the working into TextBox3. Button1_Click parses each equation with Sei
' and finds the least common multiple of the x coefficients with Skb. It scales the equations so
' their x terms match in size, then adds or subtracts them to find y. x is then found by putting y
' back into equation ① or ②, chosen by RadioButton1. SeiN and Addp format coefficients and terms
' with the signs used in written algebra.
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim a As Integer
        Dim ap As String
        Dim a1 As Integer
        Dim a2 As Integer
        Dim b As Integer
        Dim bp As String
        Dim b1 As Integer
        Dim b2 As Integer
        Dim c As Integer
        Dim lcm As Integer
        Dim a1org As Integer
        Dim a2org As Integer
        Dim aorg As Integer
        Dim b1org As Integer
        Dim b2org As Integer
        Dim borg As Integer

        TextBox3.Text = ""
        ' Each box must contain an x with a y after it. A missing y also fails here, because InStr
        ' gives 0, which is less than the position of x.
        If InStr(TextBox1.Text, "x") = 0 Or InStr(TextBox1.Text, "y") < InStr(TextBox1.Text, "x") Or InStr(TextBox2.Text, "x") = 0 Or InStr(TextBox2.Text, "y") < InStr(TextBox2.Text, "x") Then
            TextBox3.Text = "xの項とyの項を  ax+by=c  の順に入力して下さい"
            Exit Sub
        End If
        ' Text before x is the x coefficient. Sei turns an empty string or a bare sign into 1 or
        ' -1, so "x-2y=3" gives 1.
        a1 = Sei(Mid(TextBox1.Text, 1, InStr(TextBox1.Text, "x") - 1))
        ' The y coefficient is the text strictly between x and y. In "2x-3y=5", x is at 2 and y at
        ' 5, so Mid takes 2 characters from position 3, giving "-3".
        a2 = Sei(Mid(TextBox1.Text, InStr(TextBox1.Text, "x") + 1, InStr(TextBox1.Text, "y") - 1 - InStr(TextBox1.Text, "x")))
        ' Everything after = is the constant, and CType throws if it is not an integer.
        a = CType(Mid(TextBox1.Text, InStr(TextBox1.Text, "=") + 1), Integer)
        b1 = Sei(Mid(TextBox2.Text, 1, InStr(TextBox2.Text, "x") - 1))
        b2 = Sei(Mid(TextBox2.Text, InStr(TextBox2.Text, "x") + 1, InStr(TextBox2.Text, "y") - 1 - InStr(TextBox2.Text, "x")))
        b = CType(Mid(TextBox2.Text, InStr(TextBox2.Text, "=") + 1), Integer)

        lcm = Skb(a1, b1)

        ' The unscaled values are kept for the substitution step, which shows the equation as it
        ' was typed.
        a1org = a1
        a2org = a2
        aorg = a
        b1org = b1
        b2org = b2
        borg = b
        ' Scale ① so its x coefficient has magnitude lcm; for 4x and 6x, lcm is 12 and ① is
        ' multiplied by 3.
        If Math.Abs(lcm / a1) <> 1 Then
            a2 = a2 * Math.Abs(CInt(lcm / a1))
            a = a * Math.Abs(CInt(lcm / a1))
            TextBox3.Text = "①X" & Math.Abs(lcm / a1) & "  " & SeiN(a1 * Math.Abs(CInt(lcm / a1)), True) & "x" & SeiN(a2, False) & "y=" & a & "…①'" & vbCrLf
            a1 = a1 * Math.Abs(CInt(lcm / a1))
            ' ap marks the equation as the scaled ①' in the elimination line, and it stays empty
            ' when no scaling was done.
            ap = "'"
        Else
            TextBox3.Text = "①" & "       " & TextBox1.Text & vbCrLf
        End If
        If Math.Abs(lcm / b1) <> 1 Then
            b2 = b2 * Math.Abs(CInt(lcm / b1))
            b = b * Math.Abs(CInt(lcm / b1))
            TextBox3.Text = TextBox3.Text & "②X" & Math.Abs(lcm / b1) & "  " & SeiN(b1 * Math.Abs(CInt(lcm / b1)), True) & "x" & SeiN(b2, False) & "y=" & b & "…②'" & vbCrLf
            b1 = b1 * Math.Abs(CInt(lcm / b1))
            bp = "'"
        Else
            TextBox3.Text = TextBox3.Text & "②" & "       " & TextBox2.Text & vbCrLf
        End If

        ' c is -1 when the scaled x coefficients have the same sign and +1 when they differ, so
        ' ①+c·② cancels x. For example, 12x and 12x give ①'-②'.
        c = (-a1) * b1 / Math.Abs(a1 * b1)
        Dim ycoef As Integer
        Dim rhs As Integer
        ' After x cancels, ycoef·y = rhs.
        ycoef = a2 + c * b2
        rhs = a + c * b
        ' With both x and y gone, 0=0 means the equations describe the same line, and 0=k with k
        ' nonzero means there is no solution.
        If ycoef = 0 And rhs = 0 Then
            TextBox3.Text = TextBox3.Text & "式が同じです(解が無数にあります)"
            Exit Sub
        ElseIf ycoef = 0 And rhs <> 0 Then
            TextBox3.Text = TextBox3.Text & "矛盾します(解がありません)"
            Exit Sub
        Else
            TextBox3.Text = TextBox3.Text & "①" & ap & SeiN(c, False) & "②" & bp & "  " & SeiN(ycoef, True) & "y=" & rhs & vbCrLf
        End If
        Dim Yfix As Double
        Dim Xfix As Double
        ' / gives a Double, and y and x stay Doubles, so 3/2 is shown as 1.5.
        Yfix = rhs / ycoef
        ' When ycoef is 1, the elimination line already reads y=rhs, so it is not repeated.
        If ycoef <> 1 Then TextBox3.Text = TextBox3.Text & "よって  y=" & Yfix & vbCrLf
        If RadioButton1.Checked = True Then
            TextBox3.Text = TextBox3.Text & "①に代入して  " & SeiN(a1org, True) & "x" & Addp(a2org * Yfix) & "=" & aorg & vbCrLf
            ' When y is 0, the substituted line has no y term to move, so the rearranged line is
            ' skipped.
            If Yfix <> 0 Then
                TextBox3.Text = TextBox3.Text & "                  " & SeiN(a1org, True) & "x=" & aorg & Addp(-1 * a2org * Yfix) & "=" & (aorg - 1 * a2org * Yfix) & vbCrLf
            End If
            ' The scaled a2, a and a1 share one factor, so this ratio equals the one from the
            ' unscaled equation.
            Xfix = (-1 * a2 * Yfix + a) / a1
            If a1org <> 1 Then TextBox3.Text = TextBox3.Text & "よって  x=" & Xfix & vbCrLf

        Else
            TextBox3.Text = TextBox3.Text & "②に代入して  " & SeiN(b1org, True) & "x" & Addp(b2org * Yfix) & "=" & borg & vbCrLf
            If Yfix <> 0 Then
                TextBox3.Text = TextBox3.Text & "                  " & SeiN(b1org, True) & "x=" & borg & Addp(-1 * b2org * Yfix) & "=" & (borg - 1 * b2org * Yfix) & vbCrLf
            End If
            Xfix = (-1 * b2 * Yfix + b) / b1
            If b1org <> 1 Then TextBox3.Text = TextBox3.Text & "よって  x=" & Xfix & vbCrLf

        End If
        TextBox3.Text = TextBox3.Text & "答)  x=" & Xfix & ",y=" & Yfix
    End Sub
    ''' <summary>
    ''' Skb returns the least common multiple of |a| and |b| by moving each shared factor into sb.
    ''' For 4 and 6, i=2 divides once, leaving a=2, b=3 and sb=2, so the result is 2·2·3=12.
    ''' </summary>
    Private Function Skb(ByVal a As Integer, ByVal b As Integer) As Integer
        Dim i As Integer
        Dim sb As Integer
        sb = 1
        a = Math.Abs(a)
        b = Math.Abs(b)
        For i = 2 To Math.Min(a, b)
            Do While a Mod i = 0 And b Mod i = 0
                sb = sb * i
                a = CInt(a / i)
                b = CInt(b / i)
            Loop
        Next
        Return sb * a * b
    End Function
    Private Function Sei(ByVal str As String) As Integer
        If str = "" Then
            Return 1
        ElseIf str = "+" Then
            Return 1
        ElseIf str = "-" Then
            Return -1
        Else
            Return CType(str, Integer)
        End If
    End Function
    ''' <summary>
    ''' SeiN writes a coefficient. When sento is True it is the leading term, where 1 is hidden and
    ''' positives get no plus sign, so 3 gives "+3" mid-expression but "3" at the start.
    ''' </summary>
    Private Function SeiN(ByVal int As Integer, ByVal sento As Boolean) As String
        If int = 1 Then
            If sento = True Then
                Return ""
            Else
                Return "+"
            End If
        ElseIf int = -1 Then
            Return "-"
        ElseIf int > 0 And sento = False Then
            Return "+" & int
        Else
            Return int
        End If
    End Function
    ''' <summary>
    ''' Addp writes a computed term with an explicit sign. Zero gives an empty string, so the term
    ''' drops out of the shown line.
    ''' </summary>
    Private Function Addp(ByVal int As Double) As String
        If int > 0 Then
            Return "+" & int
        ElseIf int = 0 Then
            Return ""
        Else
            Return int
        End If
    End Function
End Class
