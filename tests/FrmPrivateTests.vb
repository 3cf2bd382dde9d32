''' <summary>
''' Drives FrmPrivate through the start window inside Gui.Run, which gives each test fresh forms and
''' a timer that answers and records every modal window. Each test seeds a temporary %AppData% and
''' then checks how an account is found, which backups are listed, the captions shown, and a restore
''' followed by an undo.
''' </summary>
Public Class FrmPrivateTests
    <Fact>
    Sub FindsAccountByEmailAndListsBackupsWithoutLogs()
        ' Ten backups, each with a .log file beside it; the expected list holds only the backup
        ' names, so the log files must be left out of the list.
        Dim backups As String = Path.Combine(NewDataFolder(), "b58996c504c5638798eb6b511e6f49af", "DailyBackup")
        Dim expected As New List(Of String)
        For i As Integer = 10 To 19
            expected.Add("Favorite2.dat.bak." & i)
            Put(Path.Combine(backups, "Favorite2.dat.bak." & i), "backup")
            Put(Path.Combine(backups, "Favorite2.dat.bak." & i & ".log"), "log")
        Next
        Run(Sub(captions)
                ' The spaces around the address must not stop the match, and no message box may
                ' appear.
                Dim frm As FrmPrivate = OpenPrivate(" user@example.com ")
                Assert.Equal(expected, Names(frm.ListView1).OrderBy(Function(name) name))
                Assert.Empty(captions)
            End Sub)
    End Sub

    <Fact>
    Sub FindsAccountByQQNumberThroughFrmQQ()
        Put(Path.Combine(NewDataFolder(), "dc7b50de81883385a28ec3d2b0e62fd7", "DailyBackup", "Favorite2.dat.bak.1"), "backup")
        Run(Sub(captions)
                Dim frm As FrmPrivate = OpenPrivate("12345")
                Assert.Equal({"QQ号账户"}, captions)
                Assert.Equal({"Favorite2.dat.bak.1"}, Names(frm.ListView1))
            End Sub)
    End Sub

    <Fact>
    Sub FindAnswersBadEmailUnknownAccountAndMissingFolders()
        NewAccount()
        Run(Sub(captions)
                ' Four lookups in turn: an address without a dot, an unknown address, the right
                ' address with the second folder choice, and finally a new empty %AppData%; each
                ' must raise one message, in the order asserted below.
                Dim frm As FrmPrivate = OpenPrivate("user@example")
                frm.TextBox1.Text = "nobody@example.com"
                frm.Button1.PerformClick()
                frm.TextBox1.Text = "user@example.com"
                frm.ComboBox1.SelectedIndex = 1
                frm.Button1.PerformClick()
                NewDataFolder()
                frm.Button1.PerformClick()
                Assert.Equal({"Error", "账号不匹配", "请尝试更换备份文件夹", "Error"}, captions)
                Assert.Empty(frm.ListView1.Items)
            End Sub)
    End Sub

    <Fact>
    Sub RestoresBackupThenUndoes()
        Dim account As String = NewAccount()
        Run(Sub(captions)
                Dim frm As FrmPrivate = OpenPrivate("user@example.com")
                AssertRestoreThenUndo(frm.ListView1, frm.Button2, account, captions)
            End Sub)
    End Sub
End Class
