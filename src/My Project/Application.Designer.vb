Namespace My
    Partial Friend Class MyApplication
        ' Form2, the main window, starts the program.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LuckyDraw.Form2
        End Sub
    End Class
End Namespace
