''' <summary>
''' A form that builds a formula from typed keys and buttons, and draws it as a bitmap with
''' square-root overlines. Every edit goes through display: it updates the siki character list, the
''' unclosed-bracket count Kak and the count z, then redraws the whole image. The last drawing
''' position is kept in Dx and Dy, so Timer1 can blink Label2 as a cursor there. Other buttons
''' insert √, ESC (which closes a root) or brackets, or save and copy the image.
''' </summary>
Public Class Form2

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。

    End Sub

    Dim z As Integer '入っている文字数
    Dim Kak As Integer '無い括弧の個数

    ''' <summary>
    ''' Dx and Dy hold the end position of the last drawing, for the cursor label.
    ''' </summary>
    Dim Dx, Dy As Integer
    ''' <summary>
    ''' Holds one character per entry. ESC entries mark where a root closes and are never drawn.
    ''' </summary>
    Dim siki(100) As String

    Private Sub Form2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        display(e.KeyChar)
    End Sub

    ''' <summary>
    ''' Backspace removes the last entry and any other character is appended. Either way the whole
    ''' image is rebuilt from siki.
    ''' </summary>
    Private Sub display(ByVal moji As Char)
        Dim rootIndex As Integer
        Dim draw As Boolean
        Dim end_h As Boolean '横が一列で終わったか？
        Dim rootOpen As Boolean
        Dim i As Integer

        Dim x, y As Integer '文字を描く位置
        Dim g As System.Drawing.Graphics

        rootIndex = z
        For i = z - 1 To 0 Step -1
            ' ESC (Chr(&H1B)) closes a root. Scan back to the nearest √ or ESC: rootOpen is True
            ' only while a root is still open.
            If siki(i) = Chr(&H1B) Then
                rootOpen = False
                Exit For
            End If
            If siki(i) = "√" Then
                rootOpen = True
                Exit For
            End If
        Next

        '有効性チェック
        If z > 0 Then '空の時
            If siki(z - 1) = "√" Then '最後の文字が√の時
                If Asc(moji) = &H1B Then
                    MsgBox("√は空のまま確定できません。BackSpaceキーで√を消して下さい")
                    Exit Sub
                End If
            Else '最後の文字が数字の時
                ' When no root is open, ESC is ignored without a message.
                If rootOpen = False Then If Asc(moji) = &H1B Then Exit Sub   '編集中でない時
            End If
        Else
            If Asc(moji) = &H1B Or moji = vbBack Then Exit Sub   '空の時は修正や確定できない
        End If

        '括弧チェック
        If moji = "(" Then Kak = Kak + 1
        ' Refuses ) when it has no open bracket to match, so Kak never goes below zero.
        If moji = ")" Then
            If Kak > 0 Then Kak = Kak - 1 Else MsgBox("ここに ) は入力できません") : Exit Sub
        End If

        ' Deleting a bracket reverses its earlier effect on Kak.
        If moji = vbBack Then
            z = z - 1

            '括弧の調整
            If siki(z) = "(" Then Kak = Kak - 1
            If siki(z) = ")" Then Kak = Kak + 1

            '削除
            siki(z) = Nothing
        Else
            '更新
            If z > UBound(siki) Then ReDim Preserve siki(z)
            siki(z) = moji
            z = z + 1
        End If

        '文字の表示
        For i = 0 To z - 1
            ' This first pass only measures the bitmap size. Each character is 13 px wide and a
            ' row wraps at 286, which gives 22 characters per row.
            If siki(i) <> Chr(&H1B) Then
                x = x + 13 '一列目を足す
                If x >= 286 Then end_h = True : x = 0 : y = y + 25 '最後まで行った

                ' rootIndex ends as the index of the last √ not followed by ESC, or z if every
                ' root is closed.
                If siki(i) = "√" Then rootIndex = i
            Else
                rootIndex = z 'エスケープの場合最後に
            End If
        Next

        ' With exactly 22 characters, the wrap leaves x=0 and y=25. These two lines turn that into
        ' x=286 and y=0, so the bitmap is 296×25 and has no empty second row.
        If x = 0 And y > 0 Then y = y - 25
        If end_h Then x = 286
        Dim oldImage As Image = PictureBox1.Image
        PictureBox1.Image = New Bitmap(x + 10, y + 25)
        ' The old bitmap is disposed only after the PictureBox holds the new one.
        If Not oldImage Is Nothing Then oldImage.Dispose()

        x = 0
        y = 0

        draw = False

        g = System.Drawing.Graphics.FromImage(PictureBox1.Image)
        g.Clear(Color.White)
        For i = 0 To z - 1
            If siki(i) <> Chr(&H1B) Then
                If siki(i) = "√" Then draw = True
                ' Only characters after rootIndex, the last root still open, are highlighted.
                ' Characters in closed roots get just the overline.
                If draw And i > rootIndex Then g.FillRectangle(Brushes.YellowGreen, x + 3, y + 2, 13, 21)  '範囲指定
                If draw And siki(i) <> "√" Then g.DrawLine(Pens.Black, x + 3, y + 1, x + 15, y + 1)     '√の下線
                g.DrawString(siki(i), Me.Font, Brushes.Black, x, y)
                x = x + 13
                If x >= 286 Then x = 0 : y = y + 25
            Else
                draw = False
            End If
        Next

        '√ボタンの表示
        If draw Then
            Button2.Text = "√終了"
        Else
            Button2.Text = "√"
        End If

        '指定範囲のラベル表示
        If draw Then
            Label1.Text = "√編集中"
            Label1.BackColor = Color.Green
        Else
            Label1.Text = ""
            Label1.BackColor = SystemColors.Control
        End If

        ' The cursor label is placed at the next character position, offset by 9 and 44.
        Dx = x
        Dy = y
        Label2.Left = Dx + 9
        Label2.Top = Dy + 44
        Label2.Visible = True
        Timer1.Stop()
        ' Restarting the timer begins a fresh blink cycle, with the cursor visible.
        Timer1.Start()

        If draw Then
            Label2.BackColor = Color.YellowGreen
        Else
            Label2.BackColor = Color.Black
        End If

        'カッコのチェック
        If Kak > 0 Then Button5.Enabled = True Else Button5.Enabled = False
        g.Dispose()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If Not PictureBox1.Image Is Nothing Then
            PictureBox1.Image.Save("c:\test.jpg", System.Drawing.Imaging.ImageFormat.Jpeg)
        End If
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' The button's text shows whether a root is open, because display sets it from the same
        ' draw flag.
        If Button2.Text = "√" Then
            display("√")
        Else
            display(Chr(&H1B))
        End If
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        If Not PictureBox1.Image Is Nothing Then
            ' Passing True keeps the image on the clipboard after the program exits.
            Clipboard.SetDataObject(PictureBox1.Image, True)
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick toggles the cursor. Its position is set again from Dx and Dy when it is shown.
        If Label2.Visible Then
            Label2.Visible = False
        Else
            Label2.Left = Dx + 9
            Label2.Top = Dy + 44
            Label2.Visible = True
        End If

    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        display("(")
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        display(")")
    End Sub
End Class
