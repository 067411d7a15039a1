''' <summary>
''' Types into Form2's formula picture through key presses and checks how the picture width, the
''' root editing mode and the enabled buttons respond. It then saves the picture as a JPEG and
''' offers it on the clipboard.
''' </summary>
Public Class Form2Tests
    <Fact>
    Public Sub TypesRootsAndBrackets()
        Using f As New Form2
            f.Show()
            Keys(f, "a+b=")
            f.Button2.PerformClick()
            Keys(f, "2")
            ' Widths are 13 pixels per column plus 10. There are six columns while the root is
            ' open after typing 2, and five once backspace removes the 2.
            Assert.Equal(6 * 13 + 10, f.PictureBox1.Image.Width)
            Assert.Equal("√編集中", f.Label1.Text)
            Assert.Equal("√終了", f.Button2.Text)
            Keys(f, vbBack)
            Assert.Equal(5 * 13 + 10, f.PictureBox1.Image.Width)
            Keys(f, "3")
            f.Button2.PerformClick()
            Assert.Equal("√", f.Button2.Text)
            Assert.Equal("", f.Label1.Text)
            ' Button5 stays disabled until Button4 is clicked, and it turns off again after its
            ' own click.
            Assert.False(f.Button5.Enabled)
            f.Button4.PerformClick()
            Assert.True(f.Button5.Enabled)
            f.Button5.PerformClick()
            Assert.False(f.Button5.Enabled)
            Keys(f, New String("1"c, 110))
            ' 110 more characters give only 296 pixels, so the width stops at 22 columns of 13.
            Assert.Equal(286 + 10, f.PictureBox1.Image.Width)
        End Using
    End Sub

    <Fact>
    Public Sub SavesPictureAsJpeg()
        Dim d = TempFolder()
        Using f As New Form2
            f.Show()
            Keys(f, "x=1")
            f.Button1.PerformClick()
            ' The file saved as c:\test.jpg is looked up inside the temp folder that TempFolder
            ' made current. Its format must be JPEG and its size must match the shown picture.
            Using img = Image.FromFile(Path.Combine(d, "c:\test.jpg"))
                Assert.Equal(Imaging.ImageFormat.Jpeg.Guid, img.RawFormat.Guid)
                Assert.Equal(f.PictureBox1.Image.Size, img.Size)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub CopiesPictureToClipboard()
        Using f As New Form2
            f.Show()
            Keys(f, "x=1")
            f.Button3.PerformClick()
            Application.DoEvents()
            ' The picture is offered on the X clipboard; another client lists the targets while
            ' this process answers its requests.
            Dim p = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("xclip", "-selection clipboard -t TARGETS -o") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Dim targets = p.StandardOutput.ReadToEndAsync()
            Dim limit = Date.Now.AddSeconds(10)
            ' The wait is capped at ten seconds. Targets is read asynchronously so output is
            ' collected while this thread keeps pumping messages.
            While Not p.HasExited And Date.Now < limit
                Application.DoEvents()
            End While
            Assert.Equal({"PIXMAP", "BITMAP"}, targets.Result.Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
        End Using
    End Sub
End Class
