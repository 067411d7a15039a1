''' <summary>
''' Runs one form chosen by the whole command-line text: Form1, Form2 or Form4 by exact name, and
''' Form3 for anything else.
''' </summary>
Module Program
    Sub Main()
        Select Case Command()
            Case "Form1"
                Application.Run(New Form1)
            Case "Form2"
                Application.Run(New Form2)
            Case "Form4"
                Application.Run(New Form4)
            Case Else
                Application.Run(New Form3)
        End Select
    End Sub
End Module
