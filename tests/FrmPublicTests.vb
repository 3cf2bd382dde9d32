''' <summary>
''' Drives FrmPublic, which lists the backups directly under %AppData%\SogouExplorer rather than
''' under an account's folder. The tests cover the choice of folder, sorting by a clicked column,
''' and a restore followed by an undo.
''' </summary>
Public Class FrmPublicTests
    ''' <summary>
    ''' The form is reached through the start window's second button, as a user would reach it, so
    ''' FrmStart ends up hidden.
    ''' </summary>
    Private Shared Function OpenPublic() As FrmPublic
        Forms.FrmStart.Show()
        Forms.FrmStart.Button2.PerformClick()
        Return Forms.FrmPublic
    End Function

    <Fact>
    Sub ListsSharedBackupsOfTheChosenFolder()
        Dim data As String = NewDataFolder()
        Put(Path.Combine(data, "DailyBackup", "Favorite2.dat.bak.1"), "daily")
        Put(Path.Combine(data, "DailyBackup", "Favorite2.dat.bak.1.log"), "log")
        Put(Path.Combine(data, "Backup", "Favorite2.dat.bak.2"), "backup")
        Run(Sub(captions)
                Dim frm As FrmPublic = OpenPublic()
                Assert.Equal({"Favorite2.dat.bak.1"}, Names(frm.ListView1))
                ' Choosing index 1 of ComboBox1 is expected to switch the listing from DailyBackup
                ' to Backup.
                frm.ComboBox1.SelectedIndex = 1
                Assert.Equal({"Favorite2.dat.bak.2"}, Names(frm.ListView1))
                Assert.Empty(captions)
            End Sub)
    End Sub

    <Fact>
    Sub ColumnClickSortsAndSecondClickReverses()
        ' The contents 333, 1 and 22 give sizes of 3, 1 and 2 bytes, an order that differs from
        ' the name order, so only a sort by size passes.
        Dim backups As String = Path.Combine(NewDataFolder(), "DailyBackup")
        Put(Path.Combine(backups, "FavA"), "333")
        Put(Path.Combine(backups, "FavB"), "1")
        Put(Path.Combine(backups, "FavC"), "22")
        Run(Sub(captions)
                Dim frm As FrmPublic = OpenPublic()
                ClickHeader(frm.ListView1, 1)
                Assert.Equal({"FavB", "FavC", "FavA"}, Names(frm.ListView1))
                Assert.Equal({"文件名", "文件大小 ▲", "备份日期"}, frm.ListView1.Columns.Cast(Of ColumnHeader).Select(Function(c) c.Text))
                ' A second click on the same column is expected to reverse the order and turn the
                ' header mark into ▼.
                ClickHeader(frm.ListView1, 1)
                Assert.Equal({"FavA", "FavC", "FavB"}, Names(frm.ListView1))
                Assert.Equal("文件大小 ▼", frm.ListView1.Columns(1).Text)
            End Sub)
    End Sub

    <Fact>
    Sub RestoresBackupThenUndoes()
        ' Here the live Favorite2.dat sits in the data folder itself, and undo is Button1 rather
        ' than Button2.
        Dim data As String = NewDataFolder()
        Put(Path.Combine(data, "DailyBackup", "Favorite2.dat.bak.1"), "backup")
        Put(Path.Combine(data, "Favorite2.dat"), "live")
        Run(Sub(captions)
                Dim frm As FrmPublic = OpenPublic()
                AssertRestoreThenUndo(frm.ListView1, frm.Button1, data, captions)
            End Sub)
    End Sub
End Class
