''' <summary>
''' Runs the program as a user starts it, in this process, for the tests that must see it end (its
''' End stops the whole process): answers the evaluation screen with Agree, prints the texts the
''' screens showed and whether the main window opened, then hides that window so that Main returns.
''' </summary>
Module Program
    Sub Main(ByVal sArgs() As String)
        Using d As New DialogAnswerer()
            d.OnForm(Of frmDemo)(Sub(f)
                                     Console.WriteLine("EVALUATION: " & f.lblEvaluation.Text & " USES LEFT:" & f.lblUsesLeft.Text)
                                     f.buttAgree.PerformClick()
                                 End Sub)
            d.OnForm(Of frmLabelTasks)(Sub(f)
                                           Console.WriteLine("MAIN WINDOW: " & f.Text)
                                           f.Hide()
                                       End Sub, Function(f) f.ProductPicture.Visible)
            MainModule.Main(sArgs)
        End Using
        Console.WriteLine("ENDED")
    End Sub
End Module
