Imports System.Xml
Imports System.Data.OleDb
Imports System.IO
Imports System.Threading
Partial Public Class Frmrss
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Process.Start hands the search page address to the system's default handler, and nothing
    ''' waits on it.
    ''' </summary>
    Private Sub SearchToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SearchToolStripMenuItem.Click
        System.Diagnostics.Process.Start("http://www.rssvendor.example/doudourss/research.aspx")
    End Sub

    ''' <summary>
    ''' Manual update check. It fetches update.xml into tempfolder and loads it into the shared
    ''' updatedataset. chkupdatemethod then deletes the rows for files that are already current. If
    ''' file rows remain, it asks the user, then closes the form, starts Autoupdate.exe and exits.
    ''' Unlike loadupdate, each outcome here gets a message box.
    ''' </summary>
    Private Sub 在线升级UToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 在线升级UToolStripMenuItem.Click
        Dim updatexmlpath As String = ""
        ' ReadXml adds to whatever the DataSet already holds, so the rows from the last check are
        ' cleared first.
        updatedataset.Clear()
        Try
            '去取服务器端的更新文件，并放到程序目录文件夹中。
            If Not My.Computer.FileSystem.DirectoryExists(tempfolder) Then '检查该路径是否存在,不存在就创建 
                My.Computer.FileSystem.CreateDirectory(tempfolder)
            End If
            ' DownloadFile without an overwrite argument throws when the target exists, so the old
            ' copy is deleted first.
            If chkexsitfile(tempfolder & "\update.xml") = True Then
                My.Computer.FileSystem.DeleteFile(tempfolder & "\update.xml")
            End If

            ' IsAvailable only reports that some network is up; an unreachable server makes
            ' DownloadFile throw into the Catch.
            If My.Computer.Network.IsAvailable Then
                My.Computer.Network.DownloadFile("http://www.rssvendor.example/doudourss/update/update.xml", tempfolder & "\update.xml")
            Else
                MessageBox.Show("连接服务器失败,请检查网络是否连通，然后重试！", "网络不通", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
                Exit Sub
            End If
            updatexmlpath = tempfolder & "\update.xml"
            updatedataset.ReadXml(updatexmlpath)

            If updatedataset.Tables(0).Rows.Count <= 0 Or updatedataset Is Nothing Then
                MessageBox.Show("检查可更新版本失败！", "信息提示", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Exit Sub
            End If
            chkupdatemethod()

            If updatedataset.Tables("file").Rows.Count = 0 Then
                MessageBox.Show("您目前的版本已经是最新版！", "信息提示", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                Exit Sub
            End If

            ' curversion is also written by chkupdatemethod and getcurversion. It ends as the
            ' listed version of the last kept row that has a version and whose target exists;
            ' otherwise it holds the last value assigned.
            If MessageBox.Show("本软件已有最新版，您要将本软件更新到：" & curversion.ToString & "版吗?", "信息提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.Close()
                Dim updateexepath As String = Application.StartupPath & "\Autoupdate.exe"
                System.Diagnostics.Process.Start(updateexepath)
                Application.Exit()
            Else
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("您目前的版本已经是最新版！", "信息提示", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Each file row whose target exists is compared by version when it lists one, and by last
    ''' write time otherwise. A current row is deleted and the scan restarts by recursion. Each kept
    ''' row adds its filelength to alldownloadbyte. Example: row A matches the installed version and
    ''' row B is missing at 500 bytes; the first pass deletes A, the restart counts only B, and the
    ''' total is 500.
    ''' </summary>
    Private Sub chkupdatemethod()
        ' Reset on every restart; otherwise lengths counted before a deletion would be added
        ' twice.
        alldownloadbyte = 0
        Try
            For i As Integer = 0 To updatedataset.Tables(0).Rows.Count - 1
                ' StartupPath has no trailing separator, so each target must begin with one.
                If chkexsitfile(Application.StartupPath & updatedataset.Tables("file").Rows(i).Item("target")) Then
                    ' IIf evaluates both branches; a DBNull version becomes an empty string, and
                    ' the row goes to the date test.
                    If IIf(Not IsDBNull(updatedataset.Tables("file").Rows(i).Item("version")), updatedataset.Tables("file").Rows(i).Item("version"), "") <> "" Then
                        If getcurversion(Application.StartupPath & updatedataset.Tables("file").Rows(i).Item("target")) = updatedataset.Tables("file").Rows(i).Item("version") Then
                            updatedataset.Tables("file").Rows(i).Delete()
                            ' Exit Sub abandons the outer loop, whose indexes no longer fit the
                            ' rows after the deletion.
                            chkupdatemethod()
                            Exit Sub
                        Else
                            curversion = updatedataset.Tables("file").Rows(i).Item("version")
                            alldownloadbyte = alldownloadbyte + updatedataset.Tables("file").Rows(i).Item("filelength")
                        End If
                    Else
                        ' A file written at or after the listed lastmodifydate counts as current;
                        ' CDate parses that text in the current culture.
                        If System.IO.File.GetLastWriteTime(Application.StartupPath & updatedataset.Tables("file").Rows(i).Item("target")) >= CDate(updatedataset.Tables("file").Rows(i).Item("lastmodifydate")) Then
                            updatedataset.Tables("file").Rows(i).Delete()
                            chkupdatemethod()
                            Exit Sub
                        Else
                            alldownloadbyte = alldownloadbyte + updatedataset.Tables("file").Rows(i).Item("filelength")
                        End If
                    End If
                Else
                    alldownloadbyte = alldownloadbyte + updatedataset.Tables("file").Rows(i).Item("filelength")
                End If

            Next
        Catch ex As Exception

        End Try
    End Sub
    Private Function chkexsitfile(ByVal filename As String) As Boolean
        If My.Computer.FileSystem.FileExists(filename) Then
            Return True
        End If
        Return False
    End Function
    ''' <summary>
    ''' Reads FileVersion from the file's version resource and also stores it in the shared
    ''' curversion. Any failure returns Nothing, for example ToString on the Nothing that a file
    ''' without a version gives.
    ''' </summary>
    Private Function getcurversion(ByVal filepath As String) As String
        Try
            curversion = System.Diagnostics.FileVersionInfo.GetVersionInfo(filepath).FileVersion.ToString()
            Return curversion
        Catch ex As Exception
            Return Nothing
        End Try

    End Function

    ''' <summary>
    ''' Shows the settings form modally and centred, without a taskbar button; the two handlers
    ''' below do the same.
    ''' </summary>
    Private Sub 设置SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置SToolStripMenuItem.Click
        Dim frmset As New Frmset
        frmset.ShowInTaskbar = False
        frmset.StartPosition = FormStartPosition.CenterScreen
        frmset.ShowDialog()
    End Sub

    ''' <summary>
    ''' The same check as the menu handler, but quiet. No network, an empty manifest, nothing to
    ''' update, or any exception ends it with no message; only a pending update brings up the
    ''' question.
    ''' </summary>
    Private Sub loadupdate()
        Dim updatexmlpath As String = ""
        updatedataset.Clear()
        Try
            '去取服务器端的更新文件，并放到程序目录文件夹中。
            If Not My.Computer.FileSystem.DirectoryExists(tempfolder) Then '检查该路径是否存在,不存在就创建 
                My.Computer.FileSystem.CreateDirectory(tempfolder)
            End If

            If chkexsitfile(tempfolder & "\update.xml") = True Then
                My.Computer.FileSystem.DeleteFile(tempfolder & "\update.xml")
            End If


            If My.Computer.Network.IsAvailable Then
                My.Computer.Network.DownloadFile("http://www.rssvendor.example/doudourss/update/update.xml", tempfolder & "\update.xml")
            Else
                Exit Sub
            End If
            updatexmlpath = tempfolder & "\update.xml"
            updatedataset.ReadXml(updatexmlpath)

            If updatedataset.Tables(0).Rows.Count <= 0 Or updatedataset Is Nothing Then
                Exit Sub
            End If
            chkupdatemethod()

            If updatedataset.Tables("file").Rows.Count = 0 Then
                Exit Sub
            End If

            If MessageBox.Show("本软件有文件需要更新，为确保系统拥有最新功能，建议您及时更新！" & Environment.NewLine & "您确信要更新吗？", "信息提示", System.Windows.Forms.MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Me.Close()
                Dim updateexepath As String = Application.StartupPath & "\Autoupdate.exe"
                System.Diagnostics.Process.Start(updateexepath)
                Application.Exit()
            Else
                Exit Sub
            End If
        Catch ex As Exception

        End Try

    End Sub

   
    Private Sub ToolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton5.Click
        Dim frmset As New Frmset
        frmset.ShowInTaskbar = False
        frmset.StartPosition = FormStartPosition.CenterScreen
        frmset.ShowDialog()
    End Sub
   
    Private Sub ToolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton6.Click

        System.Diagnostics.Process.Start("http://www.rssvendor.example/doudourss/help.aspx")

    End Sub

    Private Sub 设置ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 设置ToolStripMenuItem.Click
        Dim frmset As New Frmset
        frmset.ShowInTaskbar = False
        frmset.StartPosition = FormStartPosition.CenterScreen
        frmset.ShowDialog()
    End Sub

    
    ''' <summary>
    ''' The node's Tag holds '|' separated fields read by gets: 0 is the id, 1 the type and 3 the
    ''' parent id. So 2|频道|b.xml|1 gives pcid 1 and mid 2. With no node selected, the Tag read
    ''' throws and the Catch shows the prompt.
    ''' </summary>
    Private Sub 属性ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属性ToolStripMenuItem1.Click
        Try
            ' Set first so that pcid does not keep an earlier node's value when the read fails.
            pcid = -1
            pcid = Int(gets(TreeView1.SelectedNode.Tag, 3))
            If gets(TreeView1.SelectedNode.Tag, 1) = "频道" Then
                ' Started before the dialog so that, once the dialog sets reflash, the timer
                ' reloads the tree.
                Me.Timer1.Enabled = True
                editenable = True
                Dim frmchannelname As New channelname
                frmchannelname.mid = Int(gets(TreeView1.SelectedNode.Tag, 0))
                frmchannelname.ShowInTaskbar = False
                frmchannelname.ShowDialog()
            Else
                MessageBox.Show("请选择相应频道", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
        Catch ex As Exception
            MessageBox.Show("请选择相应频道", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try
    End Sub

    ''' <summary>
    ''' Searches all stored items by title, newest first; an empty box does nothing. Quotes are
    ''' doubled so they stay inside the SQL literal.
    ''' </summary>
    Private Sub ToolStripButton24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton24.Click
        If ToolStripTextBox1.Text.Trim <> "" Then
            Dim SQLs As String = "select * from rssitem where title like '%" & Trim(ToolStripTextBox1.Text).Replace("'", "''") & "%' order by pubdate desc"
            Dim Dss As New DataSet
            ' ExecuteSQL returns False on failure; leaving before Clear keeps the previous list on
            ' screen.
            If Not ExecuteSQL(SQLs, "item", Dss) Then Exit Sub
            Dim ii As Integer = 0
            ListView1.Items.Clear()
            For Each dr As DataRow In Dss.Tables(0).Rows
                Dim Litems As New ListViewItem
                ' Column 0 is the running row number, followed by title, author and date.
                Litems.SubItems(0).Text = ii.ToString
                Litems.SubItems.Add(Trim(dr("title").ToString))
                Litems.SubItems.Add(Trim(dr("author").ToString))
                Litems.SubItems.Add(Trim(dr("pubDate").ToString))
                ' Items already read are drawn in red.
                If dr("isreaded").ToString = "1" Then
                    Litems.ForeColor = Color.Red
                End If
                Litems.Tag = Trim(dr("id").ToString) & "|" & Trim(dr("link").ToString)
                Litems.ToolTipText = Trim(dr("id").ToString) & "|" & Trim(dr("link").ToString)
                ListView1.Items.Add(Litems)
                ii += 1
            Next
        End If
    End Sub

End Class
