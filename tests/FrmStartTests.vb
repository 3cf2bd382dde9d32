''' <summary>
''' Checks that the start window opens both backup windows. Also checks that restore and undo are
''' refused while a SogouExplorer process runs, the condition FrmStart.isrun tests.
''' </summary>
Public Class FrmStartTests
    <Fact>
    Sub StartWindowOpensEachWindow()
        ' A backup in the shared folder shows that FrmPublic fills its list as soon as it opens.
        Put(Path.Combine(NewDataFolder(), "DailyBackup", "Favorite2.dat.bak.1"), "shared")
        Run(Sub(captions)
                Dim start As FrmStart = Forms.FrmStart
                start.Show()
                start.Button1.PerformClick()
                Assert.True(Forms.FrmPrivate.Visible)
                Assert.False(start.Visible)
                start.Show()
                start.Button2.PerformClick()
                Assert.True(Forms.FrmPublic.Visible)
                Assert.Equal({"Favorite2.dat.bak.1"}, Names(Forms.FrmPublic.ListView1))
                Assert.Empty(captions)
            End Sub)
    End Sub

    <Fact>
    Sub BrowserStartsFromRegistryAndRefusesRestoreAndUndoWhileItRuns()
        Dim account As String = NewAccount()
        Put(Path.Combine(account, "FavBackup.dat"), "older")
        Run(Sub(captions)
                Dim frm As FrmPrivate = OpenPrivate("user@example.com")
                ' Button3 is expected to start SogouExplorer; the loop waits up to 50 × 100 ms,
                ' about five seconds, for the process to appear.
                frm.Button3.PerformClick()
                Dim browser As Process = Nothing
                For i As Integer = 1 To 50
                    browser = Process.GetProcessesByName("SogouExplorer").FirstOrDefault()
                    If browser IsNot Nothing Then Exit For
                    Threading.Thread.Sleep(100)
                Next
                Assert.NotNull(browser)
                Try
                    RestoreFirst(frm.ListView1)
                    frm.Button2.PerformClick()
                    ' Each refused action shows only a 提醒 notice and leaves both Favorite2.dat and
                    ' FavBackup.dat unchanged.
                    Assert.Equal({"提醒", "提醒"}, captions)
                    Assert.Equal("live", File.ReadAllText(Path.Combine(account, "Favorite2.dat")))
                    Assert.Equal("older", File.ReadAllText(Path.Combine(account, "FavBackup.dat")))
                Finally
                    ' The browser is killed in Finally so that a failed assertion still ends it,
                    ' and later tests do not find isrun true.
                    Process.GetProcessById(browser.Id).Kill()
                End Try
            End Sub)
    End Sub
End Class
