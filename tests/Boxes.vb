Imports System.Reflection

''' <summary>
''' Answers the message boxes that the form shows, as a user would.
''' </summary>
Friend Module Boxes
    ''' <summary>
    ''' Runs act, answers each message box that opens with the next of answers (the last one
    ''' repeats) and pumps events until that many boxes were answered and done() holds, or 5 s
    ''' pass. Returns the texts of the boxes.
    ''' </summary>
    Function Answer(act As Action, done As Func(Of Boolean), ParamArray answers() As DialogResult) As List(Of String)
        Dim texts As New List(Of String)
        Dim answered As New HashSet(Of Form)
        Dim textField = GetType(MessageBox).GetNestedType("MessageBoxForm", BindingFlags.NonPublic).GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In New ArrayList(Application.OpenForms)
                    If box.GetType() Is textField.DeclaringType AndAlso box.Visible AndAlso answered.Add(box) Then
                        texts.Add(textField.GetValue(box))
                        box.DialogResult = answers(Math.Min(texts.Count, answers.Length) - 1)
                    End If
                Next
            End Sub
        timer.Start()
        act()
        Dim deadline = Date.Now.AddSeconds(5)
        Do Until (done() AndAlso texts.Count >= answers.Length) OrElse Date.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        timer.Dispose()
        Return texts
    End Function
End Module
