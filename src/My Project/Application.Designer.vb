Namespace My

    Partial Friend Class MyApplication

        'Form1 is the program's window.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Update_Remove.Form1
        End Sub
    End Class
End Namespace
