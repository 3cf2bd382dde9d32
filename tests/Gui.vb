<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test's windows as the program joins them. Each test runs on a new thread, so the forms'
''' default instances (My.Forms) are new. A timer answers each modal window that opens (a
''' MessageBox or FrmQQ) with its accept button, or closes it, and records its caption.
''' </summary>
Module Gui
    ReadOnly Property Forms As FavoritesRecovery.My.MyProject.MyForms
        Get
            Return FavoritesRecovery.My.MyProject.Forms
        End Get
    End Property

    Sub Run(ByVal body As Action(Of List(Of String)))
        Dim failure As Exception = Nothing
        Dim thread As New Threading.Thread(
            Sub()
                Dim captions As New List(Of String)
                Using timer As New Timer With {.Interval = 100}
                    AddHandler timer.Tick, Sub() Answer(captions)
                    timer.Start()
                    Try
                        body(captions)
                    Catch ex As Exception
                        failure = ex
                    End Try
                End Using
            End Sub)
        thread.SetApartmentState(Threading.ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Answer(ByVal captions As List(Of String))
        For Each window As Form In Application.OpenForms.Cast(Of Form).ToArray()
            If window.Modal AndAlso window.Visible Then
                captions.Add(window.Text)
                If window.AcceptButton IsNot Nothing Then
                    window.AcceptButton.PerformClick()
                Else
                    window.Close()
                End If
            End If
        Next
    End Sub

    ''' <summary>Points %AppData% at a new empty folder and returns its SogouExplorer folder.</summary>
    Function NewDataFolder() As String
        Dim appData As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Environment.SetEnvironmentVariable("AppData", appData)
        Return Path.Combine(appData, "SogouExplorer")
    End Function

    ''' <summary>
    ''' Makes the data folder of the account user@example.com, whose DailyBackup holds one backup
    ''' ("backup") beside its Favorite2.dat ("live"), and returns that folder.
    ''' </summary>
    Function NewAccount() As String
        Dim account As String = Path.Combine(NewDataFolder(), "b58996c504c5638798eb6b511e6f49af")
        Put(Path.Combine(account, "DailyBackup", "Favorite2.dat.bak.1"), "backup")
        Put(Path.Combine(account, "Favorite2.dat"), "live")
        Return account
    End Function

    Sub Put(ByVal file As String, ByVal text As String)
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, text)
    End Sub

    Function Names(ByVal list As ListView) As String()
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).ToArray()
    End Function

    ''' <summary>Opens FrmPrivate from the start window and finds the account's backups.</summary>
    Function OpenPrivate(ByVal account As String) As FrmPrivate
        Forms.FrmStart.Show()
        Forms.FrmStart.Button1.PerformClick()
        Forms.FrmPrivate.TextBox1.Text = account
        Forms.FrmPrivate.Button1.PerformClick()
        Return Forms.FrmPrivate
    End Function

    ''' <summary>Clicks a column header of the list.</summary>
    Sub ClickHeader(ByVal list As ListView, ByVal column As Integer)
        GetType(ListView).GetMethod("OnColumnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(list, {New ColumnClickEventArgs(column)})
    End Sub

    ''' <summary>Selects the list's first backup and clicks 还原 in its context menu.</summary>
    Sub RestoreFirst(ByVal list As ListView)
        list.Items(0).Selected = True
        list.ContextMenuStrip.Items(0).PerformClick()
    End Sub

    ''' <summary>
    ''' Restores the list's first backup, whose content is "backup", twice over Favorite2.dat
    ''' ("live", last read yesterday) in the folder, then clicks undo twice.
    ''' </summary>
    Sub AssertRestoreThenUndo(ByVal list As ListView, ByVal undo As Button, ByVal folder As String, ByVal captions As List(Of String))
        Dim live As String = Path.Combine(folder, "Favorite2.dat")
        Dim saved As String = Path.Combine(folder, "FavBackup.dat")
        IO.File.SetLastAccessTime(live, Date.Now.AddDays(-1))
        RestoreFirst(list)
        RestoreFirst(list)
        Assert.Equal("backup", IO.File.ReadAllText(live))
        Assert.Equal("live", IO.File.ReadAllText(saved))
        undo.PerformClick()
        Assert.Equal("live", IO.File.ReadAllText(live))
        Assert.False(IO.File.Exists(saved))
        undo.PerformClick()
        Assert.Equal({"Success", "Success", "撤消还原", "温馨提示"}, captions)
    End Sub
End Module
