' Lists the bookmark backup entries in a chosen backup folder under the browser's %AppData% data
' folder, and restores a selected one over Favorite2.dat. Load builds the columns, fills the
' folder choices and calls LoadFav, which sets the AppData and FavPath fields that restore and
' undo later build their paths from. Before a restore, the current Favorite2.dat is saved as
' FavBackup.dat, and Favbackupdate drops that copy once it is a day or more old. Button1 copies
' FavBackup.dat back and deletes it.
Imports System.IO
Public Class FrmPublic
    Dim FavPath As String
    Dim AppData As String
    Dim lvwColumnSorter As ListViewColumnSorter
    ''' <summary>
    ''' End stops the whole process, so closing this form also closes every other form of the
    ''' program.
    ''' </summary>
    Private Sub FrmPublic_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        End
    End Sub
    Private Sub FrmPublic_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.lvwColumnSorter = New ListViewColumnSorter()
        Me.ListView1.ListViewItemSorter = Me.lvwColumnSorter
        Dim dirs() As String = {"DailyBackup", "Backup"}
        For Each dir As String In dirs
            Me.ComboBox1.Items.Add(dir)
        Next
        ' Setting SelectedIndex raises SelectedIndexChanged before the columns exist, which skips
        ' LoadFav then. The call below loads the list once the columns are added.
        ComboBox1.SelectedIndex = 0
        Call listview()
        Call LoadFav()
    End Sub
    Private Sub LoadFav()
        ' AppData is set only here, so restore and undo use the value from the last LoadFav; if
        ' the folder is missing, FavPath keeps its previous value.
        AppData = Environment.ExpandEnvironmentVariables("%AppData%\SogouExplorer")
        If Directory.Exists(AppData) Then
            FavPath = AppData + "\" + ComboBox1.Text
            If Directory.Exists(FavPath) Then
                Call Listdirorfile(FavPath)
            Else
                Me.ListView1.Items.Clear()
                MessageBox.Show("查找不到 " + ComboBox1.Text + " 目录，请尝试更换备份目录查找。", "查找不到", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            MessageBox.Show("错误：检测不到搜狗浏览器数据文件夹，您可能已经清空了搜狗浏览器数据文件夹", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub
    Private Sub listview()
        Me.ListView1.View = View.Details
        Me.ListView1.LabelEdit = False '设置是否可以编辑label
        Me.ListView1.AllowColumnReorder = True '设置是否可以拖动列头重新排列
        Me.ListView1.FullRowSelect = True '设置是否可以选择行
        Me.ListView1.GridLines = True '设置是否显示网格线
        Me.ListView1.MultiSelect = False '设置是否可以选择多行
        Me.ListView1.Sorting = SortOrder.Ascending '设置排序的方法
        Me.ListView1.Columns.Add("文件名", 180, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("文件大小", 60, HorizontalAlignment.Left)
        Me.ListView1.Columns.Add("备份日期", 120, HorizontalAlignment.Left)
    End Sub
    Private Function Listdirorfile(ByVal path As String) As Boolean
        Try
            '第一清空
            Me.ListView1.Items.Clear()
            '设定循环中的路径，文件类型
            Dim entries() As String = System.IO.Directory.GetFileSystemEntries(path, "Fav*")
            Dim logEntries() As String = System.IO.Directory.GetFileSystemEntries(path, "Fav*.log")
            '路径循环
            Dim I As Integer
            For I = 0 To entries.Length - 1
                Dim subItems(3) As String
                '取目录下有的目录变量
                Dim dir As New IO.DirectoryInfo(entries(I))
                ' Attributes is a flag set, so its string contains "Directory" whenever that flag
                ' is on; folders get image index 0 and an empty size, files get index 1 and their
                ' byte count.
                If dir.Attributes.ToString().IndexOf("Directory") >= 0 Then
                    subItems(0) = dir.Name
                    subItems(1) = ""
                    subItems(2) = dir.CreationTime
                    Dim Lvif As New ListViewItem(subItems, 0)
                    Me.ListView1.Items.Add(Lvif)
                Else
                    Dim File As New IO.FileInfo(entries(I))
                    subItems(0) = File.Name
                    subItems(1) = File.Length
                    subItems(2) = File.CreationTime
                    Dim Lvif As New ListViewItem(subItems, 1)
                    Me.ListView1.Items.Add(Lvif)
                End If
            Next
            '移除log文件
            For j As Integer = ListView1.Items.Count - 1 To 0 Step -1
                For Each fileinf As String In logEntries
                    Dim file As New FileInfo(fileinf)
                    If ListView1.Items.Item(j).Text = file.Name Then
                        ListView1.Items.RemoveAt(j)
                        Exit For
                    End If
                Next
            Next
            Return True
        Catch ex As Exception
            ' Any failure, such as a folder that can't be read, returns False, and the list may be
            ' left half filled; LoadFav ignores the result.
            Return False
        End Try
    End Function
    Private Sub ListView1_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles ListView1.ColumnClick
        ' 重新单击同一列 
        ' 反转排序 
        If (e.Column = Me.lvwColumnSorter.SortColumn) Then
            If (Me.lvwColumnSorter.Order = SortOrder.Ascending) Then
                Me.ListView1.SetSortIcon(e.Column, SortOrder.Descending)
                Me.lvwColumnSorter.Order = SortOrder.Descending
            Else
                Me.lvwColumnSorter.Order = SortOrder.Ascending
                Me.ListView1.SetSortIcon(e.Column, SortOrder.Ascending)
            End If
        Else
            ' 设置新列的排序栏 
            Me.lvwColumnSorter.SortColumn = e.Column
            Me.lvwColumnSorter.Order = SortOrder.Ascending
            Me.ListView1.SetSortIcon(e.Column, SortOrder.Ascending)
        End If
        ' 用新的排序栏排序 
        Me.ListView1.Sort()
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' The menu is attached only once a row has been selected, so right-clicking before any
        ' selection shows nothing; it stays attached afterwards.
        If ListView1.SelectedItems.Count > 0 Then
            Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        End If
    End Sub
    Private Sub 还原ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 还原ToolStripMenuItem.Click
        If ListView1.SelectedItems.Count > 0 Then
            ' Restore is refused while FrmStart.isrun() returns True.
            If FrmStart.isrun() = False Then
                Dim fav As String = ListView1.SelectedItems(0).Text
                ' The file name is the first column's text, joined to the folder chosen at the
                ' last LoadFav.
                Dim favfrom As String = FavPath + "\" + fav
                Dim favtoback As String = AppData + "\FavBackup.dat"
                Dim favto As String = AppData + "\Favorite2.dat"
                ' When Favorite2.dat does not exist, no safety copy is made, so the undo button
                ' has nothing to restore. A new copy's access time is set to now, as Favbackupdate
                ' dates the copy by it and Mono's File.Copy keeps Favorite2.dat's.
                If File.Exists(favto) = True Then
                    If File.Exists(favtoback) = False Then
                        File.Copy(favto, favtoback, False)
                        File.SetLastAccessTime(favtoback, Now)
                    Else
                        ' A safety copy made today is kept, so it still holds the bookmarks from
                        ' before the first restore of the day.
                        Call Favbackupdate()
                        If File.Exists(favtoback) = False Then
                            File.Copy(favto, favtoback, False)
                            File.SetLastAccessTime(favtoback, Now)
                        End If
                    End If
                End If
                Try
                    ' The overwrite flag replaces the live bookmarks file; a failure such as a
                    ' locked file is shown and leaves the safety copy in place.
                    File.Copy(favfrom, favto, True)
                    MessageBox.Show("成功将 " + fav + "备份文件恢复到搜狗浏览器内，请重启搜狗浏览器查看收藏夹。", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Catch ex As Exception
                    MessageBox.Show(ex.Message, "发生异常问题")
                End Try
            Else
                MessageBox.Show("提醒：您的搜狗浏览器正在运行中，请关闭搜狗浏览器或者结束SogouExplorer进程后再还原。", "提醒", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub
 
    Private Sub ComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox1.SelectedIndexChanged
        ' Skips the call made while Load sets SelectedIndex, before listview has added the
        ' columns.
        If Me.ListView1.Columns.Count > 0 Then Call LoadFav()
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        FrmPrivate.StartSogouExplorer()
    End Sub
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Undo uses the same running check as restore.
        If FrmStart.isrun() = False Then
            Dim favtoback As String = AppData + "\FavBackup.dat"
            Dim favto As String = AppData + "\Favorite2.dat"
            If File.Exists(favtoback) Then
                ' The safety copy is deleted after it is copied back, so a second undo reports
                ' that there is nothing to undo.
                File.Copy(favtoback, favto, True)
                File.Delete(favtoback)
                MessageBox.Show("成功撤消还原，现在搜狗浏览器收藏夹为默认状态。", "撤消还原", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("您未做还原操作，无需撤消还原。", "温馨提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Else
            MessageBox.Show("提醒：您的搜狗浏览器正在运行中，请关闭搜狗浏览器或者结束SogouExplorer进程后再撤消还原。", "提醒", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub
    Private Sub Favbackupdate()
        Dim FileName As String = AppData + "\FavBackup.dat"
        Dim fi As FileInfo = New FileInfo(FileName)
        Dim AccessTime As Date = fi.LastAccessTime
        Dim NowTime As Date = Now
        ' DateDiff with Day counts calendar-date boundaries, not 24-hour spans: an access at 23:00
        ' yesterday and now at 01:00 gives 1, so the copy is deleted. It is called only when the
        ' file exists.
        Dim datediffer As Integer = DateDiff(DateInterval.Day, AccessTime, NowTime) '这个Now和Date效果是一样的，获取本地时间
        If datediffer >= 1 Then
            File.Delete(FileName)
        End If
    End Sub
End Class
