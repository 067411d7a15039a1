' Sizes the form on load so PictureBox1 fits with both side borders and a vertical scroll bar.
Partial Public Class Frh
    Inherits System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'この呼び出しは Windows フォーム デザイナで必要です。
        InitializeComponent()

        'InitializeComponent() 呼び出しの後で初期化処理を追加します。
    End Sub

    Private Sub Frh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = Me.PictureBox1.Width + SystemInformation.FrameBorderSize.Width * 2 + SystemInformation.VerticalScrollBarWidth
        ' Equal minimum and maximum widths stop horizontal resizing, while the height may grow up
        ' to the primary screen's height.
        Me.MinimumSize = New Size(Me.Width, 0)
        Me.MaximumSize = New Size(Me.Width, System.Windows.Forms.Screen.PrimaryScreen.Bounds.Height)
    End Sub

End Class
