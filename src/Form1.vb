' A countdown alarm form. The start button reads the time fields, title keywords, a path and the
' chosen action into fields, then arms Timer1 for the whole delay while Timer2 counts down on a
' label. When Timer1 fires, the form is restored and the prompt is shown. EnumWindows then runs
' EnumWindowsProc over the top-level windows to find a title holding a keyword. Depending on
' Function_Select, the window found is minimized and maximized, or the path is started, or an
' ExitWindows member is called. While minimized, the form leaves the taskbar and is reached
' through the tray icon.
Imports Microsoft.VisualBasic
Imports System.Runtime.InteropServices

Public Class Form1
    Dim ExitWindowsA As New ExitWindows
    Dim Win_Title As String
    Dim Show_Win_hWnd As Integer
    ''' <summary>
    ''' Delay in milliseconds, worked out at start and set back to 0 once Timer1 is armed.
    ''' </summary>
    Dim Time_i As Long = 0
    Dim timer2_i As Integer
    Dim WinNames1, WinNames2, StartSite As String
    ''' <summary>
    ''' Action code chosen at start: 0 for window or path, 1, 2, 4 and -2 for the ExitWindows calls
    ''' picked in Timer1_Tick.
    ''' </summary>
    Dim Function_Select As Integer
    Private Delegate Function EnumWindowsCallback(ByVal hWnd As IntPtr, ByVal lParam As IntPtr) As Boolean
    Public Declare Function ShowWindow Lib "user32" (ByVal hwnd As Integer, ByVal nCmdShow As Integer) As Integer
    Private Declare Function EnumWindows Lib "user32" (ByVal lpEnumFunc As EnumWindowsCallback, ByVal lParam As IntPtr) As Integer
    Public Declare Function FindWindow Lib "user32" Alias "FindWindowA" (ByVal lpClassName As String, ByVal lpWindowName As String) As Integer
    ''' <summary>
    ''' The ANSI entry point writes the title into the String buffer passed ByVal; the caller
    ''' pre-fills that buffer with 512 spaces.
    ''' </summary>
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpString As String, ByVal cch As Integer) As Integer
    ''' <summary>
    ''' EnumWindows callback, run once per top-level window. Returning False stops the enumeration,
    ''' so the first window whose title holds a keyword wins and its handle is left in
    ''' Show_Win_hWnd. Win_Title holds the last title read.
    ''' </summary>
    Public Function EnumWindowsProc(ByVal lhWnd As IntPtr, ByVal lParam As IntPtr) As Boolean
        Win_Title = Space(512)
        GetWindowText(lhWnd, Win_Title, 512)
        ' An empty keyword stops the enumeration at the first window with no match. Because the
        ' start button copies the first keyword into an empty second one, this happens only when
        ' the first keyword is empty.
        If WinNames1 = "" Or WinNames2 = "" Then
            Return False
        ElseIf Strings.Left(Win_Title, 1) <> vbNullChar Then
            ' The second keyword is tried only when the first does not occur in the title.
            If InStr(Win_Title, WinNames1) > 0 Then
                ' InStr is 1-based and Substring 0-based, hence the minus 1. For the title "abc
                ' Editor" and the keyword "Editor", InStr gives 5 and Substring(4, 6) gives
                ' "Editor".
                If Win_Title.Substring(InStr(Win_Title, WinNames1) - 1, WinNames1.Length) = WinNames1 Then
                    Show_Win_hWnd = lhWnd
                    Return False
                End If
            ElseIf InStr(Win_Title, WinNames2) > 0 Then
                If Win_Title.Substring(InStr(Win_Title, WinNames2) - 1, WinNames2.Length) = WinNames2 Then
                    Show_Win_hWnd = lhWnd
                    Return False
                End If
            End If
        End If
        Return True
    End Function
    Private Sub BeginTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BeginTimeButton.Click
        ' Total milliseconds. For example, 1 h, 2 min and 3 s give (3600 + 120 + 3) * 1000 =
        ' 3723000.
        Time_i = (CDbl(Hour_TextBox.Text) * 60 * 60 + CDbl(Minute_TextBox.Text) * 60 + CDbl(Seconds_TextBox.Text)) * 1000
        ' 604800000 ms is 7 days; the bound also keeps the value within the Integer range of
        ' Timer.Interval.
        If Time_i > 604800000 Or Time_i < 0 Then
            MsgBox("本软件暂不支持时光倒流！且目前最大提醒时间仅支持于7天内，且关机失效。", , "提示：")
            Exit Sub
        End If
        If Timer1.Enabled Then
            ' Answering No keeps the running alarm and only minimizes the form.
            If MsgBox("确定取消前面的闹钟？", MsgBoxStyle.YesNo, "提示：") = vbYes Then
                Timer1.Enabled = False
            Else
                Me.WindowState = FormWindowState.Minimized
                Exit Sub
            End If
        End If
        If MsgBox("请确保路径与标题关键字的正确，否则将可能出现无法预知的错误！", MsgBoxStyle.OkCancel, "提示：") = vbCancel Then Exit Sub
        WinNames1 = WinNames1_TextBox.Text
        WinNames2 = WinNames2_TextBox.Text
        ' An empty second keyword falls back to the first, so a single keyword is enough for
        ' EnumWindowsProc.
        If WinNames2 = "" Then WinNames2 = WinNames1
        StartSite = StartSite_TextBox.Text
        ' If no radio button is checked, Function_Select keeps its last value, which is 0 before
        ' any start.
        If Function_Function_RadioButton.Checked = True Then
            Function_Select = 0
        ElseIf Function_SystemClose_RadioButton.Checked = True Then
            Function_Select = 1
        ElseIf Function_SystemReboot_RadioButton.Checked = True Then
            Function_Select = 2
        ElseIf Function_SystemLogOff_RadioButton.Checked = True Then
            Function_Select = 4
        ElseIf Function_SystemHibernate_RadioButton.Checked = True Then
            Function_Select = -2
        End If

        ' A zero delay fires Timer1 after 1 ms and starts no countdown.
        If Time_i <> 0 Then
            Timer1.Interval = Time_i
            ' Countdown seconds, 2 less than the total, shown and decremented by Timer2_Tick.
            timer2_i = (CDbl(Hour_TextBox.Text) * 60 * 60 + CDbl(Minute_TextBox.Text) * 60 + CDbl(Seconds_TextBox.Text) - 2)
            Timer2.Enabled = True
        Else
            Timer1.Interval = 1
        End If
        Timer1.Enabled = True
        Me.WindowState = FormWindowState.Minimized
        ' The fields are cleared because the alarm now runs only on the stored values.
        Hour_TextBox.Text = "0"
        Minute_TextBox.Text = "0"
        Seconds_TextBox.Text = "0"
        Time_i = 0

    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Both timers stop before the modal message box, because a WinForms timer keeps ticking
        ' while that box pumps messages.
        Timer1.Enabled = False
        Timer2.Enabled = False
        Timer2_Label.Text = Nothing
        Me.WindowState = FormWindowState.Normal
        MsgBox(Prompt_TextBox.Text, , "提示：")

        ' Cleared so that a handle from an earlier alarm is not taken for a new match.
        Show_Win_hWnd = 0
        EnumWindows(New EnumWindowsCallback(AddressOf EnumWindowsProc), IntPtr.Zero)

        If InStr(Win_Title, WinNames1) <= 0 And InStr(Win_Title, WinNames2) <= 0 Then Win_Title = WinNames1
        If Function_Select = 0 Then
            ' No window matched: an empty path means the alarm ends after the message; otherwise
            ' the path is opened.
            If Show_Win_hWnd = 0 Then
                If StartSite = "" Then
                    Exit Sub
                End If
                Try
                    System.Diagnostics.Process.Start(StartSite)
                Catch ex As Exception
                    MsgBox("无法打开所指定位置，请确认所输入路径正确", MsgBoxStyle.Critical, "错误")
                End Try
                Exit Sub
            End If
            ' 6 is SW_MINIMIZE and 3 is SW_MAXIMIZE, so the matched window is minimized and then
            ' shown maximized.
            ShowWindow(Show_Win_hWnd, &H6)
            ShowWindow(Show_Win_hWnd, &H3)
        Else
            Select Case Function_Select
                Case 1
                    ExitWindowsA.PowerOff()
                Case 2
                    ExitWindowsA.Reboot()
                Case 4
                    ExitWindowsA.LogOff()
                Case -2
                    ExitWindowsA.Hibernate()
                ' Any other code does nothing beyond the message already shown.
                Case Else
            End Select
        End If
    End Sub
    Private Sub Select_File_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Select_File_Button.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            StartSite_TextBox.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub Timer2_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer2.Tick
        ' The current value is shown before it is decremented, so the first tick shows the full
        ' count.
        Timer2_Label.Text = "还剩：" & timer2_i.ToString & "秒结束计时"
        timer2_i -= 1
    End Sub
    Private Sub Help_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Help_Button.Click
        MsgBox("本软件提供简单计时功能，点击开始计时并于" & vbCr & vbCr _
               & "时间到后执行计时前所选择的功能任务，其中" & vbCr & vbCr _
               & "操作窗口程序如指定窗口存在口存在则最大化" & vbCr & vbCr _
               & "不存在则直接打开指定路径，可多开，不支持" & vbCr & vbCr _
               & "分窗口标题查找，如全部留空则只提示时间到。" & vbCr & vbCr _
               & "            健康游戏益脑，沉迷游戏伤身。" & vbCr & vbCr _
               & "窗口标题示例：" & vbCr & vbCr _
               & "第一关键字：魔法卡片 - QQ秀或注册表编辑器" & vbCr & vbCr _
               & "第二关键字：魔法卡片-QQ秀 或 注册表编辑器")
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Under Mono a minimized window may read as Normal once ShowInTaskbar has recreated it, and
        ' restoring it raises no Resize. ShowInTaskbar still tells that it is minimized, and it is
        ' set back here.
        If Me.WindowState = FormWindowState.Minimized Or Not Me.ShowInTaskbar Then
            Me.WindowState = FormWindowState.Normal
            Me.ShowInTaskbar = True
        Else
            Me.WindowState = FormWindowState.Minimized
        End If
    End Sub

    Private Sub Form1_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        ' A minimized form drops out of the taskbar and comes back through NotifyIcon1_MouseClick.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.ShowInTaskbar = False
        Else
            Me.ShowInTaskbar = True
        End If

    End Sub

    ''' <summary>
    ''' Only digits and backspace are accepted. With MaxLength 2, each field stays within 0 to
    ''' 99.
    ''' </summary>
    Private Sub Hour_TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Hour_TextBox.KeyPress
        If Not Char.IsDigit(e.KeyChar) Then
            If e.KeyChar = ControlChars.Back Then
                e.Handled = False
            Else
                e.Handled = True
                MsgBox("请勿键入非数字字符或小数点。", MsgBoxStyle.Critical, "提示：")
            End If
        End If
    End Sub
    Private Sub Minute_TextBox_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Minute_TextBox.KeyPress
        If Not Char.IsDigit(e.KeyChar) Then
            If e.KeyChar = ControlChars.Back Then
                e.Handled = False
            Else
                e.Handled = True
                MsgBox("请勿键入非数字字符或小数点。", MsgBoxStyle.Critical, "提示：")
            End If
        End If
    End Sub

    Private Sub Seconds_TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Seconds_TextBox.KeyPress
        If Not Char.IsDigit(e.KeyChar) Then
            If e.KeyChar = ControlChars.Back Then
                e.Handled = False
            Else
                e.Handled = True
                MsgBox("请勿键入非数字字符或小数点。", MsgBoxStyle.Critical, "提示：")
            End If
        End If
    End Sub

    Private Sub Hour_TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Hour_TextBox.KeyUp
        ' An emptied field becomes "0", so the CDbl calls at start always see a number from this
        ' handler.
        If Hour_TextBox.Text = "" Then Hour_TextBox.Text = "0"
        ' A leading zero is removed by round-tripping through CDbl: "07" becomes 7 and then "7",
        ' while "0" stays "0". Setting Text moves the caret, so it is put back at the end.
        If Hour_TextBox.Text(0) = "0" Then
            Hour_TextBox.Text = CDbl(Hour_TextBox.Text)
            Hour_TextBox.SelectionStart = Hour_TextBox.Text.Length
        End If
    End Sub

    Private Sub Minute_TextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Minute_TextBox.KeyUp
        ' Same rule as the hour field: an empty field becomes "0", and a leading zero is dropped,
        ' as in "05" to "5".
        If Minute_TextBox.Text = "" Then Minute_TextBox.Text = "0"
        If Minute_TextBox.Text(0) = "0" Then
            Minute_TextBox.Text = CDbl(Minute_TextBox.Text)
            Minute_TextBox.SelectionStart = Minute_TextBox.Text.Length
        End If
    End Sub

    Private Sub Seconds_TextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Seconds_TextBox.KeyUp
        ' Same rule for seconds: an empty field becomes "0", and "09" becomes "9" with the caret
        ' at the end.
        If Seconds_TextBox.Text = "" Then Seconds_TextBox.Text = "0"
        If Seconds_TextBox.Text(0) = "0" Then
            Seconds_TextBox.Text = CDbl(Seconds_TextBox.Text)
            Seconds_TextBox.SelectionStart = Seconds_TextBox.Text.Length
        End If
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The tray icon is shown from load onward, since a minimized form can only be restored
        ' through it.
        NotifyIcon1.Visible = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink

    End Sub
End Class
