''' <summary>
''' Checks Form1's solver for two linear equations. Each case fills both boxes, picks which equation
''' receives the substitution, clicks, and reads back the worked text.
''' </summary>
Public Class Form1Tests
    Private Function Solve(ByVal eq1 As String, ByVal eq2 As String, Optional ByVal second As Boolean = False) As String
        Using f As New Form1
            f.Show()
            f.TextBox1.Text = eq1 : f.TextBox2.Text = eq2
            ' RadioButton2 makes the found y go into ② instead of ①, as the second set of
            ' assertions expects.
            f.RadioButton2.Checked = second
            f.Button1.PerformClick()
            Return f.TextBox3.Text
        End Using
    End Function

    <Fact>
    Public Sub SolvesStepByStep()
        Dim r = Solve("2x+3y=7", "x-y=1")
        ' For 2x+3y=7 and x-y=1, ② times 2 matches the x coefficients, which leaves y=1.
        ' Substituting it turns ① into 2x+3=7, so x=2.
        Assert.Contains("②X2  2x-2y=2…②'", r)
        Assert.Contains("①に代入して  2x+3=7", r)
        Assert.EndsWith("答)  x=2,y=1", r)
        r = Solve("2x+3y=7", "x-y=1", True)
        Assert.Contains("②に代入して", r)
        Assert.EndsWith("答)  x=2,y=1", r)
    End Sub

    <Fact>
    Public Sub SameAndParallelEquations()
        Assert.EndsWith("式が同じです(解が無数にあります)", Solve("x+y=1", "x+y=1"))
        Assert.EndsWith("矛盾します(解がありません)", Solve("x+y=1", "2x+2y=5"))
    End Sub

    <Fact>
    Public Sub FractionsAndMissingTerms()
        Assert.EndsWith("答)  x=1.5,y=1.5", Solve("x+y=3", "x-y=0"))
        Assert.EndsWith("答)  x=0.5,y=1", Solve("2x+y=2", "2x-y=0"))
        ' A missing x or y term, or y written before x, yields only the input-order message and no
        ' working.
        Assert.Equal("xの項とyの項を  ax+by=c  の順に入力して下さい", Solve("3y=6", "x+y=3"))
        Assert.Equal("xの項とyの項を  ax+by=c  の順に入力して下さい", Solve("x+y=3", "2x=4"))
        Assert.Equal("xの項とyの項を  ax+by=c  の順に入力して下さい", Solve("y+x=3", "x-y=1"))
    End Sub
End Class
