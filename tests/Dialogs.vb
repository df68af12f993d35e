''' <summary>
''' Answers the dialogs that one click opens, in turn, from a Windows Forms timer started on the
''' test's thread (shared/NOTES.md). Each answer is the text of the button to click, or
''' "button|path" to put a file name or folder path in the dialog first. Returns what the
''' message boxes said, and the title of any other dialog that no answer expected.
''' </summary>
Friend Module Dialogs

    Function Answer(ByVal click As Action, ParamArray ByVal answers As String()) As List(Of String)
        Dim pending As New Queue(Of String)(answers)
        Dim seen As New List(Of String)
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                If pending.Count = 0 Then
                    ' A dialog that no answer expects is closed, and shows in the result.
                    For Each other As Form In Application.OpenForms.Cast(Of Form).Except(before).ToList
                        If other.Visible And other.Modal Then seen.Add(If(Message(other), other.Text)) : other.DialogResult = DialogResult.Cancel
                    Next
                    Return
                End If
                Dim parts As String() = pending.Peek.Split("|"c)
                For i As Integer = Application.OpenForms.Count - 1 To 0 Step -1
                    Dim dialog As Form = Application.OpenForms(i)
                    Dim button As Button = Find(Of Button)(dialog, Function(b) b.Text = parts(0))
                    If Not dialog.Visible OrElse button Is Nothing OrElse before.Contains(dialog) Then Continue For
                    pending.Dequeue()
                    before.Add(dialog)
                    Dim said As String = Message(dialog)
                    If said IsNot Nothing Then seen.Add(said)
                    If parts.Length > 1 Then Fill(dialog, parts(1))
                    button.PerformClick()
                    Return
                Next
            End Sub
        timer.Start()
        Try
            click()
        Finally
            timer.Stop()
        End Try
        Assert.Empty(pending)
        Return seen
    End Function

    Private Sub Fill(ByVal dialog As Form, ByVal path As String)
        Dim owner As FieldInfo = dialog.GetType.GetField("owner", BindingFlags.Instance Or BindingFlags.NonPublic)
        If owner IsNot Nothing AndAlso TypeOf owner.GetValue(dialog) Is FolderBrowserDialog Then
            CType(owner.GetValue(dialog), FolderBrowserDialog).SelectedPath = path
        Else
            Find(Of ComboBox)(dialog, Function(c) c.DropDownStyle <> ComboBoxStyle.DropDownList).Text = path
        End If
    End Sub

    ''' <summary>What a message box says, or Nothing for another form.</summary>
    Private Function Message(ByVal dialog As Form) As String
        Dim text As FieldInfo = dialog.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        Return If(text Is Nothing, Nothing, CStr(text.GetValue(dialog)))
    End Function

    ''' <summary>The path of a file in stubs/, or of stubs/ itself for "".</summary>
    Function Stub(ByVal name As String) As String
        Return Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../stubs", name)).TrimEnd("/"c)
    End Function

    ''' <summary>What the stand-in tools wrote to tool-calls.log in the working folder.</summary>
    Function ToolCalls() As String
        For wait As Integer = 1 To 100
            If File.Exists("tool-calls.log") AndAlso File.ReadAllText("tool-calls.log").EndsWith(vbLf) Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return If(File.Exists("tool-calls.log"), File.ReadAllText("tool-calls.log").TrimEnd(), "")
    End Function

    Private Function Find(Of T As Control)(ByVal parent As Control, ByVal match As Func(Of T, Boolean)) As T
        For Each child As Control In parent.Controls
            If TypeOf child Is T AndAlso match(CType(child, T)) Then Return CType(child, T)
            Dim inner As T = Find(child, match)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function
End Module
