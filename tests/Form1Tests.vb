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

    ' Lays, in place of any that an earlier test laid, the keys that an installed Office leaves under
    ' HKCU\Software\Microsoft\Office; Mono keeps them under HOME, which the README's test command makes new.
    Private Shared Sub LayOffice(ParamArray keys() As String)
        Assert.StartsWith(IO.Path.GetTempPath(), Environment.GetEnvironmentVariable("HOME"))
        Registry.CurrentUser.DeleteSubKeyTree("Software\Microsoft\Office", False)
        ' Mono remembers each key it opened, by folder, even once deleted: forget them, so Form1 opens only what is laid.
        DirectCast(GetType(Registry).Assembly.GetType("Microsoft.Win32.KeyHandler").GetField("dir_to_handler", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), Collections.Hashtable).Clear()
        For Each key In keys
            Registry.CurrentUser.CreateSubKey("Software\Microsoft\Office\" & key).Close()
        Next
    End Sub

    Private Const TrustedLocations = "Software\Microsoft\Office\16.0\Access\Security\Trusted Locations\"

    ' Where Access has no Trusted Locations key yet, Run creates it with ibs.
    <Theory>
    <InlineData("16.0\Access\Security\Trusted Locations")>
    <InlineData("16.0\Access")>
    Public Sub RunRegistersTheFolderOnYesOnlyAndOnlyOnce(key As String)
        LayOffice(key)
        Dim folder = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments) & "\dradetec_Product\"
        Dim question = "確認: 下記のフォルダを信頼できる場所に設定してもよろしいですか？" & vbCrLf & vbCrLf & folder
        Using form As New AccessTrust.Form1()
            form.Show()
            DirectCast(Find(form, "A2016"), RadioButton).Checked = True
            Assert.Equal({question}, Answer(Find(form, "cmdRun"), DialogResult.No))
            Assert.Null(Registry.CurrentUser.OpenSubKey(TrustedLocations & "ibs"))

            Assert.Equal({question, "完了: 信頼できる場所の設定が成功しました。" & vbCrLf & vbCrLf & folder},
                         Answer(Find(form, "cmdRun"), DialogResult.Yes))
            Using ibs = Registry.CurrentUser.OpenSubKey(TrustedLocations & "ibs")
                Assert.Equal(folder, ibs.GetValue("Path"))
                Assert.Equal(RegistryValueKind.ExpandString, ibs.GetValueKind("Path"))
                Assert.Equal(1, ibs.GetValue("AllowSubfolders"))
                Assert.Equal(RegistryValueKind.DWord, ibs.GetValueKind("AllowSubfolders"))
            End Using

            Assert.Equal({"中止: 既に登録されています。"}, Answer(Find(form, "cmdRun")))
        End Using
    End Sub

    ' With no Office key at all, OpenSubKey's Nothing ends in E001, which shows Mono's message for it.
    <Theory>
    <InlineData("15.0\Access\Security\Trusted Locations", "指定されたバージョンのofficeはインストールされていません。")>
    <InlineData("16.0\Word", "指定されたAccessのバージョンはインストールされていません。")>
    <InlineData(Nothing, "Object reference not set to an instance of an object")>
    Public Sub RunStopsWithoutTheChosenOfficeOrAccess(key As String, message As String)
        If key Is Nothing Then LayOffice() Else LayOffice(key)
        Using form As New AccessTrust.Form1()
            form.Show()
            DirectCast(Find(form, "A2016"), RadioButton).Checked = True
            Assert.Equal({"中止: " & message}, Answer(Find(form, "cmdRun")))
        End Using
    End Sub
End Class
