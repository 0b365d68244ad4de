<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Xierutxt = New System.Windows.Forms.Label()
        Me.Duqvtxt = New System.Windows.Forms.Label()
        Me.Rongliangtxt = New System.Windows.Forms.Label()
        Me.Gujitxt = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Pic1 = New System.Windows.Forms.PictureBox()
        Me.Pic2 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(12, 12)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(175, 50)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'Xierutxt
        '
        Me.Xierutxt.BackColor = System.Drawing.Color.Transparent
        Me.Xierutxt.Font = New System.Drawing.Font("幼圆", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Xierutxt.ForeColor = System.Drawing.Color.Red
        Me.Xierutxt.Location = New System.Drawing.Point(0, 69)
        Me.Xierutxt.Name = "Xierutxt"
        Me.Xierutxt.Size = New System.Drawing.Size(200, 23)
        Me.Xierutxt.TabIndex = 1
        Me.Xierutxt.Text = "写入速度:未鉴定"
        Me.Xierutxt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Xierutxt, "向U盘写入文件的速度")
        '
        'Duqvtxt
        '
        Me.Duqvtxt.BackColor = System.Drawing.Color.Transparent
        Me.Duqvtxt.Font = New System.Drawing.Font("幼圆", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Duqvtxt.ForeColor = System.Drawing.Color.Red
        Me.Duqvtxt.Location = New System.Drawing.Point(0, 91)
        Me.Duqvtxt.Name = "Duqvtxt"
        Me.Duqvtxt.Size = New System.Drawing.Size(200, 23)
        Me.Duqvtxt.TabIndex = 2
        Me.Duqvtxt.Text = "读取速度:未鉴定"
        Me.Duqvtxt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Duqvtxt, "从U盘读取文件的速度")
        '
        'Rongliangtxt
        '
        Me.Rongliangtxt.BackColor = System.Drawing.Color.Transparent
        Me.Rongliangtxt.Font = New System.Drawing.Font("幼圆", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Rongliangtxt.ForeColor = System.Drawing.Color.Red
        Me.Rongliangtxt.Location = New System.Drawing.Point(0, 113)
        Me.Rongliangtxt.Name = "Rongliangtxt"
        Me.Rongliangtxt.Size = New System.Drawing.Size(200, 23)
        Me.Rongliangtxt.TabIndex = 3
        Me.Rongliangtxt.Text = "优盘容量:未鉴定"
        Me.Rongliangtxt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Rongliangtxt, "您的U盘的总容量,仅做参考")
        '
        'Gujitxt
        '
        Me.Gujitxt.BackColor = System.Drawing.Color.Transparent
        Me.Gujitxt.Font = New System.Drawing.Font("幼圆", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Gujitxt.ForeColor = System.Drawing.Color.Red
        Me.Gujitxt.Location = New System.Drawing.Point(0, 137)
        Me.Gujitxt.Name = "Gujitxt"
        Me.Gujitxt.Size = New System.Drawing.Size(200, 23)
        Me.Gujitxt.TabIndex = 4
        Me.Gujitxt.Text = "估计价位:未鉴定"
        Me.Gujitxt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.ToolTip1.SetToolTip(Me.Gujitxt, "您的U盘大概价位为多少")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label1.Location = New System.Drawing.Point(10, 184)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(89, 12)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "本数据仅做参考"
        Me.ToolTip1.SetToolTip(Me.Label1, "点击访问官网")
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label2.Location = New System.Drawing.Point(158, 184)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(29, 12)
        Me.Label2.TabIndex = 6
        Me.Label2.Text = "关于"
        '
        'Pic1
        '
        Me.Pic1.Image = CType(resources.GetObject("Pic1.Image"), System.Drawing.Image)
        Me.Pic1.Location = New System.Drawing.Point(326, 11)
        Me.Pic1.Name = "Pic1"
        Me.Pic1.Size = New System.Drawing.Size(76, 28)
        Me.Pic1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic1.TabIndex = 7
        Me.Pic1.TabStop = False
        Me.Pic1.Visible = False
        '
        'Pic2
        '
        Me.Pic2.Image = CType(resources.GetObject("Pic2.Image"), System.Drawing.Image)
        Me.Pic2.Location = New System.Drawing.Point(433, 10)
        Me.Pic2.Name = "Pic2"
        Me.Pic2.Size = New System.Drawing.Size(76, 28)
        Me.Pic2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.Pic2.TabIndex = 8
        Me.Pic2.TabStop = False
        Me.Pic2.Visible = False
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.White
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Label3.Font = New System.Drawing.Font("幼圆", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label3.Location = New System.Drawing.Point(29, 26)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(141, 23)
        Me.Label3.TabIndex = 9
        Me.Label3.Text = "一键鉴定"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(1, 165)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(203, 12)
        Me.Label4.TabIndex = 10
        Me.Label4.Text = "鉴定过程大概需要两分钟,请耐心等待"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(201, 207)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Pic2)
        Me.Controls.Add(Me.Pic1)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Gujitxt)
        Me.Controls.Add(Me.Rongliangtxt)
        Me.Controls.Add(Me.Duqvtxt)
        Me.Controls.Add(Me.Xierutxt)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "有天U盘鉴定器"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Pic2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Xierutxt As System.Windows.Forms.Label
    Friend WithEvents Duqvtxt As System.Windows.Forms.Label
    Friend WithEvents Rongliangtxt As System.Windows.Forms.Label
    Friend WithEvents Gujitxt As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Pic1 As System.Windows.Forms.PictureBox
    Friend WithEvents Pic2 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Label4 As System.Windows.Forms.Label

End Class
