' Drives the real Form1 under X (xvfb-run); message boxes are answered by a timer.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class Form1Tests

    ' Clicks the button and answers each message box that the click opens, in turn, with the given
    ' results (OK once they run out); returns each box's caption and message, "caption: message".
    Private Shared Function Answer(button As Control, ParamArray results() As DialogResult) As List(Of String)
        Dim seen As New List(Of String)
        Dim answered As New List(Of Form)
        Dim timer As New Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form)().ToList()
                    If box.GetType().Name <> "MessageBoxForm" OrElse answered.Contains(box) Then Continue For
                    answered.Add(box)
                    seen.Add(box.Text & ": " & box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box))
                    box.DialogResult = If(seen.Count <= results.Length, results(seen.Count - 1), DialogResult.OK)
                Next
            End Sub
        timer.Start()
        DirectCast(button, Button).PerformClick()
        timer.Dispose()
        Return seen
    End Function

    Private Shared Function Find(form As Form, name As String) As Control
        Return form.Controls.Find(name, True).Single()
    End Function

    <Fact>
    Public Sub QuitAsksFirstNoKeepsTheWindowYesEndsTheApplication()
        Dim form As AccessTrust.Form1 = Nothing
        Dim seen As New List(Of String)
        Dim openAfterNo As Boolean
        ' Application.Exit ends its thread's message loop for good, so the form runs, as in the program,
        ' in Application.Run on a thread of its own.
        Dim thread As New Threading.Thread(
            Sub()
                form = New AccessTrust.Form1()
                AddHandler form.Shown,
                    Sub()
                        seen.AddRange(Answer(Find(form, "cmdQuit"), DialogResult.No))
                        openAfterNo = form.Visible
                        seen.AddRange(Answer(Find(form, "cmdQuit"), DialogResult.Yes))
                    End Sub
                Application.Run(form)
            End Sub) With {.IsBackground = True}
        thread.Start()
        Assert.True(thread.Join(10000))
        Assert.Equal({"確認: 終了してもよろしいですか？", "確認: 終了してもよろしいですか？"}, seen)
        Assert.True(openAfterNo)
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub LoadPointsTheLinkAtTheSite()
        Using form As New AccessTrust.Form1()
            form.Show()
            Dim link = DirectCast(Find(form, "lblLink1"), LinkLabel)
            Assert.Equal("https://www.dradetec.com", link.Links(0).LinkData)
        End Using
    End Sub
End Class
