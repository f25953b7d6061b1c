Imports System.Reflection
Imports System.Threading

''' <summary>
''' Runs the program's windows on one UI thread and answers each dialog they open as a user would:
''' a timer on that thread hands the newest open modal window to the next queued answer.
''' </summary>
Friend Module Gui

    ''' <summary>What each answered dialog said: a message box's text, or another window's title.</summary>
    Friend ReadOnly Seen As New List(Of String)

    Private ReadOnly answers As New Queue(Of Action(Of Form))
    Private ReadOnly answered As New HashSet(Of Form)
    Private failure As Exception
    Private unansweredSince As Date

    Friend Sub Run(ByVal body As Action)
        failure = Nothing
        Seen.Clear()
        answers.Clear()
        answered.Clear()
        Dim ui As New Thread(
            Sub()
                Dim onError As ThreadExceptionEventHandler = Sub(s, e) failure = If(failure, e.Exception)
                AddHandler Application.ThreadException, onError
                Dim timer As New System.Windows.Forms.Timer With {.Interval = 50}
                AddHandler timer.Tick, AddressOf Tick
                timer.Start()
                Try
                    body()
                Catch ex As Exception
                    failure = If(failure, ex)
                Finally
                    timer.Dispose()
                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                        f.Dispose()
                    Next
                    RemoveHandler Application.ThreadException, onError
                End Try
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ui.Join()
        If failure IsNot Nothing Then Throw New Exception("UI thread failed: " & failure.ToString(), failure)
    End Sub

    ''' <summary>Runs action, answering the dialogs it opens in order; every answer must be used.</summary>
    Friend Sub Answering(ByVal action As Action, ByVal ParamArray dialogAnswers() As Action(Of Form))
        For Each a In dialogAnswers
            answers.Enqueue(a)
        Next
        action()
        WaitFor(Function() answers.Count = 0)
        If failure IsNot Nothing Then Throw New Exception("dialog answer failed", failure)
        Assert.True(answers.Count = 0, answers.Count & " dialog(s) expected but not shown; seen: " & String.Join(" | ", Seen))
    End Sub

    ''' <summary>Lets the UI thread handle its events until done answers True, for five seconds at most.</summary>
    Friend Sub WaitFor(ByVal done As Func(Of Boolean))
        Dim until As Date = Date.Now.AddSeconds(5)
        While Not done() AndAlso Date.Now < until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.Modal AndAlso Not answered.Contains(f))
        If dialog Is Nothing Then
            unansweredSince = Date.Now
            Return
        End If
        If answers.Count = 0 Then
            ' A dialog nobody expected: close it after a while, so the test fails instead of hanging.
            If Date.Now - unansweredSince > TimeSpan.FromSeconds(3) Then
                failure = If(failure, New Exception("unexpected dialog: " & TextOf(dialog)))
                answered.Add(dialog)
                dialog.Close()
            End If
            Return
        End If
        answered.Add(dialog)
        Seen.Add(TextOf(dialog))
        ' Answered from the message loop, not inside Tick, so the dialogs an answer opens get answered too.
        Dim answer As Action(Of Form) = answers.Dequeue()
        dialog.BeginInvoke(New Action(
            Sub()
                Try
                    answer(dialog)
                Catch ex As Exception
                    failure = If(failure, ex)
                    dialog.Close()
                End Try
            End Sub))
    End Sub

    Private Function TextOf(ByVal dialog As Form) As String
        Dim field As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        If field Is Nothing Then Return dialog.Text
        Return CStr(field.GetValue(dialog))
    End Function

    ''' <summary>An answer that clicks the button with that name or caption.</summary>
    Friend Function Press(ByVal button As String) As Action(Of Form)
        Return Sub(f) Click(f, button)
    End Function

    Friend Sub Click(ByVal parent As Control, ByVal button As String)
        Dim found As Button = Descendants(parent).OfType(Of Button).First(Function(b) b.Name = button OrElse b.Text.Replace("&", "") = button)
        found.PerformClick()
    End Sub

    Friend Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>Types text into the open label edit box of a list (Mono's, held by its item area) and presses Enter.</summary>
    Friend Sub TypeLabel(ByVal list As ListView, ByVal text As String)
        Dim items As Object = GetType(ListView).GetField("item_control", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(list)
        Dim box As TextBox = CType(items.GetType().GetField("edit_text_box", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(items), TextBox)
        box.Text = text
        Raise(box, "OnKeyDown", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Raises a control's event as its own input handling does, e.g. OnDoubleClick.</summary>
    Friend Sub Raise(ByVal target As Object, ByVal method As String, ByVal args As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {args.GetType()}, Nothing).Invoke(target, {args})
    End Sub

    ''' <summary>Starts the program's main window as the program does; answers go to the dialogs its Load opens.</summary>
    Friend Function Open(ByVal ParamArray dialogAnswers() As Action(Of Form)) As ObveRix.frmMain
        Dim main As New ObveRix.frmMain
        Answering(Sub() main.Show(), dialogAnswers)
        Return main
    End Function

End Module
