Namespace My
    ' The start: the compiler's My template runs this application, and it opens Form2.
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.WindowsApp6.Form2
        End Sub
    End Class
End Namespace
