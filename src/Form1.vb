Imports System.IO

Public Class Form1
    ''' <summary>
    ''' Holds the letters of every removable drive found by the last scan, joined together. When
    ''' exactly one drive was found, it is the single drive letter that the test builds its paths
    ''' from.
    ''' </summary>
    Public U盘列表 As Object
    ''' <summary>
    ''' Counts Timer1 ticks before a test starts, and is reset to 0 once it reaches 2.
    ''' </summary>
    Public 鉴定即将开始 As Object

    Private Sub Label2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label2.Click
        MessageBox.Show("有天U盘鉴定器V0.9" & vbCrLf & "by ixvedex QQ 100001" & vbCrLf & "官网:www.valrilia.example", "关于")
    End Sub

    Private Sub Label2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseEnter
        Label2.ForeColor = Color.Red
    End Sub

    Private Sub Label2_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label2.MouseLeave
        Label2.ForeColor = Color.Black
    End Sub

    Private Sub Label1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label1.Click
        ' Opens a web page through cmd's start command, with the console window hidden.
        Shell("cmd /c start http://www.valrilia.example/?fromuid=1", AppWinStyle.Hide)
    End Sub

    Private Sub Label1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseEnter
        Label1.ForeColor = Color.Red
    End Sub

    Private Sub Label1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label1.MouseLeave
        Label1.ForeColor = Color.Black
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        U盘是否存在()
    End Sub

    Private Sub PictureBox1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseEnter
        鼠标进入()
    End Sub

    Private Sub Label3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label3.Click
        U盘是否存在()
    End Sub
    ''' <summary>
    ''' Rescans the drives on every call and puts each removable drive letter into Form2's list and
    ''' into U盘列表. With no drive it shows a prompt, with two or more it opens Form2, and with
    ''' exactly one it enables Timer1, which then runs the test.
    ''' </summary>
    Public Sub U盘是否存在()
        Form2.ComboBox1.Items.Clear()

        Dim i As Integer
        Dim 盘符 As Object
        U盘列表 = ""
        For i = 0 To My.Computer.FileSystem.Drives.Count - 1
            If My.Computer.FileSystem.Drives(i).DriveType = IO.DriveType.Removable Then
                盘符 = Mid(My.Computer.FileSystem.Drives(i).ToString, 1, 1)
                Form2.ComboBox1.Items.Add(盘符)
                U盘列表 = U盘列表 & 盘符
            End If
        Next
        If U盘列表 = "" Then
            MsgBox("请先插入U盘!", MsgBoxStyle.OkOnly, "提示")
        ElseIf Len(U盘列表) > 1 Then
            Form2.Show()
        ElseIf Len(U盘列表) = 1 Then
            Timer1.Enabled = True
        End If
    End Sub

    Public Sub U盘鉴定()
        Label3.Text = "正在鉴定..."

        On Error GoTo err
        Dim 写入以前 As Date
        Dim 写入以后 As Date
        Dim 写入时长 As Double
        Dim 写入速度 As Integer
        Dim 读取以前 As Date
        Dim 读取以后 As Date
        Dim 读取时长 As Double
        Dim 读取速度 As Integer

        Dim 估计价格 As Double


        写入以前 = Now
        ' Write speed is the fixed 432 divided by the elapsed seconds, truncated. A 4-second copy
        ' gives Int(432 / 4) = 108.
        My.Computer.FileSystem.CopyFile(My.Computer.FileSystem.CurrentDirectory & "\Data.dat", U盘列表 & ":\valrilia_Udisktest.dat")
        写入以后 = Now
        写入时长 = (写入以后 - 写入以前).TotalSeconds
        写入速度 = Int(432 / 写入时长)
        Xierutxt.Text = "写入速度:" & 写入速度 & "MB/s"

        读取以前 = Now
        ' Moving the file back with overwrite does the timed read and removes the test file from
        ' the drive. The local Data.dat is replaced by the copy that comes back.
        My.Computer.FileSystem.MoveFile(U盘列表 & ":\valrilia_Udisktest.dat", My.Computer.FileSystem.CurrentDirectory & "\Data.dat", True)
        读取以后 = Now
        读取时长 = (读取以后 - 读取以前).TotalSeconds
        读取速度 = Int(432 / 读取时长)
        Duqvtxt.Text = "读取速度:" & 读取速度 & "MB/s"

        Dim 容量 As Long
        Dim 容量G As Integer
        容量 = My.Computer.FileSystem.GetDriveInfo(U盘列表 & ":\").TotalSize
        容量G = Int(容量 / 1024 / 1024 / 1024)
        Rongliangtxt.Text = "优盘容量:" & 容量G & "G"
        估计价格 = Int(1.34 * (读取速度 + 写入速度 + 容量G))
        Gujitxt.Text = "估计价位:" & 估计价格 & "元"

        Label3.Text = "一键鉴定"

        ' Re-enables both triggers that Timer1_Tick disabled, so another test can be started.
        Label3.Enabled = True
        PictureBox1.Enabled = True
        Exit Sub
' Removes a test file left on the drive, so that the next run can copy it again, and restores the
' same controls as the success path.
err:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly, "提示")
        If My.Computer.FileSystem.FileExists(U盘列表 & ":\valrilia_Udisktest.dat") Then My.Computer.FileSystem.DeleteFile(U盘列表 & ":\valrilia_Udisktest.dat")
        Label3.Text = "一键鉴定"
        Label3.Enabled = True
        PictureBox1.Enabled = True

    End Sub
    Public Sub 鼠标进入()
        PictureBox1.Image = Pic2.Image
        Label3.BackColor = Color.FromArgb(226, 239, 209)
    End Sub
    Public Sub 鼠标离开()
        PictureBox1.Image = Pic1.Image
        Label3.BackColor = Color.White
    End Sub

    Private Sub Label3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles Label3.MouseEnter
        鼠标进入()
    End Sub

    Private Sub PictureBox1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.MouseLeave
        鼠标离开()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Data.dat is created only when it is absent. The relative name resolves against the
        ' current directory, the same place U盘鉴定 copies it from.
        If My.Computer.FileSystem.FileExists("Data.dat") Then
        Else
            Form3.Show()
            ' Lets Form3 paint before the long blocking write starts.
            Application.DoEvents()
            FileOpen(1, "Data.dat", OpenMode.Binary)
            ' The array holds 452984833 zero bytes, because VB array bounds are inclusive.
            FilePut(1, New Byte(452984832) {})
            FileClose(1)
            Form3.Close()
        End If

    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        鉴定即将开始 = 鉴定即将开始 + 1
        Label3.Text = "正在鉴定..."
        Label3.Enabled = False
        PictureBox1.Enabled = False
        ' The test starts on the second tick. The first tick has already shown the status text and
        ' disabled both triggers, so clicks during the wait cannot start a second test.
        If 鉴定即将开始 = 2 Then
            鉴定即将开始 = 0
            Timer1.Enabled = False
            U盘鉴定()
        End If
    End Sub

    Private Sub Xierutxt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Xierutxt.Click

    End Sub
End Class
