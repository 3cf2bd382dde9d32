' Lets the user list the backup files that SogouExplorer keeps for one account, copy a chosen one
' over that account's Favorite2.dat, and undo that copy. Button1 sets MD5Txt from the text box.
' check turns MD5Txt into FavPath0 (the account folder) and FavPath (its DailyBackup or Backup
' subfolder), then listdirorfile fills ListView1 from FavPath. The restore menu item and Button2
' reuse both paths from the last check, and neither acts while FrmStart.isrun is True. Before a
' restore, FavBackup.dat is kept as the undo copy, and FavBackupDate deletes it once it is a
' calendar day or more old.
Imports System.IO
Imports Microsoft.Win32

Public Class FrmPrivate
    ''' <summary>
    ''' Installed as ListView1's item sorter in Load; ColumnClick changes its SortColumn and Order
    ''' and then calls Sort.
    ''' </summary>
    Private lvwColumnSorter As ListViewColumnSorter
    ''' <summary>
    ''' Account text passed to creatMD5 by check; only the e-mail branch of Button1 assigns it here.
    ''' </summary>
    Public MD5Txt As String
    ''' <summary>
    ''' Backup subfolder whose entries are listed and from which a selected file is restored; set by
    ''' check.
    ''' </summary>
    Private FavPath As String
    ''' <summary>
    ''' Account folder holding Favorite2.dat and FavBackup.dat; set by check even when the folder is
    ''' then found missing.
    ''' </summary>
    Private FavPath0 As String
    ''' <summary>
    ''' End stops the whole process, so closing this form quits the program.
    ''' </summary>
    Private Sub FrmPrivate_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
    Private Sub FrmPrivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Create an instance of a ListView column sorter and assign it 
        ' to the ListView controls ListViewItemSorter property.
        lvwColumnSorter = New ListViewColumnSorter()
        Me.ListView1.ListViewItemSorter = lvwColumnSorter

        ' These are folder names that check appends to the account path; index 0 makes DailyBackup
        ' the default choice.
        Dim strings() As String = {"DailyBackup", "Backup"}
        For Each i As String In strings
            Me.ComboBox1.Items.Add(i)
        Next
        Me.ComboBox1.SelectedIndex = 0
        Call listview()
    End Sub
    Private Sub listview()
        Me.ListView1.View = View.Details
        Me.ListView1.LabelEdit = False
        Me.ListView1.AllowColumnReorder = True
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.MultiSelect = False
        Me.ListView1.Sorting = SortOrder.Ascending
        ' Column order matches arr(0..2) in listdirorfile: name, size, date.
        Me.ListView1.Columns.Add("文件名", 200, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("文件大小", 100, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("备份日期", 150, HorizontalAlignment.Left)
    End Sub
    Private Function listdirorfile(ByVal path As String) As Boolean
        Try
            Me.ListView1.Items.Clear()
            ' "Fav*" matches folders and files alike, logs included; the second query collects the
            ' .log names so the loop below can drop them from the list.
            Dim dir() As String = Directory.GetFileSystemEntries(path, "Fav*")
            Dim log() As String = Directory.GetFileSystemEntries(path, "Fav*.log")

            For i As Integer = 0 To dir.Length - 1
                Dim arr(3) As String
                Dim di As New DirectoryInfo(dir(i))
                ' The Attributes text is searched for "Directory". Folders get image 0 and an
                ' empty size column. Files get image 1 and their length in bytes.
                If di.Attributes.ToString.IndexOf("Directory") >= 0 Then
                    arr(0) = di.Name
                    arr(1) = ""
                    arr(2) = di.CreationTime
                    Dim lt As New ListViewItem(arr, 0)
                    Me.ListView1.Items.Add(lt)
                Else
                    Dim fil As New FileInfo(dir(i))
                    arr(0) = fil.Name
                    arr(1) = fil.Length
                    arr(2) = fil.CreationTime
                    Dim lt As New ListViewItem(arr, 1)
                    Me.ListView1.Items.Add(lt)
                End If
            Next
            '排除Favorite2.dat.bak.Year-Month-Day-HH-mm-ss.log日志文件
            ' Walking i downward means RemoveAt(i) only shifts items that have already been checked.
            For i As Integer = ListView1.Items.Count - 1 To 0 Step -1
                For Each f As String In log
                    Dim fil As New FileInfo(f)
                    ' Rows are matched to log files by exact file name only.
                    If ListView1.Items(i).Text = fil.Name Then
                        ListView1.Items.RemoveAt(i)
                        Exit For
                    End If
                Next
            Next
            Return True
        Catch ex As ArgumentOutOfRangeException
            Debug.Print(ex.Message)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "浏览文件夹")
            Return False
        End Try
    End Function
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Text of 5 to 12 digits takes this branch. check then reads MD5Txt as it stands after the
        ' FrmQQ dialog closes, because this branch does not assign it.
        If match(Me.TextBox1.Text) = True Then
            FrmQQ.ShowDialog()
            check()
        Else
            MD5Txt = Me.TextBox1.Text.Trim()
            If IsValidEmail(MD5Txt) Then
                check()
            Else
                MessageBox.Show("错误：您输入的邮箱地址（浏览器账户名）有错误，请重新输入。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If
    End Sub
    Private Sub check()
        ' An empty name disposes the form and restarts the application instead of looking up
        ' folders.
        Dim md5Name As String = FavoritesRecovery.MD5.creatMD5(MD5Txt)
        If md5Name = "" Then
            Me.Dispose()
            Me.RestartMe()
        End If
        Dim sogouexplorer As String = System.Environment.ExpandEnvironmentVariables("%AppData%\SogouExplorer")
        If Not Directory.Exists(sogouexplorer) Then
            MessageBox.Show("查找不到搜狗浏览器数据文件夹，可能您已经删除搜狗浏览器数据文件。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        FavPath0 = sogouexplorer & "\" & md5Name
        If Directory.Exists(FavPath0) Then
            ' Uses ComboBox1.Text at click time. Changing the combo has no effect until Button1 is
            ' clicked again.
            FavPath = sogouexplorer & "\" & md5Name & "\" & ComboBox1.Text
            If Directory.Exists(FavPath) Then
                Call listdirorfile(FavPath)
            Else
                Me.ListView1.Items.Clear()
                MessageBox.Show("查找不到 " & ComboBox1.Text & " 备份文件夹，请更换备份文件试试。", "请尝试更换备份文件夹", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            MessageBox.Show("查找不到当前账号：" & Me.MD5Txt & " 相对应的个人数据文件夹，可能您记错账号了，请试试其它账号。", "账号不匹配", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Function IsValidEmail(ByVal strIn As String) As Boolean
        Return System.Text.RegularExpressions.Regex.IsMatch(strIn, "^([\w-\.]+)@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,4}|[0-9]{1,3})(\]?)$")
    End Function
    ''' <summary>
    ''' No return type is declared, so the Boolean comes back as Object. The anchors make the match
    ''' all or nothing: "12345" passes, while "1234" and "12345a" give an empty Value.
    ''' </summary>
    Function match(ByVal va As String)
        Dim r As System.Text.RegularExpressions.Regex = New System.Text.RegularExpressions.Regex("^\d{5,12}$")
        Dim m As System.Text.RegularExpressions.Match = r.Match(va)
        If m.Value <> String.Empty Then
            Return True
        Else
            Return False
        End If
    End Function
    Private Sub ListView1_ColumnClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' Determine whether the column is the same as the last column clicked.
        If e.Column = lvwColumnSorter.SortColumn Then
            ' Reverse the current sort direction for this column.
            If lvwColumnSorter.Order = SortOrder.Ascending Then
                ListViewExtensions.SetSortIcon(ListView1, e.Column, System.Windows.Forms.SortOrder.Descending)
                lvwColumnSorter.Order = SortOrder.Descending
            Else
                lvwColumnSorter.Order = SortOrder.Ascending
                ListViewExtensions.SetSortIcon(ListView1, e.Column, System.Windows.Forms.SortOrder.Ascending)
            End If
        Else
            ' Set the column number that is to be sorted; default to ascending.
            lvwColumnSorter.SortColumn = e.Column
            lvwColumnSorter.Order = SortOrder.Ascending
            ListViewExtensions.SetSortIcon(ListView1, e.Column, System.Windows.Forms.SortOrder.Ascending)
        End If
        ' Perform the sort with these new sort options.
        Me.ListView1.Sort()
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The menu is attached only once a row is selected, and stays attached after the selection
        ' clears.
        If Me.ListView1.SelectedItems.Count > 0 Then
            Me.ListView1.ContextMenuStrip = ContextMenuStrip1
        End If
    End Sub
    Private Sub 还原ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 还原ToolStripMenuItem.Click
        If Me.ListView1.SelectedItems.Count > 0 Then
            If FrmStart.isrun = False Then  '如果搜狗浏览器没有运行
                ' Only the first selected row is used; MultiSelect is off, so there is at most
                ' one.
                Dim f As String = Me.ListView1.SelectedItems(0).Text
                Dim Fav As String = FavPath & "\" & f
                Dim FavBak As String = FavPath0 & "\FavBackup.dat"
                Dim Fav2 As String = FavPath0 & "\Favorite2.dat"
                ' An undo copy is made only when Favorite2.dat exists. An existing FavBackup.dat
                ' made today is kept, so after two restores on one day the undo still brings back
                ' the bookmarks from before the first one. A new copy's access time is set to now,
                ' as FavBackupDate dates the copy by it and Mono's File.Copy keeps Favorite2.dat's.
                If File.Exists(Fav2) Then
                    If Not File.Exists(FavBak) Then
                        File.Copy(Fav2, FavBak, False)
                        File.SetLastAccessTime(FavBak, Now)
                    Else
                        ' FavBackupDate deletes a FavBackup.dat made on an earlier calendar day,
                        ' and the check below then replaces it with a fresh copy.
                        Call FavBackupDate()
                        If Not File.Exists(FavBak) Then
                            File.Copy(Fav2, FavBak, False)
                            File.SetLastAccessTime(FavBak, Now)
                        End If
                    End If

                End If
                Try
                    ' Overwrites Favorite2.dat; any copy failure is reported in a message box
                    ' instead of propagating.
                    File.Copy(Fav, Fav2, True)
                    MessageBox.Show("成功将 " & f & "备份文件恢复到搜狗浏览器内，请重启搜狗浏览器（登录账户状态下）查看收藏夹。", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "发生异常问题")
                End Try
            Else
                MessageBox.Show("提醒：您的搜狗浏览器正在运行中，请关闭搜狗浏览器或者结束SogouExplorer进程后再还原。", "提醒", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        StartSogouExplorer()
    End Sub
    Sub StartSogouExplorer()
        ' The install folder is taken from the key's default value, and the executable name is
        ' appended to it.
        Dim str As String = CStr(Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\SogouExplorer\", "", ""))
        Dim SogouExplorer As String = str & "\sogouexplorer.exe"
        If System.IO.File.Exists(SogouExplorer) Then
            System.Diagnostics.Process.Start(SogouExplorer)
        Else
            MessageBox.Show("错误:检测不到搜狗浏览器程序，请重新安装搜狗浏览器。", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If FrmStart.isrun = False Then  '如果搜狗浏览器没有运行
            Dim FavBak As String = FavPath0 & "\FavBackup.dat"
            Dim Fav2 As String = FavPath0 & "\Favorite2.dat"
            If File.Exists(FavBak) Then
                ' The undo copy is deleted after it is restored, so a second undo reports that
                ' there is nothing to undo.
                File.Copy(FavBak, Fav2, True)
                File.Delete(FavBak)
                MessageBox.Show("成功撤消还原，现在搜狗浏览器收藏夹为默认状态。", "撤消还原", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("您未做还原操作，无需撤消还原。", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("提醒：您的搜狗浏览器正在运行中，请关闭搜狗浏览器或者结束SogouExplorer进程后再撤消还原。", "提醒", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    ''' <summary>
    ''' Age is judged by FavBackup.dat's last access time, which the restore handler sets when it
    ''' makes the copy.
    ''' </summary>
    Private Sub FavBackupDate()
        Dim FavBak As String = FavPath0 & "\FavBackup.dat"
        Dim dia As New FileInfo(FavBak)
        Dim lastAccess As Date = dia.LastAccessTime
        Dim nowTime As Date = Now
        ' DateDiff by Day counts calendar-day boundaries crossed, not 24-hour spans. A copy last
        ' accessed at 23:50 yesterday gives 1 at 00:10 today, so it is deleted.
        Dim dayDiff As Integer = DateDiff(DateInterval.Day, lastAccess, nowTime)  '获取当前系统时间与备份文件上次访问时间相隔多少天
        If dayDiff < 1 Then
            Exit Sub
        Else
            File.Delete(FavBak)
        End If
    End Sub
    ''' <summary>
    ''' Application.Restart starts a new instance, and Kill then ends this process.
    ''' </summary>
    Sub RestartMe()
        Application.ExitThread()
        Application.Exit()
        Application.Restart()
        System.Diagnostics.Process.GetCurrentProcess().Kill()
    End Sub
End Class
