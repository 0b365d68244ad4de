Imports Xunit

Public Class JobTests
    ''' <summary>
    ''' The exact text the site link must pass on, checked against cmd.log's only line.
    ''' </summary>
    Private Const Address = "http://www.valrilia.example/?fromuid=1"

    <Fact>
    Public Sub StartShowsForm1AsTheMainWindow()
        ' True gives the job a full-size Data.dat, so Form1 has no first-start file to write.
        Job(True, Sub()
                      Dim app As Object = MyProject.Application
                      ' Startup is replayed through the non-public OnCreateMainForm, and MainForm
                      ' is read back by reflection, so the form the program would run is checked.
                      app.GetType().GetMethod("OnCreateMainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(app, Nothing)
                      Dim main As Form = app.GetType().GetProperty("MainForm", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(app)
                      main.Show()
                      Assert.Same(Forms.Form1, main)
                      Assert.Equal("有天U盘鉴定器", main.Text)
                      Assert.NotNull(Forms.Form1.PictureBox1.Image)
                  End Sub)
    End Sub

    <Fact>
    Public Sub FirstStartWritesDataFileBehindWaitWindowOnce()
        Job(False, Sub()
                       Dim waitText As String = Nothing
                       ' The text is caught when the label paints, proving the wait window was
                       ' drawn during Show.
                       AddHandler Forms.Form3.Label1.Paint, Sub() waitText = Forms.Form3.Label1.Text
                       Forms.Form1.Show()
                       Assert.Contains("请稍候", waitText)
                       ' By the time Show returns, the wait window must be closed again.
                       Assert.DoesNotContain(Application.OpenForms.Cast(Of Form)(), Function(f) TypeOf f Is U盘鉴定.Form3)
                       ' 452984833 bytes is 432 MiB (452984832) plus one byte.
                       Assert.Equal(452984833L, New FileInfo("Data.dat").Length)
                       Dim written = File.GetLastWriteTimeUtc("Data.dat")
                       ' Disposing makes Forms.Form1 give a fresh instance; an unchanged write
                       ' time then shows the file was kept.
                       Forms.Form1.Dispose()
                       Forms.Form1.Show()
                       Assert.Equal(written, File.GetLastWriteTimeUtc("Data.dat"))
                   End Sub)
    End Sub

    <Fact>
    Public Sub AboutShowsVersionAuthorAndSite()
        Job(True, Sub()
                      Forms.Form1.Show()
                      ' Raise calls the protected OnClick, so the handler runs as for a mouse
                      ' click.
                      Raise(Forms.Form1.Label2, "Click")
                      ' Boxes are recorded as title, colon and text; both CRLF breaks must match.
                      Assert.Equal({"关于: 有天U盘鉴定器V0.9" & vbCrLf & "by ixvedex QQ 100001" & vbCrLf & "官网:www.valrilia.example"}, MessageBoxes)
                  End Sub)
    End Sub

    <Fact>
    Public Sub HoverHighlightsLinksAndButton()
        Job(True, Sub()
                      Dim f = Forms.Form1
                      f.Show()
                      For Each link In {f.Label1, f.Label2}
                          Raise(link, "MouseEnter")
                          Assert.Equal(Color.Red, link.ForeColor)
                          Raise(link, "MouseLeave")
                          Assert.Equal(Color.Black, link.ForeColor)
                      Next
                      Raise(f.PictureBox1, "MouseEnter")
                      ' On enter the picture takes Pic2's image and Label3 turns light green;
                      ' leave restores Pic1's image and white.
                      Assert.Same(f.Pic2.Image, f.PictureBox1.Image)
                      Assert.Equal(Color.FromArgb(226, 239, 209), f.Label3.BackColor)
                      Raise(f.PictureBox1, "MouseLeave")
                      Assert.Same(f.Pic1.Image, f.PictureBox1.Image)
                      Assert.Equal(Color.White, f.Label3.BackColor)
                  End Sub)
    End Sub

    <Fact>
    Public Sub DrivePickerStartsTheTestOnTheChosenDriveOnly()
        Job(True, Sub()
                      Dim picker = Forms.Form2
                      picker.ComboBox1.Items.AddRange({"E", "F"})
                      picker.Show()
                      ' Nothing is selected yet, so ComboBox1.Text is empty: the prompt shows,
                      ' Timer1 stays off and the picker stays open.
                      picker.Button1.PerformClick()
                      Assert.Equal({"提示: 请先选择U盘!"}, MessageBoxes)
                      Assert.False(Forms.Form1.Timer1.Enabled)
                      Assert.False(picker.IsDisposed)
                      ' Selecting F sets Text to F, which Form1 receives before the picker closes.
                      picker.ComboBox1.SelectedItem = "F"
                      picker.Button1.PerformClick()
                      Assert.Equal("F", Forms.Form1.U盘列表)
                      Assert.True(Forms.Form1.Timer1.Enabled)
                      Assert.True(picker.IsDisposed)
                  End Sub)
    End Sub

    <Fact>
    Public Sub OneDriveIsTestedAndResultsShown()
        ' USB_MBPS is read on each copy; at 200 MB/s a 432 MiB copy takes at least 2.16 s.
        Environment.SetEnvironmentVariable("USB_MBPS", "200")
        Job(True, Sub()
                      ' A folder named E: here is listed as a removable drive, the only one, so no
                      ' picker opens.
                      Directory.CreateDirectory("E:")
                      Dim f = Forms.Form1
                      f.Show()
                      Raise(f.Label3, "Click")
                      WaitForTest()
                      Assert.Empty(MessageBoxes)
                      ' Splitting on colon and M keeps the number between them, e.g. 180 from a
                      ' text ending 180MB/s.
                      Dim write = CInt(f.Xierutxt.Text.Split(":"c, "M"c)(1))
                      Dim read = CInt(f.Duqvtxt.Text.Split(":"c, "M"c)(1))
                      Assert.InRange(write, 100, 200) ' 432 MB at 200 MB/s or slower
                      Assert.InRange(read, 100, 200)
                      ' Capacity is the working folder's file system size in whole GiB, e.g.
                      ' 500107862016 bytes gives 465.
                      Dim size = CInt(Int(New DriveInfo(Environment.CurrentDirectory).TotalSize / 1024 ^ 3))
                      Assert.Equal("优盘容量:" & size & "G", f.Rongliangtxt.Text)
                      ' The price is 1.34 times write plus read plus size, truncated: 180, 190 and
                      ' 465 give 1118.9, so 1118.
                      Assert.Equal("估计价位:" & Int(1.34 * (write + read + size)) & "元", f.Gujitxt.Text)
                      Assert.Equal("一键鉴定", f.Label3.Text)
                      Assert.True(f.PictureBox1.Enabled)
                      ' The run must keep Data.dat at full size and delete its test file from the
                      ' drive.
                      Assert.Equal(452984833L, New FileInfo("Data.dat").Length)
                      Assert.Empty(Directory.GetFiles("E:"))
                      ' A drive read back within a second is timed, not divided by zero.
                      Environment.SetEnvironmentVariable("USB_MBPS", "100000")
                      Raise(f.Label3, "Click")
                      WaitForTest()
                      Assert.Empty(MessageBoxes)
                      ' At this speed nothing is slowed; 433 or more means the 432 MiB read was
                      ' timed under one second.
                      Assert.InRange(CInt(f.Duqvtxt.Text.Split(":"c, "M"c)(1)), 433, Integer.MaxValue)
                  End Sub)
    End Sub

    <Fact>
    Public Sub NoDriveAsksForOne()
        Job(True, Sub()
                      Forms.Form1.Show()
                      Raise(Forms.Form1.PictureBox1, "Click")
                      Assert.Equal({"提示: 请先插入U盘!"}, MessageBoxes)
                      Assert.False(Forms.Form1.Timer1.Enabled)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SeveralDrivesArePickedFrom()
        Environment.SetEnvironmentVariable("USB_MBPS", "400")
        Job(True, Sub()
                      Directory.CreateDirectory("E:")
                      Directory.CreateDirectory("F:")
                      ' E already holds the test file, which fails a run on E; picking F must
                      ' still succeed.
                      File.WriteAllText("E:/valrilia_Udisktest.dat", "")
                      Forms.Form1.Show()
                      Raise(Forms.Form1.Label3, "Click")
                      ' With two drives the picker lists their letters without the colon and waits
                      ' for a choice.
                      Assert.Equal({"E", "F"}, Forms.Form2.ComboBox1.Items.Cast(Of String)())
                      Assert.False(Forms.Form1.Timer1.Enabled)
                      Forms.Form2.ComboBox1.SelectedItem = "F"
                      Forms.Form2.Button1.PerformClick()
                      WaitForTest()
                      Assert.Empty(MessageBoxes)
                      Assert.Matches("^读取速度:\d+MB/s$", Forms.Form1.Duqvtxt.Text)
                      Assert.Empty(Directory.GetFiles("F:"))
                  End Sub)
    End Sub

    <Fact>
    Public Sub FailedTestShowsTheErrorAndRestoresTheButton()
        Job(True, Sub()
                      Directory.CreateDirectory("E:")
                      ' A leftover test file on the only drive makes this run fail.
                      File.WriteAllText("E:/valrilia_Udisktest.dat", "")
                      Dim f = Forms.Form1
                      f.Show()
                      Raise(f.Label3, "Click")
                      WaitForTest()
                      ' Exactly one box is shown, and its text names the test file.
                      Assert.StartsWith("提示: ", Assert.Single(MessageBoxes))
                      Assert.Contains("valrilia_Udisktest.dat", MessageBoxes(0))
                      Assert.Equal("一键鉴定", f.Label3.Text)
                      Assert.True(f.PictureBox1.Enabled)
                      Assert.Equal("写入速度:未鉴定", f.Xierutxt.Text)
                      ' The failed run leaves no test file behind, so the next one goes through.
                      Raise(f.Label3, "Click")
                      WaitForTest()
                      ' MessageBoxes is not cleared between runs, so one entry means the second
                      ' run raised no box.
                      Assert.Single(MessageBoxes)
                      Assert.Matches("^写入速度:\d+MB/s$", f.Xierutxt.Text)
                  End Sub)
    End Sub

    <Fact>
    Public Sub SiteLinkHandsTheAddressToTheShell()
        Job(True, Sub()
                      Forms.Form1.Show()
                      Raise(Forms.Form1.Label1, "Click")
                      Dim limit = Date.Now.AddSeconds(10)
                      ' cmd.log may appear only after the click returns, so the test polls every
                      ' 50 ms for up to ten seconds.
                      Do Until File.Exists("cmd.log") OrElse Date.Now > limit
                          Threading.Thread.Sleep(50)
                      Loop
                      Assert.Equal({Address}, File.ReadAllLines("cmd.log"))
                      Assert.True(Forms.Form1.Visible)
                  End Sub)
    End Sub
End Class
