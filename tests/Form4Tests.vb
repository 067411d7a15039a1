''' <summary>
''' Checks Form4's long multiplication of digit strings and its prime list file. It also checks nCr,
''' whose prime factors are listed as prime:exponent.
''' </summary>
Public Class Form4Tests
    <Fact>
    Public Sub MultipliesLongNumbers()
        Using f As New Form4
            f.Show()
            f.TextBox2.Text = "123456789" : f.TextBox3.Text = "987654321"
            f.Button5.PerformClick()
            Assert.Equal("121932631112635269", f.Label1.Text)
            f.TextBox2.Text = "12" : f.TextBox3.Text = "34"
            f.Button5.PerformClick()
            Assert.Equal("408", f.Label1.Text)
        End Using
    End Sub

    <Fact>
    Public Sub WritesPrimesThenFactorsNcr()
        Dim d = TempFolder()
        Using f As New Form4
            f.Show()
            f.Button3.PerformClick()
            Dim lines = File.ReadAllLines(Path.Combine(d, "c:\test01.txt"))
            Assert.Equal(New String() {"2", "3", "5", "7"}, lines.Take(4).ToArray())
            Assert.Equal("9999991", lines.Last())
            ' Button2 is clicked after the primes file is written and before any Button4 click,
            ' and the test keeps that order.
            f.Button2.PerformClick()
            f.TextBox2.Text = "4" : f.TextBox3.Text = "2"
            ' 4C2 is 6, which is 2·3, giving 2:1 and 3:1. The next case, 10C3, is 120, which is
            ' 2^3·3·5, giving 2:3, 3:1 and 5:1.
            f.Button4.PerformClick()
            Assert.Equal("6", f.TextBox1.Text)
            Assert.Equal(New String() {"2:1", "3:1"}, f.ListBox1.Items.Cast(Of String).ToArray())
            f.TextBox2.Text = "10" : f.TextBox3.Text = "3"
            f.Button4.PerformClick()
            Assert.Equal("120", f.TextBox1.Text)
            Assert.Equal(New String() {"2:3", "3:1", "5:1"}, f.ListBox1.Items.Cast(Of String).ToArray())
        End Using
    End Sub
End Class
