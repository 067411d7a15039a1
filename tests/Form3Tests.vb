''' <summary>
''' Exercises Form3, which finds coefficients in binomial expansions and, after Bth, in multinomial
''' ones, from entries each closed by @. Btc clears the entries, backspace steps back one entry, and
''' Btm opens the Frh help dialog.
''' </summary>
Public Class Form3Tests
    ''' <summary>Texts of the result labels that Sanko adds to Panel2.</summary>
    Private Function Results(ByVal f As Form3) As String()
        Return f.Panel2.Controls.OfType(Of Label).Select(Function(l) l.Text).ToArray()
    End Function

    <Fact>
    Public Sub BinomialCoefficient()
        Using f As New Form3
            f.Show()
            ' Entries 2x3, x, 5 and x9 mean (2x^3+x)^5. The x^9 term needs two factors of 2x^3,
            ' giving C(5,2)·4=40.
            Keys(f, "2x3@x@5@x9@")
            Assert.Equal("=40", f.Lbb.Text)
            f.Btc.PerformClick()
            Keys(f, "x@y@3@x2@")
            Assert.Equal("0(項が存在しません)", f.Lba.Text)
            f.Btc.PerformClick()
            ' The constant term of (x^2+x^-1)^3 takes one x^2, so the answer is C(3,1)=3.
            Keys(f, "x2@x-1@3@0@")
            Assert.Equal("=3", f.Lbb.Text)
        End Using
    End Sub

    <Fact>
    Public Sub MultinomialCoefficient()
        Using f As New Form3
            f.Show()
            f.Bth.PerformClick()
            Assert.Equal("多項定理", f.Text)
            ' The x^4 coefficient of (x^2+x+1)^4 is 19. The later cases, 3!/(1!1!1!)=6 for xyz and
            ' 4!/(3!1!)=4 for x^3y, appear among the Panel2 labels.
            Keys(f, "x2@x@1@4@x4@")
            Assert.Equal("= 19", f.Lba.Text)
            f.Btc.PerformClick()
            Keys(f, "x@y@z@3@xyz@")
            Assert.Contains("= 6", Results(f))
            f.Btc.PerformClick()
            Keys(f, "x2@x@y@4@x3y@")
            Assert.Contains("= 4", Results(f))
        End Using
    End Sub

    <Fact>
    Public Sub BackspaceReplaysAndClearResets()
        Using f As New Form3
            f.Show()
            Keys(f, "2x3@")
            Assert.StartsWith("2番目", f.Lbg.Text)
            ' Backspace reopens the first entry with its parts restored: 2x in Lb1 and 3 in Lb2.
            Keys(f, vbBack)
            Assert.StartsWith("1番目", f.Lbg.Text)
            Assert.Equal("2x", f.Lb1.Text)
            Assert.Equal("3", f.Lb2.Text)
            Assert.True(f.Bts.Enabled)
            f.Btc.PerformClick()
            Assert.StartsWith("1番目", f.Lbg.Text)
            Assert.Equal("", f.Lb1.Text)
            Assert.Equal("", f.Lb2.Text)
        End Using
    End Sub

    <Fact>
    Public Sub HelpOpensAsDialog()
        Dim seen As Frh = Nothing
        Dim width, minWidth, maxWidth As Integer
        Dim hasImage, modal As Boolean
        ' Btm's dialog is modal, so PerformClick blocks. The timer ticks inside the dialog's loop,
        ' records its state and closes it so that the click can return.
        Using f As New Form3, t As New Timer
            f.Show()
            t.Interval = 200
            AddHandler t.Tick, Sub()
                                   seen = Application.OpenForms.OfType(Of Frh).FirstOrDefault()
                                   If seen Is Nothing Then Exit Sub
                                   t.Stop()
                                   hasImage = seen.PictureBox1.Image IsNot Nothing : modal = seen.Modal
                                   width = seen.Width : minWidth = seen.MinimumSize.Width : maxWidth = seen.MaximumSize.Width
                                   seen.Close()
                               End Sub
            t.Start()
            f.Btm.PerformClick()
        End Using
        Assert.NotNull(seen)
        Assert.True(modal)
        Assert.True(hasImage)
        ' Equal minimum, maximum and actual widths mean the help window cannot be resized
        ' horizontally.
        Assert.Equal(width, minWidth)
        Assert.Equal(width, maxWidth)
    End Sub
End Class
