''' <summary>
''' Hands the picked drive to Form1 and starts its timer, or shows a prompt and stays open when
''' nothing is picked.
''' </summary>
Public Class Form2

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ComboBox1.Text = "" Then
            MsgBox("请先选择U盘!", MsgBoxStyle.OkOnly, "提示")
        Else
            Form1.U盘列表 = ComboBox1.Text
            Form1.Timer1.Enabled = True
            Me.Close()
        End If
    End Sub
End Class
