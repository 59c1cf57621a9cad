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
        Me.mkblack = New System.Windows.Forms.Panel()
        Me.infoshow = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.info = New System.Windows.Forms.Label()
        Me.wait_to_mk_op = New System.Windows.Forms.Timer(Me.components)
        Me.wait_to_close = New System.Windows.Forms.Timer(Me.components)
        Me.mkblack.SuspendLayout()
        Me.infoshow.SuspendLayout()
        Me.SuspendLayout()
        '
        'mkblack
        '
        Me.mkblack.BackColor = System.Drawing.Color.Transparent
        Me.mkblack.BackgroundImage = CType(resources.GetObject("mkblack.BackgroundImage"), System.Drawing.Image)
        Me.mkblack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.mkblack.Controls.Add(Me.infoshow)
        Me.mkblack.Dock = System.Windows.Forms.DockStyle.Fill
        Me.mkblack.Location = New System.Drawing.Point(0, 0)
        Me.mkblack.Name = "mkblack"
        Me.mkblack.Size = New System.Drawing.Size(824, 524)
        Me.mkblack.TabIndex = 0
        '
        'infoshow
        '
        Me.infoshow.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(103, Byte), Integer), CType(CType(178, Byte), Integer))
        Me.infoshow.Controls.Add(Me.Label1)
        Me.infoshow.Controls.Add(Me.Button1)
        Me.infoshow.Controls.Add(Me.info)
        Me.infoshow.ForeColor = System.Drawing.Color.White
        Me.infoshow.Location = New System.Drawing.Point(46, 152)
        Me.infoshow.Name = "infoshow"
        Me.infoshow.Size = New System.Drawing.Size(739, 162)
        Me.infoshow.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("微软雅黑", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 62)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(505, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "自2021年4月5日起，此软件只能在指定时间内打开，如有需要请找电教管理员。"
        '
        'Button1
        '
        Me.Button1.FlatAppearance.BorderSize = 2
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Font = New System.Drawing.Font("微软雅黑", 11.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.Button1.Location = New System.Drawing.Point(632, 104)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 33)
        Me.Button1.TabIndex = 1
        Me.Button1.Text = "确定"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'info
        '
        Me.info.AutoSize = True
        Me.info.Font = New System.Drawing.Font("微软雅黑", 21.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.info.Location = New System.Drawing.Point(18, 20)
        Me.info.Name = "info"
        Me.info.Size = New System.Drawing.Size(127, 36)
        Me.info.TabIndex = 0
        Me.info.Text = "显示信息"
        '
        'wait_to_mk_op
        '
        Me.wait_to_mk_op.Enabled = True
        Me.wait_to_mk_op.Interval = 1000
        '
        'wait_to_close
        '
        Me.wait_to_close.Enabled = True
        Me.wait_to_close.Interval = 60000
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(824, 524)
        Me.Controls.Add(Me.mkblack)
        Me.Font = New System.Drawing.Font("微软雅黑", 10.5!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "Form1"
        Me.Opacity = 0R
        Me.Text = "Form1"
        Me.TopMost = True
        Me.mkblack.ResumeLayout(False)
        Me.infoshow.ResumeLayout(False)
        Me.infoshow.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents mkblack As Panel
    Friend WithEvents infoshow As Panel
    Friend WithEvents Button1 As Button
    Friend WithEvents info As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents wait_to_mk_op As Timer
    Friend WithEvents wait_to_close As Timer
End Class
