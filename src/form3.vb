''' <summary>
''' Finds the coefficient of a chosen term when a sum of two or three terms is raised to a power,
''' and the form's title picks which of the two modes runs. Keystrokes pass through Kps, a state
''' machine over the input state St and the step Su that appends to display labels. Kak confirms
''' each step into the term fields and, after the target step, calls Nikou or Sanko. Those solve the
''' exponent equations for how often each term is taken and evaluate the coefficient with
''' decimal-string arithmetic (Kkz, Wrz, Tsz, Hkz, Ncr). Bak undoes a key by resetting with Acr and
''' replaying the rest.
''' </summary>
Public Class Form3
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Input state of the Kps state machine. States 0–6 build a term, 7–8 the power and 9–19 the
    ''' target term; the state decides which keys are accepted and whether confirming is allowed.
    ''' </summary>
    Private St As Integer
    ''' <summary>
    ''' Lc1–Lc3 count extra digits typed and are compared with the Lm limits. Lc1 serves the
    ''' coefficient and the first target exponent, Lc2 the term exponent and the second target
    ''' exponent, and Lc3 the power and the third target exponent.
    ''' </summary>
    Private Lc1 As Integer
    Private Lc2 As Integer
    Private Lc3 As Integer
    ''' <summary>
    ''' Current step: 1–3 are the terms, 4 the power, 5 the target term and 6 the result; in
    ''' two-term mode step 3 is skipped.
    ''' </summary>
    Private Su As Integer = 1
    ''' <summary>
    ''' A digit is accepted while its counter is below Lm−1, and the counter then grows by Lp. With
    ''' the defaults of 1 the test Lc &lt; 0 fails at once, so a coefficient, power or target
    ''' exponent is one digit. A term exponent is then also one digit, because the state that lets a
    ''' leading 1 start a longer exponent needs Lm2 &gt; 1.
    ''' </summary>
    Private Lm1 As Integer = 1
    Private Lm2 As Integer = 1
    Private Lm3 As Integer = 1
    Private Lm4 As Integer = 1
    ''' <summary>
    ''' When Load sets Lp to 0 the counters never advance, so a limit of 3 never binds.
    ''' </summary>
    Private Lp As Integer = 1
    ''' <summary>
    ''' Sa1–Sa3 are the letters named in the target term and Ra1–Ra3 their exponents as strings; an
    ''' empty Sa1 means the constant term.
    ''' </summary>
    Private Sa1 As String
    Private Sa2 As String
    Private Ra1 As String
    Private Ra2 As String
    ''' <summary>
    ''' S1–S3, C1–C3 and R1–R3 hold each confirmed term's letter, coefficient and exponent. A
    ''' constant term has an empty letter and exponent "0", and Sanko may swap S and R entries
    ''' between positions while solving.
    ''' </summary>
    Private S1 As String
    Private S2 As String
    Private C1 As String
    Private C2 As String
    Private R1 As String
    Private R2 As String
    ''' <summary>
    ''' Power the whole sum is raised to, as a decimal string whose first digit is 1–9.
    ''' </summary>
    Private Rk As String
    Private Sa3 As String
    Private Ra3 As String
    Private S3 As String
    Private C3 As String
    Private R3 As String
    ''' <summary>
    ''' Labels drawn for each solution row in Sanko. Column 0 is a one-pixel fraction bar, 1 and 2
    ''' the factorial numerator and denominator, and 3–8 the coefficients with their counts as
    ''' exponents. Column 9 is a plus sign, 10 the product line and 11 its value.
    ''' </summary>
    Private La(0, 11) As Label
    ''' <summary>
    ''' Ft1 and Ft2 are the large and the small (exponent) fonts, scaled by dividing by the font
    ''' height at construction; a height of 12 gives 14.25 and 9 points.
    ''' </summary>
    Private Ft1 As Font = New Font("ＭＳ 明朝", 171 / Me.Font.Height, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
    Private Ft2 As Font = New Font("ＭＳ 明朝", 108 / Me.Font.Height, FontStyle.Bold, GraphicsUnit.Point, CType(128, Byte))
    ''' <summary>
    ''' Two-term case: a general term is Ncr(Rk, k)·C1^k·C2^(Rk−k), where the letters carry powers
    ''' R1·k and R2·(Rk−k). The method solves for k (L4) and Rk−k (R4) from the target and checks
    ''' any second target letter. It then fills the Lb2x, Lba and Lbb labels, or shows the no-term
    ''' message when no k fits.
    ''' </summary>
    Private Sub Nikou()
        Dim Ba As String
        Dim C4 As String
        Dim L4 As String, R4 As String, B As String, C As String

        ' Constant target. If both terms carry the same letter, the target becomes that letter to
        ' the power 0 and is solved by the general equation below. Two different letters cannot
        ' both reach power 0, since typed exponents are never 0 and Rk ≥ 1. When one term is the
        ' constant, it takes the whole power.
        If Sa1 = "" Then
            If S1 <> Sa1 And S2 <> Sa1 Then
                If S1 = S2 Then
                    Sa1 = S1 : Ra1 = "0"
                Else : GoTo NoTerm
                End If
            ElseIf S1 = Sa1 Then
                ' S1 is empty here, so the first term is the constant and is chosen Rk times.
                L4 = Rk : R4 = "0"
                GoTo Found
            Else
                L4 = "0" : R4 = Rk
                GoTo Found
            End If
        End If

        ' L1 and L2 are the target letter's exponent in each term, 0 where the term lacks that
        ' letter.
        Dim L1 As String
        Dim L2 As String
        If S1 = Sa1 Then L1 = R1 Else L1 = "0"
        If S2 = Sa1 Then L2 = R2 Else L2 = "0"
        ' Solves L1·k + L2·(Rk−k) = Ra1 as k = (Ra1 − L2·Rk)/(L1 − L2); Wrz gives E when the
        ' division is inexact or the divisor is 0. Example: terms 2x and 3, Rk 3, target x^2: L1
        ' 1, L2 0, k = (2 − 0)/1 = 2, so R4 = 1.
        L4 = Wrz(Hkz(Ra1, Kkz(L2, Rk)), Hkz(L1, L2))
        If L4 = "E" Then GoTo NoTerm
        R4 = Hkz(Rk, L4)
        ' A negative count means the target power lies outside the expansion.
        If Mid(L4, 1, 1) = "-" Or Mid(R4, 1, 1) = "-" Then GoTo NoTerm

        ' With one target letter, a term with a different letter must not be chosen, because its
        ' letter would appear in the product. Two distinct letters both taken a nonzero number of
        ' times therefore cannot match.
        If Sa2 = "" Then
            If S1 <> "" And S2 <> "" And S1 <> S2 And L4 <> "0" And R4 <> "0" Then
                GoTo NoTerm
            Else : GoTo Found
            End If
        Else
            ' A second target letter must come out at exactly Ra2 from the counts already found:
            ' L1·L4 + L2·R4.
            If S1 = Sa2 Then L1 = R1 Else L1 = "0"
            If S2 = Sa2 Then L2 = R2 Else L2 = "0"
            If Tsz(Kkz(L1, L4), Kkz(L2, R4)) <> Ra2 Then GoTo NoTerm
        End If

' Ba is the binomial coefficient; B and C raise the coefficients by repeated Kkz, with L4 and R4
' converted from strings as loop bounds. Continuing the example: Ba 3, B = 2^2 = 4, C = 3^1 = 3,
' so C4 = 36.
Found:  Ba = Ncr(Rk, L4)
        B = "1"
        For i As Integer = 1 To L4
            B = Kkz(B, C1)
        Next
        C = "1"
        For i As Integer = 1 To R4
            C = Kkz(C, C2)
        Next
        C4 = Kkz(Ba, Kkz(B, C))

        ' Negative coefficients and powers are wrapped in parentheses so the minus is not read as
        ' subtraction.
        Lb21.Text = Rk : Lb22.Text = L4 : Lb23.Text = "×"
        If Mid(C1, 1, 1) = "-" Then
            Lb23.Text &= "(" & C1 & ")"
        Else
            Lb23.Text &= C1
        End If
        Lb24.Text = L4 : Lb25.Text = "×"
        If Mid(C2, 1, 1) = "-" Then
            Lb25.Text &= "(" & C2 & ")"
        Else
            Lb25.Text &= C2
        End If
        Lb26.Text = R4
        Lba.Text = "=" & Ba & "×"
        If Mid(B, 1, 1) = "-" Then
            Lba.Text &= "(" & B & ")"
        Else
            Lba.Text &= B
        End If
        Lba.Text &= "×"

        If Mid(C, 1, 1) = "-" Then
            Lba.Text &= "(" & C & ")"
        Else
            Lba.Text &= C
        End If
        Lbb.Text = "=" & C4

        ' Each label is chained to the right edge of the one before, and Lb21 is bottom-aligned
        ' with Lbc. Changing one label's font or text width shifts everything after it.
        Lb21.Top = Lbl.Top + Lbl.Height + Lbc.Height - Lb21.Height : Lb21.Left = Lbl.Left
        Lbc.Visible = True : Lbc.Top = Lbl.Top + Lbl.Height : Lbc.Left = Lb21.Left + Lb21.Width
        Lb22.Top = Lb21.Top : Lb22.Left = Lbc.Left + Lbc.Width
        Lb23.Top = Lbc.Top : Lb23.Left = Lb22.Left + Lb22.Width
        Lb24.Top = Lb23.Top : Lb24.Left = Lb23.Left + Lb23.Width
        Lb25.Top = Lb24.Top : Lb25.Left = Lb24.Left + Lb24.Width
        Lb26.Top = Lb25.Top : Lb26.Left = Lb25.Left + Lb25.Width
        Lba.Top = Lbc.Top + Lbc.Height : Lba.Left = Lb21.Left
        Lbb.Top = Lba.Top + Lba.Height : Lbb.Left = Lba.Left

        ' Leaving here keeps the no-term message from overwriting a found result.
        Exit Sub
' Reached whenever no non-negative whole solution exists; the zero result goes just below Lbl.
NoTerm:
        Lba.Text = "0(項が存在しません)"
        Lba.Top = Lbl.Top + Lbl.Height : Lba.Left = Lbl.Left
    End Sub
    ''' <summary>
    ''' Three-term case: a general term is Rk!/(a!b!c!)·C1^a·C2^b·C3^c with a+b+c = Rk, where the
    ''' counts are held in C7, C8 and C9. The solving method depends on how the terms share letters:
    ''' all distinct, two sharing a letter with a third letter, or one letter (possibly with a
    ''' constant). Only the last branch collects several solutions in P. Each solution gets a row of
    ''' labels in La, and several are summed into B7.
    ''' </summary>
    Private Sub Sanko()
        Dim I1, I2, I3 As Integer
        Dim B1, B2, B3 As String
        Dim B4, B5 As String
        Dim B7 As String = "0"
        Dim P(,) As String
        Dim C7 As String = "0"
        Dim C8 As String = "0"
        Dim C9 As String = "0"
        ' One row of P is enough for the single solution of the first two branches.
        ReDim P(0, 2)
        ' Distinct letters (one may be the constant's empty letter): each target letter belongs to
        ' exactly one term, so its count is its target exponent divided by that term's exponent.
        ' Terms the target does not name keep count 0.
        If S1 <> S2 And S1 <> S3 And S2 <> S3 Then
            ' Sa1, Sa2 and Sa3 are handled in turn; an inexact division jumps to NoTerm, and every
            ' other path falls through to the next label.
            If Sa1 = "" Then GoTo Second
            If S1 = Sa1 Then
                C7 = Wrz(Ra1, R1) : If C7 <> "E" Then GoTo Second Else GoTo NoTerm
            ElseIf S2 = Sa1 Then
                C8 = Wrz(Ra1, R2) : If C8 <> "E" Then GoTo Second Else GoTo NoTerm
            Else
                C9 = Wrz(Ra1, R3) : If C9 = "E" Then GoTo NoTerm
            End If
Second:     If Sa2 = "" Then GoTo Third
            If S1 = Sa2 Then
                C7 = Wrz(Ra2, R1) : If C7 <> "E" Then GoTo Third Else GoTo NoTerm
            ElseIf S2 = Sa2 Then
                C8 = Wrz(Ra2, R2) : If C8 <> "E" Then GoTo Third Else GoTo NoTerm
            Else
                C9 = Wrz(Ra2, R3) : If C9 = "E" Then GoTo NoTerm
            End If
Third:      If Sa3 = "" Then GoTo Rest
            If S1 = Sa3 Then
                C7 = Wrz(Ra3, R1) : If C7 <> "E" Then GoTo Rest Else GoTo NoTerm
            ElseIf S2 = Sa3 Then
                C8 = Wrz(Ra3, R2) : If C8 <> "E" Then GoTo Rest Else GoTo NoTerm
            Else
                C9 = Wrz(Ra3, R3) : If C9 = "E" Then GoTo NoTerm
            End If
' The constant term, if there is one, absorbs whatever is left of Rk. Example (x+y+2)^4 with
' target x y^2: a = 1/1 = 1, b = 2/1 = 2, c = 4 − 3 = 1.
Rest:       If S1 = "" Then
                C7 = Hkz(Rk, Tsz(C8, C9))
            ElseIf S2 = "" Then
                C8 = Hkz(Rk, Tsz(C7, C9))
            ElseIf S3 = "" Then
                C9 = Hkz(Rk, Tsz(C7, C8))
            End If
            ' With a constant term the sum holds by construction. Without one, this check is what
            ' rejects targets whose counts do not add up to Rk.
            If Mid(C7, 1, 1) <> "-" And Mid(C8, 1, 1) <> "-" And Mid(C9, 1, 1) <> "-" Then
                If Tsz(C7, Tsz(C8, C9)) <> Rk Then
                    GoTo NoTerm
                End If
            Else : GoTo NoTerm
            End If
        ElseIf S1 = S2 And S1 <> S3 And S3 <> "" Or S1 = S3 And S1 <> S2 And S2 <> "" Or S2 = S3 And S2 <> S1 And S1 <> "" Then
            ' The swaps move the shared pair into positions 1 and 2 and the odd term into 3. I1
            ' records which swap happened so the counts can be swapped back; C1–C3 are not moved.
            If S1 = S3 And S1 <> S2 And S2 <> "" Then
                B1 = S2 : S2 = S3 : S3 = B1
                B1 = R2 : R2 = R3 : R3 = B1
                I1 = 1
            End If
            If S2 = S3 And S2 <> S1 And S1 <> "" Then
                B1 = S1 : S1 = S3 : S3 = B1
                B1 = R1 : R1 = R3 : R3 = B1
                I1 = 2
            End If
            ' Ra1 becomes the pair letter's target exponent and Ra2 the odd letter's, with 0 for a
            ' letter the target leaves out.
            If Sa1 = "" Then
                Ra1 = "0" : Ra2 = "0"
            ElseIf Sa2 <> "" Then
                If S3 = Sa1 Then B1 = Ra1 : Ra1 = Ra2 : Ra2 = B1
            ElseIf S3 = Sa1 Then
                Ra2 = Ra1 : Ra1 = "0"
            Else
                Ra2 = "0"
            End If
            ' Only the odd term carries its letter, so c = Ra2/R3. Then a·R1 + b·R2 = Ra1 with b =
            ' Rk − c − a gives a = (Ra1 − (Rk − c)·R2)/(R1 − R2). Example (x + x^2 + y)^3, target
            ' x^3 y: c = 1, a = (3 − 4)/(1 − 2) = 1, b = 1.
            C9 = Wrz(Ra2, R3) : If C9 = "E" Then GoTo NoTerm
            C7 = Wrz(Hkz(Ra1, Kkz(Hkz(Rk, C9), R2)), Hkz(R1, R2)) : If C7 = "E" Then GoTo NoTerm
            C8 = Hkz(Rk, Tsz(C7, C9))
            ' Swapping the counts back restores the typed term order, so each count pairs with the
            ' unmoved C1–C3.
            If I1 = 1 Then B1 = C8 : C8 = C9 : C9 = B1
            If I1 = 2 Then B1 = C7 : C7 = C9 : C9 = B1
            If Mid(C7, 1, 1) <> "-" And Mid(C8, 1, 1) <> "-" And Mid(C9, 1, 1) <> "-" Then
            Else : GoTo NoTerm
            End If
        Else
            ' One letter throughout, possibly with a constant. Only that letter's exponent
            ' constrains the counts, so every a from 0 to Rk is tried and b is solved for it.
            ReDim P(Int(CLng(Rk) / 2), 2)
            ' A constant target means the letter to the power 0.
            If Sa1 = "" Then Ra1 = "0"
            For I1 = 0 To Rk
                C7 = I1
                ' From a·R1 + b·R2 + c·R3 = Ra1 with c = Rk − a − b, b = (Ra1 + (R3 − R1)·a −
                ' R3·Rk)/(R2 − R3). Example (x + x^2 + 1)^2, target x^2, R3 0: a 0 gives b 1, c 1;
                ' a 1 gives 1/2, rejected; a 2 gives b 0, c 0.
                C8 = Wrz(Hkz(Tsz(Ra1, Kkz(Hkz(R3, R1), C7)), Kkz(R3, Rk)), Hkz(R2, R3))
                If C8 <> "E" And Mid(C8, 1, 1) <> "-" Then
                    C9 = Hkz(Rk, Tsz(C7, C8))
                    If Mid(C9, 1, 1) <> "-" Then
                        P(I2, 0) = C7 : P(I2, 1) = C8 : P(I2, 2) = C9 : I2 += 1
                    End If
                End If
            Next I1
            ' With no valid a there is no such term; otherwise La is resized to one row of labels
            ' per solution.
            If I2 = 0 Then GoTo NoTerm
            ReDim La(I2 - 1, 11)
        End If
        ' The first two branches leave I2 at 0, so their single solution is copied into P and the
        ' loop below serves every branch.
        If I2 = 0 Then
            I2 = 1 : P(0, 0) = C7 : P(0, 1) = C8 : P(0, 2) = C9
        End If
        For I1 = 0 To I2 - 1
            C7 = P(I1, 0) : C8 = P(I1, 1) : C9 = P(I1, 2)
            ' B1 = C(Rk, a)·C(Rk − a, b), which equals Rk!/(a!b!c!). B2–B4 are the coefficients
            ' raised to their counts, and B5 is the term's value, summed into B7. In the last
            ' example the rows give 2·1·1·1 = 2 and 1·1·1·1 = 1, total 3.
            B1 = Kkz(Ncr(Rk, C7), Ncr(Hkz(Rk, C7), C8))
            B2 = "1" : For I3 = 1 To C7 : B2 = Kkz(B2, C1) : Next I3
            B3 = "1" : For I3 = 1 To C8 : B3 = Kkz(B3, C2) : Next I3
            B4 = "1" : For I3 = 1 To C9 : B4 = Kkz(B4, C3) : Next I3
            B5 = Kkz(B1, Kkz(B2, Kkz(B3, B4)))
            B7 = Tsz(B7, B5)
            ' Twelve labels are created in Panel2 for each row; column 0 keeps a fixed size, and
            ' the others size themselves to their text.
            For I3 = 0 To 11
                La(I1, I3) = New Label : La(I1, I3).Parent = Panel2
            Next I3
            For I3 = 1 To 11
                La(I1, I3).AutoSize = True
            Next I3
            La(I1, 1).TextAlign = ContentAlignment.BottomCenter
            La(I1, 2).TextAlign = ContentAlignment.TopCenter
            La(I1, 1).Font = Ft2
            La(I1, 2).Font = Ft2
            La(I1, 3).Font = Ft1
            La(I1, 4).Font = Ft2
            La(I1, 5).Font = Ft1
            La(I1, 6).Font = Ft2
            La(I1, 7).Font = Ft1
            La(I1, 8).Font = Ft2
            La(I1, 9).Font = Ft1
            La(I1, 10).Font = Ft1
            La(I1, 11).Font = Ft1
            La(I1, 1).Text = Rk & "!"
            La(I1, 2).Text = C7 & "!" & C8 & "!" & C9 & "!"
            La(I1, 3).Text = "×" : La(I1, 5).Text = "×" : La(I1, 7).Text = "×" : La(I1, 9).Text = "＋"
            La(I1, 4).Text = C7
            La(I1, 6).Text = C8
            La(I1, 8).Text = C9
            La(I1, 10).Text = B1 & "×"
            If Mid(B2, 1, 1) = "-" Then
                La(I1, 10).Text &= "(" & B2 & ")"
            Else
                La(I1, 10).Text &= B2
            End If
            La(I1, 10).Text &= "×"
            If Mid(B3, 1, 1) = "-" Then
                La(I1, 10).Text &= "(" & B3 & ")"
            Else
                La(I1, 10).Text &= B3
            End If
            La(I1, 10).Text &= "×"
            If Mid(B4, 1, 1) = "-" Then
                La(I1, 10).Text &= "(" & B4 & ")"
            Else
                La(I1, 10).Text &= B4
            End If
            If Mid(C1, 1, 1) = "-" Then
                La(I1, 3).Text &= "(" & C1 & ")"
            Else
                La(I1, 3).Text &= C1
            End If
            If Mid(C2, 1, 1) = "-" Then
                La(I1, 5).Text &= "(" & C2 & ")"
            Else
                La(I1, 5).Text &= C2
            End If
            If Mid(C3, 1, 1) = "-" Then
                La(I1, 7).Text &= "(" & C3 & ")"
            Else
                La(I1, 7).Text &= C3
            End If
            ' The fraction bar is as wide as the denominator and one pixel high.
            La(I1, 0).Width = La(I1, 2).Width : La(I1, 0).Height = 1 : La(I1, 0).BackColor = Color.Black
            ' The first row is anchored under Lbl: the bar sits 1.5 label heights down, with the
            ' numerator just above it and the denominator one pixel below.
            If I1 = 0 Then
                La(0, 0).Location = New Point(Lbl.Left, Lbl.Top + CInt(Lbl.Height * 1.5))
                La(0, 1).Location = New Point(Lbl.Left + CInt((La(0, 2).Width - La(0, 1).Width) / 2), Lbl.Top + Lbl.Height - 2)
                La(0, 2).Location = New Point(Lbl.Left, La(0, 0).Top + 1)
                La(0, 10).Text = "= " & La(0, 10).Text
                La(0, 10).Location = New Point(Lbl.Left, La(0, 2).Top + La(0, 2).Height)
                La(0, 11).Text = "= " & B5
                La(0, 11).Location = New Point(Lbl.Left, La(0, 10).Top + La(0, 10).Height)
            Else
                ' Later rows start right after the previous row's plus sign and reuse the first
                ' row's vertical positions. Their product and value lines continue the first row's
                ' lines, joined by a plus unless the value is negative.
                La(I1, 0).Location = New Point(La(I1 - 1, 9).Left + La(I1 - 1, 9).Width, La(0, 0).Top)
                La(I1, 1).Location = New Point(La(I1, 0).Left + CInt((La(I1, 2).Width - La(I1, 1).Width) / 2), La(0, 1).Top)
                La(I1, 2).Location = New Point(La(I1, 0).Left, La(0, 2).Top)
                La(I1, 10).Text = "＋" & La(I1, 10).Text
                La(I1, 10).Location = New Point(La(I1 - 1, 10).Left + La(I1 - 1, 10).Width, La(0, 10).Top)
                If Mid(B5, 1, 1) = "-" Then
                    La(I1, 11).Text = B5
                Else
                    La(I1, 11).Text = "＋" & B5
                End If
                La(I1, 11).Location = New Point(La(I1 - 1, 11).Left + La(I1 - 1, 11).Width, La(0, 11).Top)
            End If
            ' Coefficients and their exponents run left to right after the denominator, ending in
            ' the plus label.
            La(I1, 3).Location = New Point(La(I1, 2).Left + La(I1, 2).Width, Lbl.Top + Lbl.Height + 2)
            La(I1, 4).Location = New Point(La(I1, 3).Left + La(I1, 3).Width, La(I1, 3).Top)
            La(I1, 5).Location = New Point(La(I1, 4).Left + La(I1, 4).Width, La(I1, 4).Top)
            La(I1, 6).Location = New Point(La(I1, 5).Left + La(I1, 5).Width, La(I1, 5).Top)
            La(I1, 7).Location = New Point(La(I1, 6).Left + La(I1, 6).Width, La(I1, 6).Top)
            La(I1, 8).Location = New Point(La(I1, 7).Left + La(I1, 7).Width, La(I1, 7).Top)
            La(I1, 9).Location = New Point(La(I1, 8).Left + La(I1, 8).Width, La(I1, 8).Top)
        Next I1
        ' The plus after the last row has nothing to join, so it is removed.
        La(I2 - 1, 9).Dispose()
        ' A single solution's value already shows in La(0,11); several solutions get their sum on
        ' a further line.
        If I2 > 1 Then
            Lba.Text = "= " & B7
        Else : GoTo Done
        End If
        Lba.Top = La(0, 11).Top + La(0, 11).Height : Lba.Left = Lbl.Left : Exit Sub
NoTerm:
        Lba.Text = "0(項が存在しません)"
        Lba.Top = Lbl.Top + Lbl.Height : Lba.Left = Lbl.Left
Done:
    End Sub

    ''' <summary>
    ''' Returns the binomial coefficient C(W1, W2) as a string by tracking prime exponents instead
    ''' of multiplying factorials. Only the final product uses string multiplication; callers pass 0
    ''' ≤ W2 ≤ W1.
    ''' </summary>
    Private Function Ncr(ByVal W1 As String, ByVal W2 As String) As String
        Dim I1, I2, I3(), I4 As Integer
        Dim W4 As Integer = CInt(W1)
        Dim W5 As Integer = CInt(W2)
        Dim W6() As Integer
        Ncr = "1"
        ' W6 lists the primes up to W4 in order. I3(p) is 1 plus the current exponent of prime p
        ' and stays 0 for non-primes, so I3 > 0 doubles as a primality test.
        ReDim W6(W4), I3(W4)
        ' For W4 of 0 or 1 every coefficient in range is 1.
        If W4 = 0 Then Return "1"
        If W4 = 1 Then Return "1"
        W6(0) = 2 : I2 = 1 : I3(2) = 1
        ' Trial division by the primes found so far, stopping once a prime exceeds the square
        ' root.
        For I1 = 3 To W4
            For I4 = 0 To I1
                If I1 Mod W6(I4) = 0 Then
                    GoTo Composite
                End If
                If W6(I4) > Math.Sqrt(I1) Then
                    Exit For
                End If

            Next
            W6(I2) = I1 : I2 += 1 : I3(I1) = 1
Composite: Next I1
        ' Uses the smaller of W5 and W4 − W5, since C(n,k) = C(n, n−k).
        If W4 - W5 < W5 Then W5 = W4 - W5
        ' Numerator (n−k+1)…n: a prime adds one directly. Otherwise the smallest divisor is split
        ' off and tried again (I4 −= 1) until the remainder is itself prime.
        For I1 = W4 - W5 + 1 To W4
            I2 = I1
            If I3(I2) > 0 Then
                I3(I2) += 1
            Else
                For I4 = 2 To I2
                    If I2 Mod I4 = 0 Then
                        I3(I4) += 1 : I2 = I2 \ I4 : If I3(I2) > 0 Then I3(I2) += 1 : Exit For
                        I4 -= 1
                    End If
                Next
            End If
        Next
        ' Denominator 2…k removes its prime factors the same way.
        For I1 = 2 To W5
            I2 = I1
            If I3(I2) > 0 Then
                I3(I2) -= 1
            Else
                For I4 = 2 To I2
                    If I2 Mod I4 = 0 Then
                        I3(I4) -= 1 : I2 = I2 \ I4 : If I3(I2) > 0 Then I3(I2) -= 1 : Exit For
                        I4 -= 1
                    End If
                Next
            End If
        Next
        ' Each prime is multiplied in I3 − 1 times. Unused W6 slots hold 0 and I3(0) is never set,
        ' so the loop stops after the last prime. Example C(4,2): exponents 2→1 and 3→1 give 2·3 =
        ' 6.
        For I1 = 0 To W4
            If I3(W6(I1)) > 1 Then
                For I4 = 1 To I3(W6(I1)) - 1
                    Ncr = Kkz(Ncr, CStr(W6(I1)))
                Next
            ElseIf I3(W6(I1)) = 0 Then
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Handles one key: backspace undoes through Bak, '@' confirms like the button, and other keys
    ''' are filtered by St. An accepted character goes to P1 (coefficient, letter or power text) or
    ''' P2 (exponent text) and is appended to the current step's labels. Finally the method decides
    ''' whether the input may be confirmed.
    ''' </summary>
    Private Sub Kps(ByVal C As Char)
        Dim P1 As String, P2 As String
        Dim Code As Integer
        Dim CanConfirm As Boolean = True
        ' Lower-casing first lets letter keys match a single range.
        C = LCase(C)
        Code = Asc(C)
        ' Code 8 is backspace, which undoes through a full replay rather than by editing labels in
        ' place.
        If Code = 8 Then
            Bak()
        Else
            ' On the result step only backspace has any effect.
            If Su = 6 Then
            ElseIf C = "@" Then
                If Bts.Enabled Then Kak()
            Else
                Select Case St
                    Case 0
                        ' Character codes: 45 is '-', 48–57 are the digits, and 97–122 are the
                        ' letters, since the key is already lower case.
                        Select Case Code
                            Case 45
                                P1 = C
                                St = 1
                            ' A coefficient starts with 1–9, so no leading zero can be entered.
                            Case 49 To 57
                                P1 = C
                                St = 2
                            Case 97 To 122
                                P1 = C
                                St = 3
                        End Select
                    Case 1
                        Select Case Code
                            Case 49 To 57
                                P1 = C
                                St = 2
                            Case 97 To 122
                                P1 = C
                                St = 3
                        End Select
                    ' More coefficient digits are accepted within the Lm1 limit, and a letter ends
                    ' the coefficient.
                    Case 2
                        Select Case Code
                            Case 48 To 57
                                If Lc1 < Lm1 - 1 Then
                                    P1 = C
                                    Lc1 += Lp
                                End If
                            Case 97 To 122
                                P1 = C
                                St = 3
                        End Select
                    ' After the letter, '-' starts a negative exponent and 2–9 a one-digit
                    ' exponent. A '1' may only lead a longer exponent, because state 5 demands a
                    ' second digit and exponent 1 is written by typing nothing.
                    Case 3
                        Select Case Code
                            Case 45
                                P2 = C
                                St = 4
                            Case 49
                                If Lm2 > 1 Then
                                    P2 = C
                                    St = 5
                                End If
                            Case 50 To 57
                                P2 = C
                                St = 6
                        End Select
                    Case 4
                        Select Case Code
                            Case 49 To 57
                                P2 = C
                                St = 6
                        End Select
                    Case 5
                        Select Case Code
                            Case 48 To 57
                                P2 = C
                                ' The leading 1 already typed counts as one digit.
                                Lc2 = 1
                                St = 6
                        End Select
                    Case 6
                        Select Case Code
                            Case 48 To 57
                                If Lc2 < Lm2 - 1 Then
                                    P2 = C
                                    Lc2 += Lp
                                End If
                        End Select
                    ' The power must start with 1–9.
                    Case 7
                        Select Case Code
                            Case 49 To 57
                                P1 = C
                                St = 8
                        End Select
                    Case 8
                        Select Case Code
                            Case 48 To 57
                                If Lc3 < Lm3 - 1 Then
                                    P1 = C
                                    Lc3 += Lp
                                End If
                        End Select
                    ' In the target term, '0' names the constant term and ends input (state 19); a
                    ' letter must be one of the terms' letters.
                    Case 9
                        Select Case Code
                            Case 48
                                P1 = "定数項" : St = 19
                            Case 97 To 122
                                If C = S1 Or C = S2 Or C = S3 Then
                                    P1 = C
                                    St = 10
                                End If
                        End Select

                    ' States 10–18 repeat the pattern for up to three target letters, each with an
                    ' optional signed exponent. A later letter must differ from those already in
                    ' Lb11 and Lb13.
                    Case 10
                        Select Case Code
                            Case 45
                                P2 = C
                                St = 11
                            Case 49 To 57
                                P2 = C
                                St = 12
                            Case 97 To 122
                                If (C = S1 Or C = S2 Or C = S3) And C <> Lb11.Text Then
                                    P1 = C
                                    St = 13
                                End If
                        End Select
                    Case 11
                        Select Case Code
                            Case 49 To 57
                                P2 = C
                                St = 12
                        End Select
                    Case 12
                        Select Case Code
                            Case 48 To 57
                                If Lc1 < Lm4 - 1 Then
                                    P2 = C
                                    Lc1 += Lp
                                End If
                            Case 97 To 122
                                If (C = S1 Or C = S2 Or C = S3) And C <> Lb11.Text Then
                                    P1 = C
                                    St = 13
                                End If
                        End Select
                    Case 13
                        Select Case Code
                            Case 45
                                P2 = C
                                St = 14
                            Case 49 To 57
                                P2 = C
                                St = 15
                            Case 97 To 122
                                If (C = S1 Or C = S2 Or C = S3) And C <> Lb11.Text And C <> Lb13.Text Then
                                    P1 = C
                                    St = 16
                                End If
                        End Select
                    Case 14
                        Select Case Code
                            Case 49 To 57
                                P2 = C
                                St = 15
                        End Select
                    Case 15
                        Select Case Code
                            Case 48 To 57
                                If Lc2 < Lm4 - 1 Then
                                    P2 = C
                                    Lc2 += Lp
                                End If
                            Case 97 To 122
                                If (C = S1 Or C = S2 Or C = S3) And C <> Lb11.Text And C <> Lb13.Text Then
                                    P1 = C
                                    St = 16
                                End If
                        End Select
                    Case 16
                        Select Case Code
                            Case 45
                                P2 = C
                                St = 17
                            Case 49 To 57
                                P2 = C
                                St = 18
                        End Select
                    Case 17
                        Select Case Code
                            Case 49 To 57
                                P2 = C
                                St = 18
                        End Select
                    Case 18
                        Select Case Code
                            Case 48 To 57
                                If Lc3 < Lm4 - 1 Then
                                    P2 = C
                                    Lc3 += Lp
                                End If
                        End Select
                    Case 19
                End Select
                ' An unset P1 or P2 appends nothing. Labels are chained left to right so the
                ' formula reads in order.
                Select Case Su
                    Case 1
                        Lb1.Text &= P1
                        Lb2.Text &= P2
                        Lb1.Top = Lbl.Top : Lb1.Left = Lbl.Left + Lbl.Width
                        Lb2.Top = Lb1.Top : Lb2.Left = Lb1.Left + Lb1.Width

                    Case 2
                        Lb3.Text &= P1
                        Lb4.Text &= P2
                        ' A plus sign is shown before the term unless the term begins with a
                        ' minus.
                        If Mid(Lb3.Text, 1, 1) <> "-" And Lb3.Text <> "" Then
                            Lbp1.Visible = True
                            Lbp1.Top = Lb2.Top : Lbp1.Left = Lb2.Left + Lb2.Width
                            Lb3.Top = Lbp1.Top : Lb3.Left = Lbp1.Left + Lbp1.Width
                        Else
                            Lb3.Top = Lb2.Top : Lb3.Left = Lb2.Left + Lb2.Width
                        End If
                        Lb4.Top = Lb3.Top : Lb4.Left = Lb3.Left + Lb3.Width

                    Case 3
                        Lb5.Text &= P1
                        Lb6.Text &= P2
                        If Mid(Lb5.Text, 1, 1) <> "-" And Lb5.Text <> "" Then
                            Lbp2.Visible = True
                            Lbp2.Top = Lb4.Top : Lbp2.Left = Lb4.Left + Lb4.Width
                            Lb5.Top = Lbp2.Top : Lb5.Left = Lbp2.Left + Lbp2.Width
                        Else
                            Lb5.Top = Lb4.Top : Lb5.Left = Lb4.Left + Lb4.Width
                        End If
                        Lb6.Top = Lb5.Top : Lb6.Left = Lb5.Left + Lb5.Width
                    Case 4
                        Lb7.Text &= P1
                        Lb7.Top = Lbr.Top : Lb7.Left = Lbr.Left + Lbr.Width

                    ' The target's letter and exponent groups go to Lb11/12, Lb13/14 or Lb15/16
                    ' according to the state.
                    Case 5
                        Select Case St
                            Case 10, 11, 12, 19
                                Lb11.Text &= P1 : Lb12.Text &= P2
                                Lb11.Top = Lbn1.Top : Lb11.Left = Lbn1.Left + Lbn1.Width
                                Lb12.Top = Lb11.Top : Lb12.Left = Lb11.Left + Lb11.Width
                            Case 13, 14, 15
                                Lb13.Text &= P1 : Lb14.Text &= P2
                                Lb13.Top = Lb12.Top : Lb13.Left = Lb12.Left + Lb12.Width
                                Lb14.Top = Lb13.Top : Lb14.Left = Lb13.Left + Lb13.Width
                            Case 16, 17, 18
                                Lb15.Text &= P1 : Lb16.Text &= P2
                                Lb15.Top = Lb14.Top : Lb15.Left = Lb14.Left + Lb14.Width
                                Lb16.Top = Lb15.Top : Lb16.Left = Lb15.Left + Lb15.Width
                        End Select
                End Select
                ' Confirm stays off in states that still need a character, such as after a lone
                ' minus, a lone leading exponent 1, or before the power.
                Select Case St
                    Case 0, 1, 4, 5, 7, 9, 11, 14, 17
                        CanConfirm = False
                    ' At most one term may be a constant: a constant second term needs a lettered
                    ' first term, and a constant third term needs both earlier terms lettered.
                    Case 2
                        If Su = 2 And S1 = "" Then CanConfirm = False
                        If Su = 3 And (S1 = "" Or S2 = "") Then CanConfirm = False
                    ' A term with the same letter and exponent text as an earlier one is refused,
                    ' e.g. x then 3x. Equal exponents on one letter would make the divisors R1 −
                    ' R2 and R2 − R3 used in Nikou and Sanko zero.
                    Case 3, 6
                        If Su = 2 Then
                            If S1 = Mid(Lb3.Text, Len(Lb3.Text)) And Lb2.Text = Lb4.Text Then
                                CanConfirm = False
                            End If
                        ElseIf Su = 3 Then
                            If S1 = Mid(Lb5.Text, Len(Lb5.Text)) And Lb2.Text = Lb6.Text Then
                                CanConfirm = False
                            End If
                            If S2 = Mid(Lb5.Text, Len(Lb5.Text)) And Lb4.Text = Lb6.Text Then
                                CanConfirm = False
                            End If
                        End If
                End Select
                Bts.Enabled = CanConfirm
            End If
        End If
    End Sub
    ''' <summary>
    ''' Moves the blinking cursor Lby to the end of the text being typed and scrolls the panel to
    ''' its far right. Point(Integer) packs x into the low 16 bits, so New Point(width) is (width,
    ''' 0). On the result step the panel scrolls back to the left instead.
    ''' </summary>
    Private Sub Cur()
        Select Case Su
            Case 1
                If Lb1.Text = "" Then
                    Lby.Left = Lbl.Left + Lbl.Width
                Else
                    Lby.Left = Lb2.Left + Lb2.Width
                End If
            Case 2
                ' An empty term leaves room for the plus sign that will appear before it.
                If Lb3.Text = "" Then
                    Lby.Left = Lb2.Left + Lb2.Width + Lbp1.Width
                Else
                    Lby.Left = Lb4.Left + Lb4.Width
                End If
            Case 3
                If Lb5.Text = "" Then
                    Lby.Left = Lb4.Left + Lb4.Width + Lbp2.Width
                Else
                    Lby.Left = Lb6.Left + Lb6.Width
                End If
            Case 4
                If Lb7.Text = "" Then
                    Lby.Left = Lbr.Left + Lbr.Width
                Else
                    Lby.Left = Lb7.Left + Lb7.Width
                End If
            Case 5
                Select Case St
                    Case 9
                        Lby.Left = Lbn1.Left + Lbn1.Width
                    Case 10, 11, 12, 19
                        Lby.Left = Lb12.Left + Lb12.Width
                    Case 13, 14, 15
                        Lby.Left = Lb14.Left + Lb14.Width
                    Case 16, 17, 18
                        Lby.Left = Lb16.Left + Lb16.Width
                End Select
            Case 6
                Panel2.AutoScrollPosition = New Point(0)
                Exit Sub
        End Select
        Panel2.AutoScrollPosition = New Point(Panel2.DisplayRectangle.Width)
    End Sub
    ''' <summary>
    ''' Highlights the current step in the step bar and sets the guidance text. In two-term mode the
    ''' power and target steps use Lbs3 and Lbs4 because step 3 is skipped, so Lbs5 is never
    ''' highlighted.
    ''' </summary>
    Private Sub Tej()
        Select Case Su
            Case 1
                Lbs1.BackColor = Color.LightBlue
                Lbg.Text = "1番目の項を入力して、[確定]を押して下さい。"
            Case 2
                Lbs1.BackColor = System.Drawing.SystemColors.Control
                Lbs2.BackColor = Color.LightBlue
                Lbg.Text = "2番目の項を入力して、[確定]を押して下さい。"
            Case 3
                Lbs2.BackColor = System.Drawing.SystemColors.Control
                Lbs3.BackColor = Color.LightBlue
                Lbg.Text = "3番目の項を入力して、[確定]を押して下さい。"
            Case 4
                If Me.Text = "二項定理" Then
                    Lbs2.BackColor = System.Drawing.SystemColors.Control
                    Lbs3.BackColor = Color.LightBlue
                Else
                    Lbs3.BackColor = System.Drawing.SystemColors.Control
                    Lbs4.BackColor = Color.LightBlue
                End If
                Lbg.Text = "式全体の乗数(1以上)を入力して、[確定]を押して下さい。"
            Case 5
                If Me.Text = "二項定理" Then
                    Lbs3.BackColor = System.Drawing.SystemColors.Control
                    Lbs4.BackColor = Color.LightBlue
                Else
                    Lbs4.BackColor = System.Drawing.SystemColors.Control
                    Lbs5.BackColor = Color.LightBlue
                End If
                Lbg.Text = "係数を知りたい項を入力して、[確定]を押して下さい。" & ControlChars.CrLf & "文字を含まない項(定数項)の場合は、0を入力して下さい。"
            Case 6
                If Me.Text = "二項定理" Then
                    Lbs4.BackColor = System.Drawing.SystemColors.Control
                Else
                    Lbs5.BackColor = System.Drawing.SystemColors.Control
                End If
                Lbs6.BackColor = Color.LightBlue
                Lbg.Text = "計算結果は以下の通りです。"
        End Select
    End Sub

    ''' <summary>
    ''' Returns to step 1: disposes Sanko's labels, clears every field and label, and hides the
    ''' operator labels. It then redraws the step bar and guidance. Bak relies on this so replayed
    ''' keys start from the same state as a fresh entry.
    ''' </summary>
    Private Sub Acr()
        Dim I1, I2 As Integer
        If Not La(0, 0) Is Nothing Then
            For I1 = 0 To La.GetUpperBound(0)
                For I2 = 0 To 11
                    La(I1, I2).Dispose()
                Next I2
            Next I1
            ReDim La(0, 11)
        End If
        Ra1 = "0"
        Ra2 = "0"
        Ra3 = "0"
        Sa1 = "" : Sa2 = "" : Sa3 = ""
        St = 0 : Su = 1
        Lc1 = 0 : Lc2 = 0 : Lc3 = 0
        S1 = "" : S2 = "" : S3 = ""
        C1 = "0" : C2 = "0" : C3 = "0" : R1 = "0" : R2 = "0" : R3 = "0" : Rk = "0"
        Bts.Enabled = False
        Lb1.Text = "" : Lb2.Text = "" : Lb3.Text = "" : Lb4.Text = "" : Lb5.Text = "" : Lb6.Text = "" : Lb7.Text = ""
        Lb11.Text = "" : Lb12.Text = "" : Lb13.Text = "" : Lb14.Text = "" : Lb15.Text = "" : Lb16.Text = ""
        Lb21.Text = "" : Lb22.Text = "" : Lb23.Text = "" : Lb24.Text = "" : Lb25.Text = "" : Lb26.Text = ""
        Lba.Text = "" : Lbb.Text = "" : Lbn2.Text = ""
        Lbp1.Visible = False : Lbp2.Visible = False : Lbr.Visible = False : Lbn1.Visible = False : Lbc.Visible = False
        Panel2.AutoScroll = False
        ' Every label in the panel returns to Left = 4, so the chained layouts start again from
        ' the left edge.
        For Each ctrl As Control In Panel2.Controls
            If TypeOf ctrl Is Label Then ctrl.Left = 4
        Next
        Panel2.AutoScroll = True
        Lbs1.BackColor = System.Drawing.SystemColors.Control
        Lbs2.BackColor = System.Drawing.SystemColors.Control
        Lbs3.BackColor = System.Drawing.SystemColors.Control
        Lbs4.BackColor = System.Drawing.SystemColors.Control
        Lbs5.BackColor = System.Drawing.SystemColors.Control
        Lbs6.BackColor = System.Drawing.SystemColors.Control
        Call Sts()
        Call Tej()
    End Sub

    ''' <summary>
    ''' Lays out the step bar with each label starting at the previous one's right edge. In two-term
    ''' mode Lbs5 and Lbt5 get width 0, hiding the unused step, and the other step labels widen from
    ''' 50 to 62.
    ''' </summary>
    Private Sub Sts()
        If Me.Text = "二項定理" Then
            Lbs0.Width = 62 : Lbs1.Width = 62 : Lbs2.Width = 62 : Lbs3.Width = 62 : Lbs4.Width = 62 : Lbs5.Width = 0 : Lbt5.Width = 0 : Lbs6.Width = 62
        Else
            Lbs0.Width = 50 : Lbs1.Width = 50 : Lbs2.Width = 50 : Lbs3.Width = 50 : Lbs4.Width = 50 : Lbs5.Width = 50 : Lbt5.Width = 20 : Lbs6.Width = 50
        End If
        Lbs1.Left = Lbs0.Left + Lbs0.Width : Lbt1.Left = Lbs1.Left + Lbs1.Width : Lbs2.Left = Lbt1.Left + Lbt1.Width : Lbt2.Left = Lbs2.Left + Lbs2.Width
        Lbs3.Left = Lbt2.Left + Lbt2.Width : Lbt3.Left = Lbs3.Left + Lbs3.Width : Lbs4.Left = Lbt3.Left + Lbt3.Width : Lbt4.Left = Lbs4.Left + Lbs4.Width
        Lbs5.Left = Lbt4.Left + Lbt4.Width : Lbt5.Left = Lbs5.Left + Lbs5.Width : Lbs6.Left = Lbt5.Left + Lbt5.Width
    End Sub
    ''' <summary>
    ''' Undoes the last key by rebuilding the whole keystroke sequence from the labels, with '@'
    ''' marking each confirmed step. It resets through Acr and replays every character but the last
    ''' through Kps. Example: x, confirm, 3 gives "x@3", and replaying "x@" leaves the second term
    ''' empty.
    ''' </summary>
    Private Sub Bak()
        Dim S As String
        S = Lb1.Text & Lb2.Text : If Su > 1 Then S &= "@"
        S &= Lb3.Text & Lb4.Text : If Su > 2 Then S &= "@"
        ' Two-term mode has no third-term step, so no separator follows the empty Lb5 and Lb6.
        S &= Lb5.Text & Lb6.Text : If Su > 3 And Me.Text = "多項定理" Then S &= "@"
        S &= Lb7.Text : If Su > 4 Then S &= "@"
        ' The constant-term target is shown as a word but was typed as '0', so it is replayed as
        ' '0'.
        If Lb11.Text = "定数項" Then
            S &= "0"
        Else
            S &= Lb11.Text & Lb12.Text & Lb13.Text & Lb14.Text & Lb15.Text & Lb16.Text
        End If
        ' On the result step the final '@' is the character dropped, returning to target entry
        ' without recalculating.
        If Su = 6 Then S &= "@"
        Call Acr()
        ' A replayed '@' confirms only if the rebuilt input has re-enabled Bts, just as it would
        ' during live typing.
        For I As Integer = 1 To Len(S) - 1
            Call Kps(CChar(Mid(S, I, 1)))
        Next I
    End Sub

    ''' <summary>
    ''' Confirms the current step. For a term it splits the text into coefficient C, letter K and
    ''' exponent L; otherwise it stores the power or the target, and on step 5 it runs the
    ''' calculation.
    ''' </summary>
    Private Sub Kak()
        Dim C, K, L, M, Term As String
        ' Any run-time error here or in the calculation it calls, such as a number too large for
        ' an Integer conversion, jumps to TooLarge and ends on the result step.
        On Error GoTo TooLarge
        ' The button stays off until Kps accepts a key in the next step.
        Bts.Enabled = False
        Select Case Su
            Case 1
                Term = Lb1.Text : M = Lb2.Text
            Case 2
                Term = Lb3.Text : M = Lb4.Text
            Case 3
                Term = Lb5.Text : M = Lb6.Text
        End Select

        Select Case St
            ' State 2 means the term was a bare number, so it has no letter and exponent 0.
            Case 2
                C = Term : K = "" : L = "0"
            Case 3, 6
                Dim Coef As String
                ' In a lettered term the letter is the last character and the rest is the
                ' coefficient, so "x" reads as 1 and "-x" as −1.
                Coef = Mid(Term, 1, Len(Term) - 1)
                If Coef = "" Then
                    C = "1"
                ElseIf Coef = "-" Then
                    C = "-1"
                Else
                    C = Coef
                End If
                K = Mid(Term, Len(Term))
                ' A missing exponent means 1.
                If M = "" Then L = "1" Else L = M
        End Select
        Select Case Su
            Case 1
                ' Counters restart for the next term, and St 0 expects a fresh term.
                C1 = C : S1 = K : R1 = L : Lc1 = 0 : Lc2 = 0 : Su = 2 : St = 0
            Case 2
                C2 = C : S2 = K : R2 = L : Lc1 = 0 : Lc2 = 0
                ' Three-term mode goes on to the third term. Two-term mode jumps straight to the
                ' power (state 7) and shows Lbr after the second term.
                If Me.Text = "多項定理" Then
                    Su = 3 : St = 0
                Else
                    Su = 4 : St = 7 : Lbr.Visible = True
                    Lbr.Top = Lb4.Top : Lbr.Left = Lb4.Left + Lb4.Width
                End If
            Case 3
                C3 = C : S3 = K : R3 = L : Lc1 = 0 : Lc2 = 0 : Su = 4 : St = 7 : Lbr.Visible = True
                Lbr.Top = Lb6.Top : Lbr.Left = Lb6.Left + Lb6.Width
            Case 4
                Rk = Lb7.Text : Lc3 = 0 : Su = 5 : St = 9 : Lbn1.Visible = True : Lbn1.Top = Lb7.Top : Lbn1.Left = Lb7.Left + Lb7.Width
            Case 5
                Lbg.Text = "計算中です..."
                ' An empty Sa1 stands for the constant term, and Lbn2's wording differs for it.
                If Lb11.Text = "定数項" Then
                    Sa1 = "" : Lbn2.Text = "は"
                Else
                    Sa1 = Lb11.Text : Lbn2.Text = "の係数は"
                End If

                ' A letter without a typed exponent means power 1. Nikou and Sanko do not rely on
                ' these defaults when the letter is empty.
                If Lb12.Text = "" Then
                    Ra1 = "1"
                Else
                    Ra1 = Lb12.Text
                End If
                Sa2 = Lb13.Text
                If Lb14.Text = "" Then
                    Ra2 = "1"
                Else
                    Ra2 = Lb14.Text
                End If
                Sa3 = Lb15.Text
                If Lb16.Text = "" Then
                    Ra3 = "1"
                Else
                    Ra3 = Lb16.Text
                End If
                ' Places the closing word after whichever group was typed last.
                Select Case St
                    Case 10, 12, 19
                        Lbn2.Top = Lb12.Top : Lbn2.Left = Lb12.Left + Lb12.Width
                    Case 13, 15
                        Lbn2.Top = Lb14.Top : Lbn2.Left = Lb14.Left + Lb14.Width
                    Case 16, 18
                        Lbn2.Top = Lb16.Top : Lbn2.Left = Lb16.Left + Lb16.Width
                End Select
                ' Setting step 6 first and refreshing lets the busy message paint before a
                ' possibly long computation.
                Su = 6 : Me.Refresh()
                If Me.Text = "二項定理" Then
                    Nikou()
                Else
                    Sanko()
                End If
        End Select
        GoTo ShowGuide
TooLarge:
        Su = 6 : Lba.Text = "数が大き過ぎて計算できません。" : Lba.Top = Lbl.Top + Lbl.Height : Lba.Left = Lbl.Left
ShowGuide:
        Call Tej()
    End Sub

    ''' <summary>
    ''' Multiplies two signed decimal strings by schoolbook long multiplication over reversed digit
    ''' arrays. The sign flips once per leading '-', and a zero operand returns an unsigned "0".
    ''' Example 12 × 34: positions 8, 0 carrying 1, then 4 give 408.
    ''' </summary>
    Private Function Kkz(ByVal W1 As String, ByVal W2 As String) As String
        Dim M, N As Integer, B As Boolean = True

        If Mid(W1, 1, 1) = "-" Then
            W1 = Mid(W1, 2)
            B = Not B
        End If
        If Mid(W2, 1, 1) = "-" Then
            W2 = Mid(W2, 2)
            B = Not B
        End If
        If W1 = "0" Or W2 = "0" Then Return "0"
        Dim K As Integer
        ' S has room for len(W1)+len(W2) digits, the most a product can need.
        Dim D(Len(W1) - 1), C(Len(W2) - 1), S(Len(W1) + Len(W2) - 1) As Integer
        For M = 0 To D.GetUpperBound(0)
            D(M) = Mid(W1, Len(W1) - M, 1)
        Next M
        For M = 0 To C.GetUpperBound(0)
            C(M) = Mid(W2, Len(W2) - M, 1)
        Next M
        For M = 0 To C.GetUpperBound(0)
            For N = 0 To D.GetUpperBound(0)
                Dim T As Integer
                T = S(M + N) + C(M) * D(N) + K
                S(M + N) = T Mod 10 : K = T \ 10
            Next N
            ' The carry left after a row goes into the next higher position.
            S(M + N) = S(M + N) + K : K = 0
        Next M
        If B = False Then
            Kkz = "-"
        End If
        ' A product of an m-digit and an n-digit number has m+n or m+n−1 digits, so with no
        ' leading zeros in the inputs only the top position can be 0.
        If S(S.GetUpperBound(0)) <> 0 Then Kkz = Kkz & S(S.GetUpperBound(0))
        For M = 1 To S.GetUpperBound(0)
            Kkz = Kkz & S(S.GetUpperBound(0) - M)
        Next M
    End Function
    ''' <summary>
    ''' Divides W1 by W2 exactly, returning the signed quotient, or "E" when W2 is 0 or a remainder
    ''' is left. Long division brings down one digit at a time; each quotient digit is the number of
    ''' Hkz subtractions of W2 before the chunk turns negative. Example 100 ÷ 5: digits 0, 2, 0 give
    ''' "020", trimmed to "20".
    ''' </summary>
    Private Function Wrz(ByVal W1 As String, ByVal W2 As String) As String
        Dim T As Integer, N As Integer, B As Boolean
        If Mid(W1, 1, 1) = "-" Then
            W1 = Mid(W1, 2)
            B = Not B
        End If
        If Mid(W2, 1, 1) = "-" Then
            W2 = Mid(W2, 2)
            B = Not B
        End If
        ' Division by zero is reported as E like an inexact result, which callers treat as no such
        ' term.
        If W2 = "0" Then Return "E"
        If W1 = "0" Then Return "0"
        ' A shorter nonzero dividend cannot be a multiple of W2.
        If Len(W1) < Len(W2) Then
            If W1 = "0" Then
                Return "0"
            Else : Return "E"
            End If
        End If
        T = Len(W1) - Len(W2)
        Dim U As String, Tmp As String '筆算順序
        ' Tmp starts with all but one of W2's length in digits, so the first bring-down makes a
        ' chunk as long as W2.
        Tmp = Mid(W1, 1, Len(W2) - 1)
        W1 = Mid(W1, Len(W2))
        For M As Integer = 0 To T
            Tmp = Tmp & Mid(W1, 1, 1)
            W1 = Mid(W1, 2)
            For N = 0 To 9
                Tmp = Hkz(Tmp, W2)
                If Mid(Tmp, 1, 1) = "-" Then Exit For
            Next N
            Tmp = Tsz(Tmp, W2)
            U = U & CStr(N)
            ' A zero remainder is emptied so the next chunk has no leading zero. Tsz compares
            ' magnitudes by length first, so "07" would count as larger than "9".
            If Tmp = "0" Then Tmp = ""
        Next M
        If Tmp <> "" Then Return "E"
        ' At most one leading zero can occur: if the first chunk is below W2, the next chunk has
        ' one more digit than W2.
        If Mid(U, 1, 1) = "0" Then U = Mid(U, 2)
        If B = True Then U = "-" & U
        Return U

    End Function
    ''' <summary>
    ''' Adds two signed decimal strings. C records the signs (1: W1 negative, 2: W2 negative, 3:
    ''' both), and B is true when |W1| &gt; |W2|. D receives the larger magnitude's digits and S the
    ''' smaller's, both reversed. Like signs add; unlike signs subtract S from D and take the sign
    ''' of the larger operand. Example −7 + 5: C 1, B true, 7 − 5 = 2, giving "−2".
    ''' </summary>
    Private Function Tsz(ByVal W1 As String, ByVal W2 As String) As String
        Dim W As Integer
        Dim B As Boolean
        Dim C As Integer
        If Mid(W1, 1, 1) = "-" Then
            W1 = Mid(W1, 2)
            C = C + 1
        End If
        If Mid(W2, 1, 1) = "-" Then
            W2 = Mid(W2, 2)
            C = C + 2
        End If
        Dim N As Integer, W3 As Integer
        Dim W4 As Boolean
        Dim D() As Integer, S() As Integer
        If Len(W1) > Len(W2) Then
            B = True
        ElseIf Len(W1) = Len(W2) Then
            For N = 1 To Len(W1)
                If CInt(Mid(W1, N, 1)) > CInt(Mid(W2, N, 1)) Then
                    B = True : Exit For
                ElseIf CInt(Mid(W2, N, 1)) > CInt(Mid(W1, N, 1)) Then
                    Exit For
                End If
            Next N
        End If
        If B = True Then
            ReDim D(Len(W1) - 1), S(Len(W2) - 1)
            For N = 0 To D.GetUpperBound(0)
                D(N) = Mid(W1, Len(W1) - N, 1)
            Next N
            For N = 0 To S.GetUpperBound(0)
                S(N) = Mid(W2, Len(W2) - N, 1)
            Next N
        Else
            ReDim D(Len(W2) - 1), S(Len(W1) - 1)
            For N = 0 To D.GetUpperBound(0)
                D(N) = Mid(W2, Len(W2) - N, 1)
            Next N
            For N = 0 To S.GetUpperBound(0)
                S(N) = Mid(W1, Len(W1) - N, 1)
            Next N
        End If

        Select Case C
            Case 0, 3
                For N = 0 To S.GetUpperBound(0)
                    W = D(N) + S(N) + W3
                    W3 = W \ 10 : D(N) = W Mod 10
                Next N
                ' The longer number's remaining digits only need the carry.
                For N = S.GetUpperBound(0) + 1 To D.GetUpperBound(0)
                    If W3 = 0 Then Exit For
                    W = D(N) + W3
                    W3 = W \ 10 : D(N) = W Mod 10
                Next N
                ' A final carry becomes a leading 1.
                If W3 > 0 Then Tsz = "1"
                For N = D.GetUpperBound(0) To 0 Step -1
                    Tsz = Tsz & CStr(D(N))
                Next N
                ' Two negatives give a negative sum, unless it is zero.
                If C = 3 And Tsz <> "0" Then
                    Tsz = "-" & Tsz
                End If

            Case 1, 2
                For N = 0 To S.GetUpperBound(0)
                    ' W4 is the pending borrow: a 0 digit that is borrowed from becomes 9 and
                    ' passes the borrow on.
                    If W4 Then
                        D(N) = D(N) - 1
                        If D(N) < 0 Then
                            D(N) = 9
                        Else
                            W4 = False
                        End If
                    End If
                    If D(N) < S(N) Then
                        D(N) = 10 + D(N) - S(N) : W4 = True
                    Else
                        D(N) = D(N) - S(N)
                    End If
                Next N
                For N = S.GetUpperBound(0) + 1 To D.GetUpperBound(0)
                    If Not W4 Then Exit For
                    D(N) = D(N) - 1
                    If D(N) >= 0 Then Exit For
                    D(N) = 9
                Next N
                ' Finds the highest nonzero digit; if there is none the difference is 0, returned
                ' without a sign.
                For N = D.GetUpperBound(0) To 0 Step -1
                    If D(N) <> 0 Then Exit For
                Next N
                If N = -1 Then Return "0"
                ' The result is negative when the larger magnitude belonged to the negative
                ' operand.
                If B = True And C = 1 Or B = False And C = 2 Then Tsz = "-"
                For N = N To 0 Step -1
                    Tsz = Tsz & CStr(D(N))
                Next N
        End Select
    End Function
    ''' <summary>
    ''' Subtracts W2 from W1 by flipping W2's sign and adding; "0" becomes "-0", which Tsz treats as
    ''' 0.
    ''' </summary>
    Private Function Hkz(ByVal W1 As String, ByVal W2 As String) As String
        If Mid(W2, 1, 1) = "-" Then
            W2 = Mid(W2, 2)
        Else : W2 = "-" & W2
        End If
        Return Tsz(W1, W2)
    End Function
    ''' <summary>
    ''' Each button handler calls Cur after its action so the cursor follows the new label layout.
    ''' </summary>
    Private Sub Btc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btc.Click
        Call Acr() : Call Cur()
    End Sub
    Private Sub Bts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bts.Click
        Call Kak() : Call Cur()
    End Sub
    Private Sub Btb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btb.Click
        Call Bak() : Call Cur()
    End Sub
    ''' <summary>
    ''' Switches mode through the form title, which Tej, Sts, Kak and Bak read, then starts over.
    ''' </summary>
    Private Sub Bth_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Bth.Click
        If Me.Text = "二項定理" Then
            Me.Text = "多項定理" : Bth.Text = "二項定理へ"
        Else
            Me.Text = "二項定理" : Bth.Text = "多項定理へ"
        End If
        Call Acr() : Call Cur()
    End Sub
    Private Sub Btm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btm.Click
        Dim Frh As New Frh
        Frh.ShowDialog()
        Frh.Dispose()

    End Sub

    ''' <summary>
    ''' Typed characters feed Kps, and then the cursor follows the new text.
    ''' </summary>
    Private Sub Form3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Call Kps(e.KeyChar) : Call Cur()
    End Sub

    Private Sub Form3_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Fnt3 As Font
        Dim Fnt4 As Font
        Dim Fnt5 As Font
        ' Fonts are rescaled when the font height is not 12, with each size divided by that
        ' height; a height of 15 gives 7.2, 9 and 9.6 points.
        If Me.Font.Height <> 12 Then
            Fnt3 = New Font("MS UI Gothic", 108 / Font.Height, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            Fnt4 = New Font("MS UI Gothic", 135 / Font.Height, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            Fnt5 = New Font("MS UI Gothic", 144 / Font.Height, FontStyle.Regular, GraphicsUnit.Point, CType(128, Byte))
            Bts.Font = Fnt3 : Btc.Font = Fnt3 : Btb.Font = Fnt3 : Bth.Font = Fnt3 : Btm.Font = Fnt3
            Lbg.Font = Fnt4 : Lbs0.Font = Fnt4 : Lbs6.Font = Fnt4 : Lbt1.Font = Fnt4 : Lbt2.Font = Fnt4 : Lbt3.Font = Fnt4 : Lbt4.Font = Fnt4 : Lbt5.Font = Fnt4
            Lbs1.Font = Fnt5 : Lbs2.Font = Fnt5 : Lbs3.Font = Fnt5 : Lbs4.Font = Fnt5 : Lbs5.Font = Fnt5
            Lb1.Font = Ft1 : Lb3.Font = Ft1 : Lb5.Font = Ft1 : Lb11.Font = Ft1 : Lb13.Font = Ft1 : Lb15.Font = Ft1 : Lb23.Font = Ft1 : Lb25.Font = Ft1 : Lbl.Font = Ft1
            Lbr.Font = Ft1 : Lbp1.Font = Ft1 : Lbp2.Font = Ft1 : Lbn1.Font = Ft1 : Lbn2.Font = Ft1 : Lba.Font = Ft1 : Lbb.Font = Ft1 : Lbc.Font = Ft1 : Lby.Font = Ft1
            Lb2.Font = Ft2 : Lb4.Font = Ft2 : Lb6.Font = Ft2 : Lb7.Font = Ft2 : Lb12.Font = Ft2 : Lb14.Font = Ft2 : Lb16.Font = Ft2 : Lb21.Font = Ft2 : Lb22.Font = Ft2 : Lb24.Font = Ft2 : Lb26.Font = Ft2
        End If
        Call Sts() : Call Cur()
        ' When thanks.gif exists with exactly 1381 bytes, the limits become 3 and Lp becomes 0.
        ' The digit counters then never advance, so numbers of any length can be typed.
        If IO.File.Exists("thanks.gif") Then
            If FileLen("thanks.gif") = 1381 Then
                Lm1 = 3
                Lm2 = 3
                Lm3 = 3
                Lm4 = 3
                Lp = 0
            End If
        End If
        ' The height stays fixed at its loaded value, while the width may grow up to the screen
        ' width.
        Me.MinimumSize = New Size(Me.Width, Me.Height)
        Me.MaximumSize = New Size(Screen.PrimaryScreen.Bounds.Width, Me.Height)
    End Sub

    ''' <summary>
    ''' Blinks the cursor by toggling its back and fore colors together. From the result step on,
    ''' the cursor stays in whichever state it was last in.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        If Su >= 6 Then Exit Sub
        If Lby.BackColor.Equals(Color.Black) Then
            Lby.BackColor = System.Drawing.SystemColors.Control
            Lby.ForeColor = System.Drawing.SystemColors.Control
        Else
            Lby.BackColor = Color.Black
            Lby.ForeColor = Color.Black
        End If
    End Sub

End Class
