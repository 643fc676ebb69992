Namespace My

    Partial Friend Class MyApplication

        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.JK_OPT2JPK3.Form1
        End Sub

    End Class

End Namespace
