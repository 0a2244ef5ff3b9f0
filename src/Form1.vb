' Registers a folder in the user's Documents as a trusted location for the chosen Access version,
' in the current user's registry. The Run handler maps the checked option to an Office version
' number. It then confirms in turn that the version key exists, that it has an Access subkey, and
' that no "ibs" entry is already trusted. After the user confirms, it writes Path and
' AllowSubfolders. Any runtime error jumps to one handler that shows the message.
Imports Microsoft.Win32
Public Class Form1

    Private Sub A2010_CheckedChanged(sender As Object, e As EventArgs) Handles A2010.CheckedChanged

    End Sub

    Private Sub cmdQuit_Click(sender As Object, e As EventArgs) Handles cmdQuit.Click
        If MsgBox("終了してもよろしいですか？", vbQuestion + vbYesNo, "確認") = vbNo Then Exit Sub
        Application.Exit()
    End Sub

    Private Sub cmdRun_Click(sender As Object, e As EventArgs) Handles cmdRun.Click
        On Error GoTo E001
        Dim aVer As String
        Dim OfficeKeyName, VerKeyName, TrustKeyName As String
        Dim bret As Boolean
        Dim MyDockeyName As String

        '対象バージョンの選択
        If A2010.Checked Then aVer = "14.0"
        If A2013.Checked Then aVer = "15.0"
        If A2016.Checked Then aVer = "16.0"
        'オフィスのバージョンの存在を確認
        OfficeKeyName = "Software\Microsoft\Office\"
        VerKeyName = "Software\Microsoft\Office\" & aVer & "\"
        TrustKeyName = "Software\Microsoft\Office\" & aVer & "\Access\Security\Trusted Locations\"
        ' Version names are matched exactly and case-sensitively against the subkeys under Office.
        Dim SubKey As String() = My.Computer.Registry.CurrentUser.OpenSubKey(OfficeKeyName).GetSubKeyNames()
        bret = False
        For Each verS As String In SubKey
            If (verS = aVer) Then
                bret = True
            End If
        Next
        If bret = False Then
            MsgBox("指定されたバージョンのofficeはインストールされていません。", vbExclamation, "中止")
            Exit Sub
        End If
        'Accessの存在を確認
        SubKey = My.Computer.Registry.CurrentUser.OpenSubKey(VerKeyName).GetSubKeyNames()
        bret = False
        For Each verS As String In SubKey
            ' Text comparison lets "access" or "ACCESS" count as present.
            If StrComp(verS, "Access", CompareMethod.Text) = 0 Then
                bret = True
            End If
        Next
        If bret = False Then
            MsgBox("指定されたAccessのバージョンはインストールされていません。", vbExclamation, "中止")
            Exit Sub
        End If
        'キー登録の済みの確認
        SubKey = If(My.Computer.Registry.CurrentUser.OpenSubKey(TrustKeyName)?.GetSubKeyNames(), New String() {})
        bret = False
        For Each verS As String In SubKey
            If (verS = "ibs") Then
                bret = True
            End If
        Next
        ' An existing "ibs" entry stops the run rather than overwriting its settings.
        If bret = True Then
            MsgBox("既に登録されています。", vbExclamation, "中止")
            Exit Sub
        End If
        '設定するフォルダを生成
        MyDockeyName = System.Environment.GetFolderPath(System.Environment.SpecialFolder.MyDocuments) & "\dradetec_Product\"
        If MsgBox("下記のフォルダを信頼できる場所に設定してもよろしいですか？" & vbCrLf & vbCrLf & MyDockeyName, vbQuestion + vbYesNo, "確認") = vbNo Then Exit Sub
        'レジストリーの生成
        Dim regSubKey2 As RegistryKey
        ' CreateSubKey opens the key if it exists and otherwise creates it, along with any missing
        ' parent keys.
        regSubKey2 = My.Computer.Registry.CurrentUser.CreateSubKey(TrustKeyName & "ibs\")
        'キー既存ならその値を返し、キーがなければ作成し、値を設定
        regSubKey2.SetValue("Path", MyDockeyName, RegistryValueKind.ExpandString)
        regSubKey2.Close()

        Dim regSubKey3 As RegistryKey
        regSubKey3 = My.Computer.Registry.CurrentUser.CreateSubKey(TrustKeyName & "ibs\")
        'キー既存ならその値を返し、キーがなければ作成し、値を設定
        regSubKey3.SetValue("AllowSubfolders", 1, RegistryValueKind.DWord)
        regSubKey3.Close()

        MsgBox("信頼できる場所の設定が成功しました。" & vbCrLf & vbCrLf & MyDockeyName, vbInformation, "完了")

        Exit Sub
' Values already written before an error stay in the registry.
E001:
        MsgBox(Err.Description, vbExclamation, "中止")
    End Sub

    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The link covers the first 30 characters of the label, and its data is the address opened
        ' on click.
        lblLink1.Links.Add(0, 30, "https://www.dradetec.com")

        'Linkのクリック終了後に移動したかどうか
        lblLink1.LinkVisited = True
    End Sub

    Private Sub lblLink1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lblLink1.LinkClicked
        Process.Start(lblLink1.Links(0).LinkData.ToString())
    End Sub
End Class
