Partial Class Form3
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows フォーム デザイナで必要です。
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Lb1 As System.Windows.Forms.Label
    Friend WithEvents Lb2 As System.Windows.Forms.Label
    Friend WithEvents Lb4 As System.Windows.Forms.Label
    Friend WithEvents Lb3 As System.Windows.Forms.Label
    Friend WithEvents Lbl As System.Windows.Forms.Label
    Friend WithEvents Lbr As System.Windows.Forms.Label
    Friend WithEvents Lbc As System.Windows.Forms.Label
    Friend WithEvents Lba As System.Windows.Forms.Label
    Friend WithEvents Lbn1 As System.Windows.Forms.Label
    Friend WithEvents Lbn2 As System.Windows.Forms.Label
    Friend WithEvents Lbs2 As System.Windows.Forms.Label
    Friend WithEvents Lbs3 As System.Windows.Forms.Label
    Friend WithEvents Lbs4 As System.Windows.Forms.Label
    Friend WithEvents Lbs1 As System.Windows.Forms.Label
    Friend WithEvents Lby As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Lbb As System.Windows.Forms.Label
    Friend WithEvents Lb26 As System.Windows.Forms.Label
    Friend WithEvents Lb21 As System.Windows.Forms.Label
    Friend WithEvents Lb22 As System.Windows.Forms.Label
    Friend WithEvents Lb23 As System.Windows.Forms.Label
    Friend WithEvents Lb24 As System.Windows.Forms.Label
    Friend WithEvents Lb25 As System.Windows.Forms.Label
    Friend WithEvents Lb14 As System.Windows.Forms.Label
    Friend WithEvents Lb13 As System.Windows.Forms.Label
    Friend WithEvents Lb12 As System.Windows.Forms.Label
    Friend WithEvents Lb11 As System.Windows.Forms.Label
    Friend WithEvents Lb7 As System.Windows.Forms.Label
    Friend WithEvents Lbg As System.Windows.Forms.Label
    Friend WithEvents Lbp1 As System.Windows.Forms.Label
    Friend WithEvents Lbp2 As System.Windows.Forms.Label
    Friend WithEvents Lb5 As System.Windows.Forms.Label
    Friend WithEvents Lb6 As System.Windows.Forms.Label
    Friend WithEvents Lb15 As System.Windows.Forms.Label
    Friend WithEvents Lb16 As System.Windows.Forms.Label
    Friend WithEvents Lbs6 As System.Windows.Forms.Label
    Friend WithEvents Lbt1 As System.Windows.Forms.Label
    Friend WithEvents Lbt2 As System.Windows.Forms.Label
    Friend WithEvents Lbt3 As System.Windows.Forms.Label
    Friend WithEvents Lbt4 As System.Windows.Forms.Label
    Friend WithEvents Lbs5 As System.Windows.Forms.Label
    Friend WithEvents Lbt5 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Bts As System.Windows.Forms.Button
    Friend WithEvents Btb As System.Windows.Forms.Button
    Friend WithEvents Btc As System.Windows.Forms.Button
    Friend WithEvents Bth As System.Windows.Forms.Button
    Friend WithEvents Btm As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Lbs0 As System.Windows.Forms.Label
    'メモ: 以下のプロシージャは Windows フォーム デザイナで必要です。
    'Windows フォーム デザイナを使用して変更できます。  
    'コード エディタを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(Form3))
        Me.Lb1 = New System.Windows.Forms.Label
        Me.Lb2 = New System.Windows.Forms.Label
        Me.Lbl = New System.Windows.Forms.Label
        Me.Lbg = New System.Windows.Forms.Label
        Me.Lb4 = New System.Windows.Forms.Label
        Me.Lb3 = New System.Windows.Forms.Label
        Me.Lbp1 = New System.Windows.Forms.Label
        Me.Lbr = New System.Windows.Forms.Label
        Me.Lb7 = New System.Windows.Forms.Label
        Me.Lb11 = New System.Windows.Forms.Label
        Me.Lb12 = New System.Windows.Forms.Label
        Me.Lb13 = New System.Windows.Forms.Label
        Me.Lb14 = New System.Windows.Forms.Label
        Me.Lbc = New System.Windows.Forms.Label
        Me.Lb21 = New System.Windows.Forms.Label
        Me.Lb22 = New System.Windows.Forms.Label
        Me.Lba = New System.Windows.Forms.Label
        Me.Lb23 = New System.Windows.Forms.Label
        Me.Lb24 = New System.Windows.Forms.Label
        Me.Lb25 = New System.Windows.Forms.Label
        Me.Lb26 = New System.Windows.Forms.Label
        Me.Lbn1 = New System.Windows.Forms.Label
        Me.Lbn2 = New System.Windows.Forms.Label
        Me.Lbs0 = New System.Windows.Forms.Label
        Me.Lbs2 = New System.Windows.Forms.Label
        Me.Lbs3 = New System.Windows.Forms.Label
        Me.Lbs4 = New System.Windows.Forms.Label
        Me.Lbt1 = New System.Windows.Forms.Label
        Me.Lbt2 = New System.Windows.Forms.Label
        Me.Lbt3 = New System.Windows.Forms.Label
        Me.Lbs1 = New System.Windows.Forms.Label
        Me.Lby = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Lbt4 = New System.Windows.Forms.Label
        Me.Lbs6 = New System.Windows.Forms.Label
        Me.Lbb = New System.Windows.Forms.Label
        Me.Lbp2 = New System.Windows.Forms.Label
        Me.Lb5 = New System.Windows.Forms.Label
        Me.Lb6 = New System.Windows.Forms.Label
        Me.Lb15 = New System.Windows.Forms.Label
        Me.Lb16 = New System.Windows.Forms.Label
        Me.Lbs5 = New System.Windows.Forms.Label
        Me.Lbt5 = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.Bts = New System.Windows.Forms.Button
        Me.Btb = New System.Windows.Forms.Button
        Me.Btc = New System.Windows.Forms.Button
        Me.Bth = New System.Windows.Forms.Button
        Me.Btm = New System.Windows.Forms.Button
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lb1
        '
        Me.Lb1.AutoSize = True
        Me.Lb1.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb1.Location = New System.Drawing.Point(20, 4)
        Me.Lb1.Name = "Lb1"
        Me.Lb1.Size = New System.Drawing.Size(0, 22)
        Me.Lb1.TabIndex = 7
        '
        'Lb2
        '
        Me.Lb2.AutoSize = True
        Me.Lb2.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb2.Location = New System.Drawing.Point(64, 4)
        Me.Lb2.Name = "Lb2"
        Me.Lb2.Size = New System.Drawing.Size(0, 15)
        Me.Lb2.TabIndex = 9
        '
        'Lbl
        '
        Me.Lbl.AutoSize = True
        Me.Lbl.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbl.Location = New System.Drawing.Point(4, 4)
        Me.Lbl.Name = "Lbl"
        Me.Lbl.Size = New System.Drawing.Size(17, 22)
        Me.Lbl.TabIndex = 13
        Me.Lbl.Text = "("
        Me.Lbl.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lbg
        '
        Me.Lbg.BackColor = System.Drawing.Color.White
        Me.Lbg.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Lbg.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbg.Location = New System.Drawing.Point(0, 20)
        Me.Lbg.Name = "Lbg"
        Me.Lbg.Size = New System.Drawing.Size(380, 32)
        Me.Lbg.TabIndex = 14
        Me.Lbg.Text = "1番目の項を入力して、[確定]を押して下さい。"
        '
        'Lb4
        '
        Me.Lb4.AutoSize = True
        Me.Lb4.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb4.Location = New System.Drawing.Point(124, 4)
        Me.Lb4.Name = "Lb4"
        Me.Lb4.Size = New System.Drawing.Size(0, 15)
        Me.Lb4.TabIndex = 16
        '
        'Lb3
        '
        Me.Lb3.AutoSize = True
        Me.Lb3.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb3.Location = New System.Drawing.Point(100, 4)
        Me.Lb3.Name = "Lb3"
        Me.Lb3.Size = New System.Drawing.Size(0, 22)
        Me.Lb3.TabIndex = 15
        '
        'Lbp1
        '
        Me.Lbp1.AutoSize = True
        Me.Lbp1.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbp1.Location = New System.Drawing.Point(44, 4)
        Me.Lbp1.Name = "Lbp1"
        Me.Lbp1.Size = New System.Drawing.Size(17, 22)
        Me.Lbp1.TabIndex = 17
        Me.Lbp1.Text = "+"
        Me.Lbp1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbp1.Visible = False
        '
        'Lbr
        '
        Me.Lbr.AutoSize = True
        Me.Lbr.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbr.Location = New System.Drawing.Point(64, 4)
        Me.Lbr.Name = "Lbr"
        Me.Lbr.Size = New System.Drawing.Size(17, 22)
        Me.Lbr.TabIndex = 18
        Me.Lbr.Text = ")"
        Me.Lbr.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbr.Visible = False
        '
        'Lb7
        '
        Me.Lb7.AutoSize = True
        Me.Lb7.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb7.Location = New System.Drawing.Point(156, 4)
        Me.Lb7.Name = "Lb7"
        Me.Lb7.Size = New System.Drawing.Size(0, 15)
        Me.Lb7.TabIndex = 19
        '
        'Lb11
        '
        Me.Lb11.AutoSize = True
        Me.Lb11.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb11.Location = New System.Drawing.Point(4, 4)
        Me.Lb11.Name = "Lb11"
        Me.Lb11.Size = New System.Drawing.Size(0, 22)
        Me.Lb11.TabIndex = 21
        '
        'Lb12
        '
        Me.Lb12.AutoSize = True
        Me.Lb12.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb12.Location = New System.Drawing.Point(172, 4)
        Me.Lb12.Name = "Lb12"
        Me.Lb12.Size = New System.Drawing.Size(0, 15)
        Me.Lb12.TabIndex = 22
        '
        'Lb13
        '
        Me.Lb13.AutoSize = True
        Me.Lb13.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb13.Location = New System.Drawing.Point(164, 4)
        Me.Lb13.Name = "Lb13"
        Me.Lb13.Size = New System.Drawing.Size(0, 22)
        Me.Lb13.TabIndex = 23
        '
        'Lb14
        '
        Me.Lb14.AutoSize = True
        Me.Lb14.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb14.Location = New System.Drawing.Point(176, 8)
        Me.Lb14.Name = "Lb14"
        Me.Lb14.Size = New System.Drawing.Size(0, 15)
        Me.Lb14.TabIndex = 24
        '
        'Lbc
        '
        Me.Lbc.AutoSize = True
        Me.Lbc.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbc.Location = New System.Drawing.Point(84, 4)
        Me.Lbc.Name = "Lbc"
        Me.Lbc.Size = New System.Drawing.Size(17, 22)
        Me.Lbc.TabIndex = 28
        Me.Lbc.Text = "C"
        Me.Lbc.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbc.Visible = False
        '
        'Lb21
        '
        Me.Lb21.AutoSize = True
        Me.Lb21.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb21.Location = New System.Drawing.Point(20, 8)
        Me.Lb21.Name = "Lb21"
        Me.Lb21.Size = New System.Drawing.Size(0, 15)
        Me.Lb21.TabIndex = 29
        Me.Lb21.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Lb22
        '
        Me.Lb22.AutoSize = True
        Me.Lb22.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb22.Location = New System.Drawing.Point(48, 4)
        Me.Lb22.Name = "Lb22"
        Me.Lb22.Size = New System.Drawing.Size(0, 15)
        Me.Lb22.TabIndex = 30
        Me.Lb22.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Lba
        '
        Me.Lba.AutoSize = True
        Me.Lba.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lba.Location = New System.Drawing.Point(156, 4)
        Me.Lba.Name = "Lba"
        Me.Lba.Size = New System.Drawing.Size(0, 22)
        Me.Lba.TabIndex = 31
        '
        'Lb23
        '
        Me.Lb23.AutoSize = True
        Me.Lb23.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb23.Location = New System.Drawing.Point(148, 4)
        Me.Lb23.Name = "Lb23"
        Me.Lb23.Size = New System.Drawing.Size(0, 22)
        Me.Lb23.TabIndex = 32
        '
        'Lb24
        '
        Me.Lb24.AutoSize = True
        Me.Lb24.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb24.Location = New System.Drawing.Point(148, 4)
        Me.Lb24.Name = "Lb24"
        Me.Lb24.Size = New System.Drawing.Size(0, 15)
        Me.Lb24.TabIndex = 33
        '
        'Lb25
        '
        Me.Lb25.AutoSize = True
        Me.Lb25.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb25.Location = New System.Drawing.Point(160, 4)
        Me.Lb25.Name = "Lb25"
        Me.Lb25.Size = New System.Drawing.Size(0, 22)
        Me.Lb25.TabIndex = 34
        '
        'Lb26
        '
        Me.Lb26.AutoSize = True
        Me.Lb26.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb26.Location = New System.Drawing.Point(172, 4)
        Me.Lb26.Name = "Lb26"
        Me.Lb26.Size = New System.Drawing.Size(0, 15)
        Me.Lb26.TabIndex = 35
        '
        'Lbn1
        '
        Me.Lbn1.AutoSize = True
        Me.Lbn1.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbn1.Location = New System.Drawing.Point(104, 4)
        Me.Lbn1.Name = "Lbn1"
        Me.Lbn1.Size = New System.Drawing.Size(26, 22)
        Me.Lbn1.TabIndex = 36
        Me.Lbn1.Text = "の"
        Me.Lbn1.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbn1.Visible = False
        '
        'Lbn2
        '
        Me.Lbn2.AutoSize = True
        Me.Lbn2.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbn2.Location = New System.Drawing.Point(132, 4)
        Me.Lbn2.Name = "Lbn2"
        Me.Lbn2.Size = New System.Drawing.Size(0, 22)
        Me.Lbn2.TabIndex = 37
        '
        'Lbs0
        '
        Me.Lbs0.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs0.Location = New System.Drawing.Point(-3, 0)
        Me.Lbs0.Name = "Lbs0"
        Me.Lbs0.Size = New System.Drawing.Size(56, 20)
        Me.Lbs0.TabIndex = 38
        Me.Lbs0.Text = "手 順"
        Me.Lbs0.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbs2
        '
        Me.Lbs2.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs2.Location = New System.Drawing.Point(120, 0)
        Me.Lbs2.Name = "Lbs2"
        Me.Lbs2.Size = New System.Drawing.Size(46, 20)
        Me.Lbs2.TabIndex = 40
        Me.Lbs2.Text = "2"
        Me.Lbs2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbs3
        '
        Me.Lbs3.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs3.Location = New System.Drawing.Point(184, 0)
        Me.Lbs3.Name = "Lbs3"
        Me.Lbs3.Size = New System.Drawing.Size(46, 20)
        Me.Lbs3.TabIndex = 41
        Me.Lbs3.Text = "3"
        Me.Lbs3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbs4
        '
        Me.Lbs4.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs4.Location = New System.Drawing.Point(252, 0)
        Me.Lbs4.Name = "Lbs4"
        Me.Lbs4.Size = New System.Drawing.Size(46, 20)
        Me.Lbs4.TabIndex = 42
        Me.Lbs4.Text = "4"
        Me.Lbs4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbt1
        '
        Me.Lbt1.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbt1.Location = New System.Drawing.Point(100, 0)
        Me.Lbt1.Name = "Lbt1"
        Me.Lbt1.Size = New System.Drawing.Size(20, 20)
        Me.Lbt1.TabIndex = 43
        Me.Lbt1.Text = "》"
        Me.Lbt1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbt2
        '
        Me.Lbt2.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbt2.Location = New System.Drawing.Point(164, 0)
        Me.Lbt2.Name = "Lbt2"
        Me.Lbt2.Size = New System.Drawing.Size(20, 20)
        Me.Lbt2.TabIndex = 44
        Me.Lbt2.Text = "》"
        Me.Lbt2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbt3
        '
        Me.Lbt3.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbt3.Location = New System.Drawing.Point(232, 0)
        Me.Lbt3.Name = "Lbt3"
        Me.Lbt3.Size = New System.Drawing.Size(20, 20)
        Me.Lbt3.TabIndex = 45
        Me.Lbt3.Text = "》"
        Me.Lbt3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbs1
        '
        Me.Lbs1.BackColor = System.Drawing.Color.LightBlue
        Me.Lbs1.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs1.Location = New System.Drawing.Point(52, 0)
        Me.Lbs1.Name = "Lbs1"
        Me.Lbs1.Size = New System.Drawing.Size(46, 20)
        Me.Lbs1.TabIndex = 46
        Me.Lbs1.Text = "1"
        Me.Lbs1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lby
        '
        Me.Lby.AutoSize = True
        Me.Lby.BackColor = System.Drawing.Color.Black
        Me.Lby.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lby.ForeColor = System.Drawing.Color.Black
        Me.Lby.Location = New System.Drawing.Point(132, 4)
        Me.Lby.Name = "Lby"
        Me.Lby.Size = New System.Drawing.Size(17, 22)
        Me.Lby.TabIndex = 48
        Me.Lby.Text = "."
        Me.Lby.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 500
        '
        'Lbt4
        '
        Me.Lbt4.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbt4.Location = New System.Drawing.Point(296, 0)
        Me.Lbt4.Name = "Lbt4"
        Me.Lbt4.Size = New System.Drawing.Size(20, 20)
        Me.Lbt4.TabIndex = 50
        Me.Lbt4.Text = "》"
        Me.Lbt4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbs6
        '
        Me.Lbs6.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs6.Location = New System.Drawing.Point(380, 0)
        Me.Lbs6.Name = "Lbs6"
        Me.Lbs6.Size = New System.Drawing.Size(64, 20)
        Me.Lbs6.TabIndex = 51
        Me.Lbs6.Text = "完 了"
        Me.Lbs6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbb
        '
        Me.Lbb.AutoSize = True
        Me.Lbb.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbb.Location = New System.Drawing.Point(172, 4)
        Me.Lbb.Name = "Lbb"
        Me.Lbb.Size = New System.Drawing.Size(0, 22)
        Me.Lbb.TabIndex = 56
        '
        'Lbp2
        '
        Me.Lbp2.AutoSize = True
        Me.Lbp2.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbp2.Location = New System.Drawing.Point(24, 4)
        Me.Lbp2.Name = "Lbp2"
        Me.Lbp2.Size = New System.Drawing.Size(17, 22)
        Me.Lbp2.TabIndex = 57
        Me.Lbp2.Text = "+"
        Me.Lbp2.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.Lbp2.Visible = False
        '
        'Lb5
        '
        Me.Lb5.AutoSize = True
        Me.Lb5.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb5.Location = New System.Drawing.Point(172, 4)
        Me.Lb5.Name = "Lb5"
        Me.Lb5.Size = New System.Drawing.Size(0, 22)
        Me.Lb5.TabIndex = 58
        '
        'Lb6
        '
        Me.Lb6.AutoSize = True
        Me.Lb6.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb6.Location = New System.Drawing.Point(172, 8)
        Me.Lb6.Name = "Lb6"
        Me.Lb6.Size = New System.Drawing.Size(0, 15)
        Me.Lb6.TabIndex = 59
        '
        'Lb15
        '
        Me.Lb15.AutoSize = True
        Me.Lb15.Font = New System.Drawing.Font("ＭＳ 明朝", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb15.Location = New System.Drawing.Point(176, 4)
        Me.Lb15.Name = "Lb15"
        Me.Lb15.Size = New System.Drawing.Size(0, 22)
        Me.Lb15.TabIndex = 60
        '
        'Lb16
        '
        Me.Lb16.AutoSize = True
        Me.Lb16.Font = New System.Drawing.Font("ＭＳ 明朝", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lb16.Location = New System.Drawing.Point(176, 4)
        Me.Lb16.Name = "Lb16"
        Me.Lb16.Size = New System.Drawing.Size(0, 15)
        Me.Lb16.TabIndex = 61
        '
        'Lbs5
        '
        Me.Lbs5.Font = New System.Drawing.Font("MS UI Gothic", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbs5.Location = New System.Drawing.Point(320, 0)
        Me.Lbs5.Name = "Lbs5"
        Me.Lbs5.Size = New System.Drawing.Size(35, 20)
        Me.Lbs5.TabIndex = 64
        Me.Lbs5.Text = "5"
        Me.Lbs5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbt5
        '
        Me.Lbt5.Font = New System.Drawing.Font("MS UI Gothic", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Lbt5.Location = New System.Drawing.Point(360, 0)
        Me.Lbt5.Name = "Lbt5"
        Me.Lbt5.Size = New System.Drawing.Size(20, 20)
        Me.Lbt5.TabIndex = 65
        Me.Lbt5.Text = "》"
        Me.Lbt5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.Lb14)
        Me.Panel2.Controls.Add(Me.Lbc)
        Me.Panel2.Controls.Add(Me.Lbp2)
        Me.Panel2.Controls.Add(Me.Lb21)
        Me.Panel2.Controls.Add(Me.Lb5)
        Me.Panel2.Controls.Add(Me.Lb6)
        Me.Panel2.Controls.Add(Me.Lb15)
        Me.Panel2.Controls.Add(Me.Lb24)
        Me.Panel2.Controls.Add(Me.Lb25)
        Me.Panel2.Controls.Add(Me.Lb26)
        Me.Panel2.Controls.Add(Me.Lbn1)
        Me.Panel2.Controls.Add(Me.Lb1)
        Me.Panel2.Controls.Add(Me.Lbp1)
        Me.Panel2.Controls.Add(Me.Lbn2)
        Me.Panel2.Controls.Add(Me.Lb2)
        Me.Panel2.Controls.Add(Me.Lbl)
        Me.Panel2.Controls.Add(Me.Lb11)
        Me.Panel2.Controls.Add(Me.Lb4)
        Me.Panel2.Controls.Add(Me.Lb3)
        Me.Panel2.Controls.Add(Me.Lby)
        Me.Panel2.Controls.Add(Me.Lbr)
        Me.Panel2.Controls.Add(Me.Lbb)
        Me.Panel2.Controls.Add(Me.Lb7)
        Me.Panel2.Controls.Add(Me.Lb22)
        Me.Panel2.Controls.Add(Me.Lb16)
        Me.Panel2.Controls.Add(Me.Lba)
        Me.Panel2.Controls.Add(Me.Lb23)
        Me.Panel2.Controls.Add(Me.Lb12)
        Me.Panel2.Controls.Add(Me.Lb13)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 52)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(445, 144)
        Me.Panel2.TabIndex = 67
        '
        'Bts
        '
        Me.Bts.Enabled = False
        Me.Bts.Location = New System.Drawing.Point(4, 196)
        Me.Bts.Name = "Bts"
        Me.Bts.Size = New System.Drawing.Size(56, 23)
        Me.Bts.TabIndex = 1
        Me.Bts.Text = "確定(@)"
        '
        'Btb
        '
        Me.Btb.Location = New System.Drawing.Point(112, 196)
        Me.Btb.Name = "Btb"
        Me.Btb.Size = New System.Drawing.Size(100, 23)
        Me.Btb.TabIndex = 2
        Me.Btb.Text = "戻る(BackSpace)"
        '
        'Btc
        '
        Me.Btc.Location = New System.Drawing.Point(264, 196)
        Me.Btc.Name = "Btc"
        Me.Btc.Size = New System.Drawing.Size(52, 23)
        Me.Btc.TabIndex = 3
        Me.Btc.Text = "全消去"
        '
        'Bth
        '
        Me.Bth.Location = New System.Drawing.Point(368, 196)
        Me.Bth.Name = "Bth"
        Me.Bth.Size = New System.Drawing.Size(72, 23)
        Me.Bth.TabIndex = 4
        Me.Bth.Text = "多項定理へ"
        '
        'Btm
        '
        Me.Btm.Location = New System.Drawing.Point(380, 24)
        Me.Btm.Name = "Btm"
        Me.Btm.Size = New System.Drawing.Size(64, 23)
        Me.Btm.TabIndex = 5
        Me.Btm.Text = "入力方法"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Lbs5)
        Me.Panel1.Controls.Add(Me.Lbg)
        Me.Panel1.Controls.Add(Me.Lbs1)
        Me.Panel1.Controls.Add(Me.Lbt4)
        Me.Panel1.Controls.Add(Me.Lbs0)
        Me.Panel1.Controls.Add(Me.Lbs2)
        Me.Panel1.Controls.Add(Me.Lbs3)
        Me.Panel1.Controls.Add(Me.Lbs4)
        Me.Panel1.Controls.Add(Me.Lbt1)
        Me.Panel1.Controls.Add(Me.Lbt2)
        Me.Panel1.Controls.Add(Me.Lbt3)
        Me.Panel1.Controls.Add(Me.Lbt5)
        Me.Panel1.Controls.Add(Me.Lbs6)
        Me.Panel1.Controls.Add(Me.Btm)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(445, 52)
        Me.Panel1.TabIndex = 68
        '
        'Form3
        '
        Me.AutoScale = False
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 12)
        Me.ClientSize = New System.Drawing.Size(445, 222)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Btb)
        Me.Controls.Add(Me.Bth)
        Me.Controls.Add(Me.Btc)
        Me.Controls.Add(Me.Bts)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Form3"
        Me.Text = "二項定理"
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
