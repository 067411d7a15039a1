<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the forms as a user does: typed keys go through the form's own KeyPress (KeyPreview),
''' and jobs that write files run in a fresh temp folder.
''' </summary>
Module UI
    Sub Keys(ByVal f As Form, ByVal s As String)
        Dim m = GetType(Control).GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        For Each ch As Char In s
            m.Invoke(f, New Object() {New KeyPressEventArgs(ch)})
        Next
    End Sub

    Function TempFolder() As String
        Dim d = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Directory.CreateDirectory(d)
        Environment.CurrentDirectory = d
        Return d
    End Function
End Module
