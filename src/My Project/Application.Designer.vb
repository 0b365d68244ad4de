Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.U盘鉴定.Form1
        End Sub
    End Class
End Namespace
