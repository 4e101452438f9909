Namespace My

    'Starts the program with Form1 as its main form.
    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.D2XXUnit_NET.Form1
        End Sub
    End Class
End Namespace
