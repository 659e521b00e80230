Namespace My

    Partial Friend Class MyApplication

        ' The program's start: the main form is Main, and the program ends when it closes.
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.Log_Executed_Programs.Main
        End Sub

    End Class

End Namespace
