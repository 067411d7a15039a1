' Computes N choose R exactly, with N from TextBox2 and R from TextBox3, as the product of
' N-R+1..N divided by R!. Button3 writes the primes up to 10,000,000 to c:\test01.txt, and Button2
' loads them into k. Button4 needs that step because it recognises a prime only by a positive
' entry. Button4 then nets the prime exponents in k and multiplies them out with the string
' multiplier Kkz, which Button5 also calls.
Partial Public Class Form4
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        '-------------------------------------------------------------------------------------
        'コンストラクタの内容
        '-------------------------------------------------------------------------------------

        'Windows フォーム デザイナで必要です。
        InitializeComponent()


    End Sub

    ''' <summary>
    ''' Indexed by the number, up to 10,000,000. Button2 sets primes to 1, and Button4 then holds 1
    ''' plus each prime's net exponent until it lists them and sets them back to 1.
    ''' </summary>
    Dim k(10000000) As Integer



    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Dim fio As System.IO.StreamReader

        fio = New System.IO.StreamReader("c:\test01.txt", System.Text.Encoding.Default)
        Me.Enabled = False
        While fio.Peek <> -1
            k(CInt(fio.ReadLine)) = 1
        End While
        fio.Close()
        Me.Enabled = True
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim product As String
        Dim i As Integer
        Dim j As Integer
        Dim x As Integer

        product = "1"
        Me.Enabled = False
        ' For the numerator, a prime adds one to its own entry, and any other i has its smallest
        ' divisors stripped until the quotient is prime. With N=6 and R=2, 5 raises k(5), and 6
        ' raises k(2) and k(3).
        For i = CInt(TextBox2.Text) - CInt(TextBox3.Text) + 1 To CInt(TextBox2.Text)
            x = i
            If k(x) > 0 Then
                k(x) = k(x) + 1
            Else
                For j = 2 To x
                    If x Mod j = 0 Then
                        k(j) = k(j) + 1
                        x = CInt(x / j)
                        If k(x) > 0 Then
                            k(x) = k(x) + 1
                            Exit For
                        Else
                            ' Undoing Next's increment retries the same j, so a repeated factor is
                            ' counted each time; for example, 8 adds three to k(2).
                            j = j - 1
                        End If
                    End If
                Next

            End If
        Next
        ' For the denominator, the same factorisation subtracts for 2..R. In the example, 2 lowers
        ' k(2) again, which leaves 3 times 5, or 15.
        For i = 2 To CInt(TextBox3.Text)
            x = i
            If k(x) > 0 Then
                k(x) = k(x) - 1
            Else
                For j = 2 To x
                    If x Mod j = 0 Then
                        k(j) = k(j) - 1
                        x = CInt(x / j)
                        If k(x) > 0 Then
                            k(x) = k(x) - 1
                            Exit For
                        Else
                            j = j - 1
                        End If
                    End If
                Next

            End If
        Next
        ListBox1.Items.Clear()
        ' An entry above 1 is a prime with a positive net exponent. It is listed, multiplied in
        ' that many times, and reset to 1 for the next run.
        For i = 2 To 10000000
            If k(i) > 1 Then
                ListBox1.Items.Add(CStr(i) & ":" & (k(i) - 1))
                For j = 1 To k(i) - 1
                    product = Kkz(product, CStr(i))
                Next
                k(i) = 1
            End If
        Next
        TextBox1.Text = product

        Me.Enabled = True
    End Sub

    ''' <summary>
    ''' Does long multiplication on decimal strings held least significant digit first. Each digit
    ''' pair adds into KI(I+K) with a carry, and each row's last carry goes one slot higher; 12
    ''' times 3 fills KI with 6,3,0.
    ''' </summary>
    Private Function Kkz(ByVal S1 As String, ByVal S2 As String) As String

        Dim I1() As Integer
        Dim I2() As Integer
        Dim KI() As Integer
        Dim I As Integer
        Dim K As Integer
        Dim A As Integer
        Dim C As Integer '繰上がり
        Dim S As String

        ReDim I1(Len(S1) - 1)
        For I = 0 To I1.GetUpperBound(0)
            I1(I) = CInt(Mid(S1, Len(S1) - I, 1))
        Next I
        ReDim I2(Len(S2) - 1)
        For I = 0 To I2.GetUpperBound(0)
            I2(I) = CInt(Mid(S2, Len(S2) - I, 1))
        Next I

        ReDim KI(Len(S1) + Len(S2) - 1)

        For I = 0 To I2.GetUpperBound(0)
            For K = 0 To I1.GetUpperBound(0)
                A = KI(I + K) + I2(I) * I1(K) + C
                KI(I + K) = A Mod 10
                C = A \ 10
            Next
            KI(I + K) = KI(I + K) + C
            C = 0
        Next I

        ' Only the top slot can be zero, and it is skipped, so 12 times 3 gives 36.
        If KI(KI.GetUpperBound(0)) <> 0 Then S = CStr(KI(KI.GetUpperBound(0)))
        For I = 1 To KI.GetUpperBound(0)
            S = S & CStr(KI(KI.GetUpperBound(0) - I))
        Next I
        Kkz = S
    End Function

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Label1.Text = Kkz(TextBox2.Text, TextBox3.Text)
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim P(10000000) As Integer
        Dim i As Integer
        Dim j As Integer
        Dim m As Integer
        Dim fio As System.IO.StreamWriter

        fio = New System.IO.StreamWriter("c:\test01.txt", False, System.Text.Encoding.Default)
        Me.Enabled = False
        P(0) = 2
        fio.Write(P(0) & vbCrLf)
        m = 1
        ' i is composite at the first stored prime that divides it, and prime once a stored prime
        ' exceeds its square root; 11 is kept when 5 passes 3.32.
        For i = 3 To 10000000
            For j = 0 To i
                If i Mod P(j) = 0 Then
                    Exit For
                ElseIf P(j) > Math.Sqrt(i) Then
                    P(m) = i
                    m = m + 1
                    fio.Write(i & vbCrLf)
                    Exit For
                End If
            Next
        Next
        fio.Close()
        Me.Enabled = True
    End Sub
End Class
