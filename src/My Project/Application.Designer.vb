Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            My.Computer.FileSystem.CreateDirectory(amlDir)
            Me.MainForm = Global.am.Form2
        End Sub
    End Class
End Namespace
