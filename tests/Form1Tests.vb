Imports System.IO
Imports System.Reflection

''' <summary>
''' Each job of gartarix through Form1 as the program runs it: the handlers are reached through
''' the real controls and the message boxes are answered by Boxes.Answer.
''' </summary>
Public Class Form1Tests
    Implements IDisposable

    ''' <summary>
    ''' xUnit creates a new test class instance for each Fact, so each test gets a fresh Form1 with
    ''' default fields.
    ''' </summary>
    ReadOnly form As New gartarix.Form1
    ''' <summary>
    ''' The first box shown on every start, so expected box lists begin with it.
    ''' </summary>
    Const Warning = "请确保路径与标题关键字的正确，否则将可能出现无法预知的错误！"
    ReadOnly ok As DialogResult = DialogResult.OK

    ''' <summary>
    ''' Showing the form and pumping events creates the window and its controls before any test
    ''' clicks them.
    ''' </summary>
    Public Sub New()
        form.Show()
        Application.DoEvents()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Mono's NotifyIcon leaves the form's components container, so the form's Dispose misses
        ' it; its finalizer would then fail once the display is closed.
        form.NotifyIcon1.Dispose()
        form.Dispose()
    End Sub

    ''' <summary>Clicks 开始计时, answers the boxes and waits until the alarm has gone off.</summary>
    Private Function TimeUp() As List(Of String)
        ' The test treats Timer1 being switched off as the sign that the alarm fired; the single
        ' OK repeats for every box.
        Return Answer(AddressOf form.BeginTimeButton.PerformClick, Function() Not form.Timer1.Enabled, ok)
    End Function

    <Fact>
    Public Sub StartShowsTheFormWithItsResources()
        Assert.Equal("gartarix    V1.111版", form.Text)
        Assert.StartsWith("使用说明", form.RichTextBox1.Text)
        Assert.Equal(32, form.Icon.Width)
        Assert.True(form.NotifyIcon1.Visible)
        Assert.NotNull(form.NotifyIcon1.Icon)
    End Sub

    <Fact>
    Public Sub StartCountsDownAfterTheWarningAndCancelSetsNothing()
        form.Seconds_TextBox.Text = "3"
        ' Cancel on the warning must leave Timer1 off and the field at 3; done is True at once, so
        ' Answer returns after that one box.
        Assert.Equal({Warning}, Answer(AddressOf form.BeginTimeButton.PerformClick, Function() True, DialogResult.Cancel))
        Assert.False(form.Timer1.Enabled)
        Assert.Equal("3", form.Seconds_TextBox.Text)

        ' Waits for the countdown label, then 3 seconds must have become an Interval of 3000 ms,
        ' and all three fields are reset to 0.
        Answer(AddressOf form.BeginTimeButton.PerformClick, Function() form.Timer2_Label.Text <> "", ok)
        Assert.False(form.ShowInTaskbar)
        Assert.Equal("还剩：1秒结束计时", form.Timer2_Label.Text)
        Assert.Equal(3000, form.Timer1.Interval)
        Assert.True(form.Timer1.Enabled)
        Assert.Equal({"0", "0", "0"}, {form.Hour_TextBox.Text, form.Minute_TextBox.Text, form.Seconds_TextBox.Text})
    End Sub

    <Fact>
    Public Sub StartWhileAnAlarmRunsKeepsItOnNoAndReplacesItOnYes()
        form.Minute_TextBox.Text = "1"
        Answer(AddressOf form.BeginTimeButton.PerformClick, Function() True, ok)
        form.Seconds_TextBox.Text = "5"
        ' Answering No to the replace question keeps the 1-minute alarm (60000 ms) and leaves the
        ' new 5 in its field.
        Assert.Equal({"确定取消前面的闹钟？"}, Answer(AddressOf form.BeginTimeButton.PerformClick, Function() True, DialogResult.No))
        Assert.Equal(60000, form.Timer1.Interval)
        Assert.Equal("5", form.Seconds_TextBox.Text)

        ' Yes then OK: the second answer clears the warning, and the alarm is replaced at 5 s,
        ' which gives 5000 ms.
        Assert.Equal({"确定取消前面的闹钟？", Warning}, Answer(AddressOf form.BeginTimeButton.PerformClick, Function() True, DialogResult.Yes, ok))
        Assert.Equal(5000, form.Timer1.Interval)
        Assert.True(form.Timer1.Enabled)
    End Sub

    <Fact>
    Public Sub TimeUpStopsBothTimersRestoresTheWindowAndShowsThePrompt()
        form.Seconds_TextBox.Text = "1"
        form.Prompt_TextBox.Text = "该喝水了"
        ' The prompt text becomes the time-up box that follows the warning.
        Assert.Equal({Warning, "该喝水了"}, TimeUp())
        Assert.False(form.Timer2.Enabled)
        Assert.Equal("", form.Timer2_Label.Text)
        ' Nothing to do, only pump events until the form has been restored to Normal.
        Answer(Sub()
               End Sub, Function() form.WindowState = FormWindowState.Normal)
        Assert.Equal(FormWindowState.Normal, form.WindowState)
    End Sub

    <Fact>
    Public Sub TimeUpMaximizesTheWindowWithTheKeywordElseOpensThePath()
        ' The keyword is only part of the title; reaching the screen width is taken as the window
        ' being maximized.
        Using target As New Form With {.Text = "记事 note-target 窗口"}
            target.Show()
            Dim filled = Function() target.Width >= Screen.PrimaryScreen.Bounds.Width
            form.WinNames1_TextBox.Text = "note-target"
            TimeUp()
            Answer(Sub()
                   End Sub, filled)
            Assert.True(filled())

            ' Shrinks the window and waits until it is no longer full width, so the next check
            ' cannot pass on the first maximize.
            target.WindowState = FormWindowState.Normal
            target.Size = New Drawing.Size(200, 100)
            Answer(Sub()
                   End Sub, Function() Not filled())
            ' The first keyword matches no window, so only a match through the second field can
            ' maximize it.
            form.WinNames1_TextBox.Text = "no-such-title"
            form.WinNames2_TextBox.Text = "note-target"
            TimeUp()
            Answer(Sub()
                   End Sub, filled)
            Assert.True(filled())
        End Using

        ' Reserves a temp name and deletes the file, so its later existence shows that the script
        ' ran.
        Dim marker = Path.GetTempFileName()
        File.Delete(marker)
        Dim script = Path.GetTempFileName()
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "touch " & marker & vbLf)
        ' The script is made executable so the path field can start it directly.
        Process.Start("chmod", "+x " & script).WaitForExit()
        form.StartSite_TextBox.Text = script
        TimeUp()
        Answer(Sub()
               End Sub, Function() File.Exists(marker))
        Assert.True(File.Exists(marker))

        form.StartSite_TextBox.Text = "/no/such/program"
        ' Three boxes are expected: the warning, the time-up box, and then the message for the
        ' path that cannot be opened.
        Assert.Equal({Warning, "时间到。", "无法打开所指定位置，请确认所输入路径正确"}, TimeUp())
    End Sub

    <Fact>
    Public Sub TimeUpPowersOffRebootsLogsOffOrHibernates()
        Dim log = Path.GetTempFileName()
        ' Each choice should append one line to the file named here, in click order.
        Environment.SetEnvironmentVariable("WINAPI_STUB_LOG", log)
        For Each choice In {form.Function_SystemClose_RadioButton, form.Function_SystemReboot_RadioButton,
                            form.Function_SystemLogOff_RadioButton, form.Function_SystemHibernate_RadioButton}
            choice.PerformClick()
            TimeUp()
        Next
        Assert.Equal({"power off", "reboot", "log off", "hibernate"}, File.ReadAllLines(log))
    End Sub

    <Fact>
    Public Sub BrowsePutsTheChosenFileInThePathField()
        Dim chosen = Path.GetTempFileName()
        ' Reads private fields of FileDialog by name to reach the dialog's own controls.
        Dim dialogField = Function(name As String) GetType(FileDialog).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form.OpenFileDialog1)
        ' Ticks keep running while the dialog blocks inside PerformClick, so the tick fills in the
        ' file name and presses the open button.
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim fileName As ComboBox = dialogField("fileNameComboBox")
                If fileName.Visible Then
                    ' Stopping first keeps the tick from firing again while the dialog closes.
                    timer.Stop()
                    fileName.Text = chosen
                    CType(dialogField("openSaveButton"), Button).PerformClick()
                End If
            End Sub
        timer.Start()
        form.Select_File_Button.PerformClick()
        Assert.Equal(chosen, form.StartSite_TextBox.Text)
    End Sub

    <Fact>
    Public Sub HelpShowsTheHelpBox()
        Dim texts = Answer(AddressOf form.Help_Button.PerformClick, Function() True, ok)
        Assert.StartsWith("本软件提供简单计时功能", Assert.Single(texts))
    End Sub

    <Fact>
    Public Sub TrayIconClickTogglesTheWindowAndTheTaskbarEntry()
        ' Calls the protected OnMouseClick by reflection, as a single left click on the tray icon.
        Dim click = Sub() GetType(NotifyIcon).GetMethod("OnMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).
                        Invoke(form.NotifyIcon1, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
        ' Minimized, the form leaves the taskbar; under Mono it then reads as Normal.
        Answer(click, Function() Not form.ShowInTaskbar)
        Assert.False(form.ShowInTaskbar)
        Answer(click, Function() form.ShowInTaskbar)
        Assert.True(form.ShowInTaskbar)
        Assert.Equal(FormWindowState.Normal, form.WindowState)
        Answer(click, Function() Not form.ShowInTaskbar)
        Assert.False(form.ShowInTaskbar)
    End Sub

    <Fact>
    Public Sub TimeFieldsTakeOnlyDigitsAndDropALeadingZero()
        ' Real key presses through the X server, as a user types them.
        Dim typeIn = Sub(key As String)
                         ' Focus() is retried on each pass of the wait until the Seconds box
                         ' really holds focus inside the active form.
                         Answer(AddressOf form.Activate, Function() form.Seconds_TextBox.Focus() AndAlso form.ContainsFocus)
                         ' Places the caret at the end, so each key adds to the current text.
                         form.Seconds_TextBox.SelectionStart = form.Seconds_TextBox.Text.Length
                         Process.Start("xdotool", "key " & key).WaitForExit()
                     End Sub
        ' A letter is rejected with a box, and the field keeps its 0.
        Assert.Equal({"请勿键入非数字字符或小数点。"}, Answer(Sub() typeIn("a"), Function() True, ok))
        Assert.Equal("0", form.Seconds_TextBox.Text)
        ' Typing 5 after the 0 must give 5 and not 05.
        Answer(Sub() typeIn("5"), Function() form.Seconds_TextBox.Text = "5")
        Assert.Equal("5", form.Seconds_TextBox.Text)
        ' Backspace removes the 5, and the empty field reads 0 again.
        Answer(Sub() typeIn("BackSpace"), Function() form.Seconds_TextBox.Text = "0")
        Assert.Equal("0", form.Seconds_TextBox.Text)
    End Sub
End Class
