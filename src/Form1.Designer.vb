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
        Me.RichTextBox1 = New System.Windows.Forms.RichTextBox()
        Me.Help_Button = New System.Windows.Forms.Button()
        Me.Timer2_Label = New System.Windows.Forms.Label()
        Me.Seconds_TextBox = New System.Windows.Forms.TextBox()
        Me.Minute_TextBox = New System.Windows.Forms.TextBox()
        Me.Hour_TextBox = New System.Windows.Forms.TextBox()
        Me.Seconds_Label = New System.Windows.Forms.Label()
        Me.Minute_Label = New System.Windows.Forms.Label()
        Me.Hour_Label = New System.Windows.Forms.Label()
        Me.BeginTimeButton = New System.Windows.Forms.Button()
        Me.WinNames1_Label = New System.Windows.Forms.Label()
        Me.WinNames1_TextBox = New System.Windows.Forms.TextBox()
        Me.StartSite_Label = New System.Windows.Forms.Label()
        Me.StartSite_TextBox = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.WinNames2_TextBox = New System.Windows.Forms.TextBox()
        Me.WinNames2_Label = New System.Windows.Forms.Label()
        Me.Select_File_Button = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Function_SystemClose_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Function_SystemReboot_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Function_SystemLogOff_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Function_Function_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Function_Label = New System.Windows.Forms.Label()
        Me.Function_SystemHibernate_RadioButton = New System.Windows.Forms.RadioButton()
        Me.Prompt_TextBox = New System.Windows.Forms.TextBox()
        Me.Prompt_Label = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'RichTextBox1
        '
        Me.RichTextBox1.ForeColor = System.Drawing.Color.Red
        Me.RichTextBox1.Location = New System.Drawing.Point(11, 192)
        Me.RichTextBox1.Name = "RichTextBox1"
        Me.RichTextBox1.ReadOnly = True
        Me.RichTextBox1.Size = New System.Drawing.Size(357, 162)
        Me.RichTextBox1.TabIndex = 19
        Me.RichTextBox1.Text = resources.GetString("RichTextBox1.Text")
        '
        'Help_Button
        '
        Me.Help_Button.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.Help_Button.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Help_Button.Location = New System.Drawing.Point(293, 136)
        Me.Help_Button.Name = "Help_Button"
        Me.Help_Button.Size = New System.Drawing.Size(75, 23)
        Me.Help_Button.TabIndex = 18
        Me.Help_Button.Text = "帮助"
        Me.Help_Button.UseVisualStyleBackColor = False
        '
        'Timer2_Label
        '
        Me.Timer2_Label.AutoSize = True
        Me.Timer2_Label.Font = New System.Drawing.Font("宋体", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Timer2_Label.ForeColor = System.Drawing.Color.Maroon
        Me.Timer2_Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Timer2_Label.Location = New System.Drawing.Point(12, 164)
        Me.Timer2_Label.Name = "Timer2_Label"
        Me.Timer2_Label.Size = New System.Drawing.Size(0, 16)
        Me.Timer2_Label.TabIndex = 17
        '
        'Seconds_TextBox
        '
        Me.Seconds_TextBox.Location = New System.Drawing.Point(225, 138)
        Me.Seconds_TextBox.MaxLength = 2
        Me.Seconds_TextBox.Name = "Seconds_TextBox"
        Me.Seconds_TextBox.Size = New System.Drawing.Size(22, 21)
        Me.Seconds_TextBox.TabIndex = 16
        Me.Seconds_TextBox.Text = "0"
        Me.Seconds_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Minute_TextBox
        '
        Me.Minute_TextBox.Location = New System.Drawing.Point(162, 138)
        Me.Minute_TextBox.MaxLength = 2
        Me.Minute_TextBox.Name = "Minute_TextBox"
        Me.Minute_TextBox.Size = New System.Drawing.Size(22, 21)
        Me.Minute_TextBox.TabIndex = 15
        Me.Minute_TextBox.Text = "0"
        Me.Minute_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Hour_TextBox
        '
        Me.Hour_TextBox.Location = New System.Drawing.Point(97, 138)
        Me.Hour_TextBox.MaxLength = 2
        Me.Hour_TextBox.Name = "Hour_TextBox"
        Me.Hour_TextBox.Size = New System.Drawing.Size(22, 21)
        Me.Hour_TextBox.TabIndex = 14
        Me.Hour_TextBox.Text = "0"
        Me.Hour_TextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Seconds_Label
        '
        Me.Seconds_Label.AutoSize = True
        Me.Seconds_Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Seconds_Label.Location = New System.Drawing.Point(253, 141)
        Me.Seconds_Label.Name = "Seconds_Label"
        Me.Seconds_Label.Size = New System.Drawing.Size(17, 12)
        Me.Seconds_Label.TabIndex = 13
        Me.Seconds_Label.Text = "秒"
        '
        'Minute_Label
        '
        Me.Minute_Label.AutoSize = True
        Me.Minute_Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Minute_Label.Location = New System.Drawing.Point(190, 141)
        Me.Minute_Label.Name = "Minute_Label"
        Me.Minute_Label.Size = New System.Drawing.Size(29, 12)
        Me.Minute_Label.TabIndex = 12
        Me.Minute_Label.Text = "分钟"
        '
        'Hour_Label
        '
        Me.Hour_Label.AutoSize = True
        Me.Hour_Label.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Hour_Label.Location = New System.Drawing.Point(127, 141)
        Me.Hour_Label.Name = "Hour_Label"
        Me.Hour_Label.Size = New System.Drawing.Size(29, 12)
        Me.Hour_Label.TabIndex = 11
        Me.Hour_Label.Text = "小时"
        '
        'BeginTimeButton
        '
        Me.BeginTimeButton.BackColor = System.Drawing.SystemColors.ButtonFace
        Me.BeginTimeButton.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.BeginTimeButton.Location = New System.Drawing.Point(12, 138)
        Me.BeginTimeButton.Name = "BeginTimeButton"
        Me.BeginTimeButton.Size = New System.Drawing.Size(75, 23)
        Me.BeginTimeButton.TabIndex = 10
        Me.BeginTimeButton.Text = "开始计时"
        Me.BeginTimeButton.UseVisualStyleBackColor = False
        '
        'WinNames1_Label
        '
        Me.WinNames1_Label.AutoSize = True
        Me.WinNames1_Label.Location = New System.Drawing.Point(9, 42)
        Me.WinNames1_Label.Name = "WinNames1_Label"
        Me.WinNames1_Label.Size = New System.Drawing.Size(125, 12)
        Me.WinNames1_Label.TabIndex = 20
        Me.WinNames1_Label.Text = "窗口标题唯一关键字："
        '
        'WinNames1_TextBox
        '
        Me.WinNames1_TextBox.Location = New System.Drawing.Point(140, 39)
        Me.WinNames1_TextBox.Name = "WinNames1_TextBox"
        Me.WinNames1_TextBox.Size = New System.Drawing.Size(228, 21)
        Me.WinNames1_TextBox.TabIndex = 21
        '
        'StartSite_Label
        '
        Me.StartSite_Label.AutoSize = True
        Me.StartSite_Label.Location = New System.Drawing.Point(9, 84)
        Me.StartSite_Label.Name = "StartSite_Label"
        Me.StartSite_Label.Size = New System.Drawing.Size(269, 24)
        Me.StartSite_Label.TabIndex = 22
        Me.StartSite_Label.Text = "完整路径（如：C:\Windows\regedit.exe或" & Global.Microsoft.VisualBasic.ChrW(13) & "http://appimg2.qq.com/card/index_v3.h" & _
            "tml）："
        '
        'StartSite_TextBox
        '
        Me.StartSite_TextBox.Location = New System.Drawing.Point(11, 111)
        Me.StartSite_TextBox.Name = "StartSite_TextBox"
        Me.StartSite_TextBox.Size = New System.Drawing.Size(357, 21)
        Me.StartSite_TextBox.TabIndex = 23
        '
        'Timer1
        '
        '
        'Timer2
        '
        Me.Timer2.Interval = 1000
        '
        'NotifyIcon1
        '
        Me.NotifyIcon1.BalloonTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.NotifyIcon1.BalloonTipText = "jaldelin_定时提醒器"
        Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
        Me.NotifyIcon1.Text = "jaldelin_定时提醒器"
        '
        'WinNames2_TextBox
        '
        Me.WinNames2_TextBox.Location = New System.Drawing.Point(140, 63)
        Me.WinNames2_TextBox.Name = "WinNames2_TextBox"
        Me.WinNames2_TextBox.Size = New System.Drawing.Size(228, 21)
        Me.WinNames2_TextBox.TabIndex = 25
        '
        'WinNames2_Label
        '
        Me.WinNames2_Label.AutoSize = True
        Me.WinNames2_Label.Location = New System.Drawing.Point(9, 63)
        Me.WinNames2_Label.Name = "WinNames2_Label"
        Me.WinNames2_Label.Size = New System.Drawing.Size(125, 12)
        Me.WinNames2_Label.TabIndex = 24
        Me.WinNames2_Label.Text = "备用标题唯一关键字："
        '
        'Select_File_Button
        '
        Me.Select_File_Button.Location = New System.Drawing.Point(293, 85)
        Me.Select_File_Button.Name = "Select_File_Button"
        Me.Select_File_Button.Size = New System.Drawing.Size(75, 23)
        Me.Select_File_Button.TabIndex = 26
        Me.Select_File_Button.Text = "浏览"
        Me.Select_File_Button.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Function_SystemClose_RadioButton
        '
        Me.Function_SystemClose_RadioButton.AutoSize = True
        Me.Function_SystemClose_RadioButton.Location = New System.Drawing.Point(56, 12)
        Me.Function_SystemClose_RadioButton.Name = "Function_SystemClose_RadioButton"
        Me.Function_SystemClose_RadioButton.Size = New System.Drawing.Size(47, 16)
        Me.Function_SystemClose_RadioButton.TabIndex = 27
        Me.Function_SystemClose_RadioButton.Text = "关机"
        Me.Function_SystemClose_RadioButton.UseVisualStyleBackColor = True
        '
        'Function_SystemReboot_RadioButton
        '
        Me.Function_SystemReboot_RadioButton.AutoSize = True
        Me.Function_SystemReboot_RadioButton.Location = New System.Drawing.Point(109, 12)
        Me.Function_SystemReboot_RadioButton.Name = "Function_SystemReboot_RadioButton"
        Me.Function_SystemReboot_RadioButton.Size = New System.Drawing.Size(47, 16)
        Me.Function_SystemReboot_RadioButton.TabIndex = 28
        Me.Function_SystemReboot_RadioButton.Text = "重启"
        Me.Function_SystemReboot_RadioButton.UseVisualStyleBackColor = True
        '
        'Function_SystemLogOff_RadioButton
        '
        Me.Function_SystemLogOff_RadioButton.AutoSize = True
        Me.Function_SystemLogOff_RadioButton.Location = New System.Drawing.Point(162, 12)
        Me.Function_SystemLogOff_RadioButton.Name = "Function_SystemLogOff_RadioButton"
        Me.Function_SystemLogOff_RadioButton.Size = New System.Drawing.Size(47, 16)
        Me.Function_SystemLogOff_RadioButton.TabIndex = 29
        Me.Function_SystemLogOff_RadioButton.Text = "注销"
        Me.Function_SystemLogOff_RadioButton.UseVisualStyleBackColor = True
        '
        'Function_Function_RadioButton
        '
        Me.Function_Function_RadioButton.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.Function_Function_RadioButton.AutoSize = True
        Me.Function_Function_RadioButton.Checked = True
        Me.Function_Function_RadioButton.Location = New System.Drawing.Point(271, 10)
        Me.Function_Function_RadioButton.Name = "Function_Function_RadioButton"
        Me.Function_Function_RadioButton.Size = New System.Drawing.Size(109, 20)
        Me.Function_Function_RadioButton.TabIndex = 30
        Me.Function_Function_RadioButton.TabStop = True
        Me.Function_Function_RadioButton.Text = "操作窗口或程序"
        Me.Function_Function_RadioButton.UseCompatibleTextRendering = True
        Me.Function_Function_RadioButton.UseVisualStyleBackColor = True
        '
        'Function_Label
        '
        Me.Function_Label.AutoSize = True
        Me.Function_Label.Location = New System.Drawing.Point(9, 14)
        Me.Function_Label.Name = "Function_Label"
        Me.Function_Label.Size = New System.Drawing.Size(41, 12)
        Me.Function_Label.TabIndex = 31
        Me.Function_Label.Text = "功能："
        '
        'Function_SystemHibernate_RadioButton
        '
        Me.Function_SystemHibernate_RadioButton.AccessibleRole = System.Windows.Forms.AccessibleRole.MenuBar
        Me.Function_SystemHibernate_RadioButton.AutoSize = True
        Me.Function_SystemHibernate_RadioButton.Location = New System.Drawing.Point(215, 10)
        Me.Function_SystemHibernate_RadioButton.Name = "Function_SystemHibernate_RadioButton"
        Me.Function_SystemHibernate_RadioButton.Size = New System.Drawing.Size(47, 20)
        Me.Function_SystemHibernate_RadioButton.TabIndex = 32
        Me.Function_SystemHibernate_RadioButton.Text = "休眠"
        Me.Function_SystemHibernate_RadioButton.UseCompatibleTextRendering = True
        Me.Function_SystemHibernate_RadioButton.UseVisualStyleBackColor = True
        '
        'Prompt_TextBox
        '
        Me.Prompt_TextBox.Location = New System.Drawing.Point(271, 165)
        Me.Prompt_TextBox.MaxLength = 20
        Me.Prompt_TextBox.Name = "Prompt_TextBox"
        Me.Prompt_TextBox.Size = New System.Drawing.Size(96, 21)
        Me.Prompt_TextBox.TabIndex = 33
        Me.Prompt_TextBox.Text = "时间到。"
        '
        'Prompt_Label
        '
        Me.Prompt_Label.AutoSize = True
        Me.Prompt_Label.Location = New System.Drawing.Point(205, 168)
        Me.Prompt_Label.Name = "Prompt_Label"
        Me.Prompt_Label.Size = New System.Drawing.Size(65, 12)
        Me.Prompt_Label.TabIndex = 34
        Me.Prompt_Label.Text = "提示内容："
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(380, 363)
        Me.Controls.Add(Me.Prompt_Label)
        Me.Controls.Add(Me.Prompt_TextBox)
        Me.Controls.Add(Me.Function_SystemHibernate_RadioButton)
        Me.Controls.Add(Me.Function_Label)
        Me.Controls.Add(Me.Function_Function_RadioButton)
        Me.Controls.Add(Me.Function_SystemLogOff_RadioButton)
        Me.Controls.Add(Me.Function_SystemReboot_RadioButton)
        Me.Controls.Add(Me.Function_SystemClose_RadioButton)
        Me.Controls.Add(Me.Select_File_Button)
        Me.Controls.Add(Me.WinNames2_TextBox)
        Me.Controls.Add(Me.WinNames2_Label)
        Me.Controls.Add(Me.StartSite_TextBox)
        Me.Controls.Add(Me.StartSite_Label)
        Me.Controls.Add(Me.WinNames1_TextBox)
        Me.Controls.Add(Me.WinNames1_Label)
        Me.Controls.Add(Me.RichTextBox1)
        Me.Controls.Add(Me.Help_Button)
        Me.Controls.Add(Me.Timer2_Label)
        Me.Controls.Add(Me.Seconds_TextBox)
        Me.Controls.Add(Me.Minute_TextBox)
        Me.Controls.Add(Me.Hour_TextBox)
        Me.Controls.Add(Me.Seconds_Label)
        Me.Controls.Add(Me.Minute_Label)
        Me.Controls.Add(Me.Hour_Label)
        Me.Controls.Add(Me.BeginTimeButton)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.Name = "Form1"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "gartarix    V1.111版"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RichTextBox1 As System.Windows.Forms.RichTextBox
    Friend WithEvents Help_Button As System.Windows.Forms.Button
    Friend WithEvents Timer2_Label As System.Windows.Forms.Label
    Friend WithEvents Seconds_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Minute_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Hour_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Seconds_Label As System.Windows.Forms.Label
    Friend WithEvents Minute_Label As System.Windows.Forms.Label
    Friend WithEvents Hour_Label As System.Windows.Forms.Label
    Friend WithEvents BeginTimeButton As System.Windows.Forms.Button
    Friend WithEvents WinNames1_Label As System.Windows.Forms.Label
    Friend WithEvents WinNames1_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents StartSite_Label As System.Windows.Forms.Label
    Friend WithEvents StartSite_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents WinNames2_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents WinNames2_Label As System.Windows.Forms.Label
    Friend WithEvents Select_File_Button As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Function_SystemClose_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Function_SystemReboot_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Function_SystemLogOff_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Function_Function_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Function_Label As System.Windows.Forms.Label
    Friend WithEvents Function_SystemHibernate_RadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents Prompt_TextBox As System.Windows.Forms.TextBox
    Friend WithEvents Prompt_Label As System.Windows.Forms.Label

End Class
