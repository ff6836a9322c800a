' Runs the main window of an RSS reader: a channel tree and a favourites tree built from database
' tables, a list of feed items, and tabbed web browsers. Selecting a channel node downloads its
' feed, checks that it has /rss/channel and caches it in a file. loadtitle then shows the channel
' header from that cache, and loadandsaveitem inserts items newer than the channel's stored
' updatetime before relisting all of that channel's items. Tabs are tracked in two parallel lists,
' tabpages and webpages, kept at matching indexes, and thiswebpage names the browser that go
' navigates. Add and edit actions open dialogs and enable Timer1, which reloads the affected group
' once a dialog sets reflash.
Imports System.Xml
Imports System.IO
Partial Public Class Frmrss
    Inherits System.Windows.Forms.Form

    ' 记录当前TabControl及WebBrowser的数量

    ' 将每一个WebBrowser放入ArrayList中单独管理
    ' 保存当前WebBrowser对象

#Region "加载与保存内容项"
    '仅加载，不负责效验
    Private Sub loadandsaveitem(ByVal pid As Integer)
        ' Parses the cached feed, stores its new items and refills ListView1 from the rssitem
        ' table. On Error Resume Next lets a failing step be skipped instead of ending the method.
        ' It must run after loadxmltocache has written the cache file.
        On Error Resume Next
        ToolStripStatusLabel1.Text = "正在读取相RSS内容项"
        Dim myd As String
        Dim myds As DataSet
        Dim xnl As XmlNodeList
        Dim i As Integer
        Dim itm As ListViewItem
        Dim xd As New XmlDocument
        Dim dr As DataRow
        ' The same path that loadxmltocache writes and loadtitle reads, so all three see one
        ' cached feed.
        xd.Load(Application.StartupPath & "~doc.xml")
        Dim ritem As rssitem
        ritem = New rssitem
        ' updatetime is the newest date already stored for this channel, and only items dated
        ' after it are inserted. lastupdatetime climbs to the newest inserted date.
        Dim updatetime, pubdate, lastupdatetime As Date
        xnl = xd.SelectNodes("/rss/channel")
        updatetime = "#01 Jan 2004 00:00:00#"
        lastupdatetime = "#01 Jan 2004 00:00:00#"
        pubdate = "#01 Jan 2004 00:00:00#"
        ' Every inserted row carries the channel title taken from the first channel element.
        ritem.sitename = Trim(xnl(0)("title").InnerText)
        Dim s3 As String
        Dim mdr As OleDb.OleDbDataReader
        ' The stored updatetime of the channel row is the cut-off for this run; a NULL keeps the
        ' starting value.
        s3 = "select updatetime from rss where id = " & pid & " and type='频道'"
        mdr = getdr(s3)
        If mdr.Read Then
            updatetime = IIf((Not IsDBNull(mdr("updatetime"))), mdr("updatetime"), "#01 Jan 2004 00:00:00#")
        End If
        mdr.Close()
        '创建单条纪录
        Dim ss, sqlss As String
        ' Each item element is handled on its own, and ritem is reused across them, which is why
        ' its fields are cleared at the end of every pass.
        xnl = xd.SelectNodes("/rss/channel/item")
        For i = 0 To xnl.Count - 1
            Dim n4 As XmlNode
            n4 = xnl(i).Item("link")
            If Not IsNothing(n4) Then
                ritem.link = n4.InnerText
            Else
                ritem.link = ""
            End If

            ' RSS 2.0 puts the date in pubDate and RSS 1.0 style feeds in dc:date, so the second
            ' is only tried when the first is absent.
            n4 = xnl(i).Item("pubDate")
            If n4 Is Nothing Then
                n4 = xnl(i).Item("dc:date")
            End If
            If Not IsNothing(n4) Then

                ritem.pubDate = Trim(n4.InnerText)
            Else
                ritem.pubDate = ""
            End If
            ' Items with no date or no link are never stored, since the date drives the cut-off
            ' and the link is what the list opens.
            If ritem.pubDate <> "" And ritem.link <> "" Then
                ' The date is read as "D Mon YYYY HH:MM[:SS]" from pubDate, or as
                ' "YYYY-MM-DD[THH:MM[:SS]]" from dc:date. The zone is dropped, so times are compared
                ' as written. An unreadable date counts as the oldest, so the item is skipped.
                ss = System.Text.RegularExpressions.Regex.Match(ritem.pubDate, "\d{1,2} \w{3} \d{4} \d{1,2}:\d{2}(:\d{2})?|\d{4}-\d{2}-\d{2}(T\d{2}:\d{2}(:\d{2})?)?").Value
                If Not DateTime.TryParse(ss, pubdate) Then pubdate = Date.MinValue
                ' Keeping only items strictly newer than updatetime means an item whose date
                ' equals the saved cut-off is not inserted a second time on the next load.
                If pubdate > updatetime Then
                    If pubdate > lastupdatetime Then
                        lastupdatetime = pubdate
                    End If
                    n4 = xnl(i).Item("title")
                    If Not IsNothing(n4) Then
                        ritem.title = Trim(n4.InnerText)
                    Else
                        ritem.title = ""
                    End If

                    ' dc:creator is preferred, and author is only read when it is missing.
                    n4 = xnl(i).Item("dc:creator")
                    If n4 Is Nothing Then
                        n4 = xnl(i).Item("author")
                    End If
                    If Not IsNothing(n4) Then
                        ritem.author = Trim(n4.InnerText)
                    Else
                        ritem.author = ""
                    End If


                    n4 = xnl(i).Item("category")
                    If Not IsNothing(n4) Then
                        ritem.category = Trim(n4.InnerText)
                    Else
                        ritem.category = ""
                    End If

                    ritem.isreaded = 0

                    ' Text values are quoted with single quotes doubled, so a title such as It's
                    ' becomes It''s inside the SQL literal. pid links the row to its channel
                    ' through pclassid.
                    sqlss = "insert into rssitem(title,author,category,pubdate,link,isreaded,sitename" & _
                        ",pclassid) values('" & Replace(ritem.title, "'", "''") & "','" & _
                    Replace(ritem.author, "'", "''") & "','" & _
                    Replace(ritem.category, "'", "''") & "','" & _
                    pubdate & "','" & _
                    Replace(ritem.link, "'", "''") & "'," & _
                    ritem.isreaded & ",'" & _
                    Replace(ritem.sitename, "'", "''") & "'," & _
                    pid & _
                    ")"
                    exenoquery(sqlss)
                End If
            End If
            ' Clears ritem so that an item lacking some element does not inherit the previous
            ' item's value.
            ritem.author = ""
            ritem.category = ""
            ritem.isreaded = 0
            ritem.link = ""
            ritem.pubDate = ""
            ritem.title = ""
        Next
        ' Raising the channel's updatetime to the newest stored item makes the next load skip
        ' everything inserted now.
        If lastupdatetime > updatetime Then
            exenoquery("update rss set updatetime='" & lastupdatetime & "' where id=" & pid & " and type='频道'")
        End If

        ListView1.Items.Clear()
        ''显示记录
        myd = "select * from rssitem where pclassid=" & pid & " order by pubdate desc"
        myds = New DataSet
        ExecuteSQL(myd, "item", myds)
        i = 0
        For Each dr In myds.Tables(0).Rows
            itm = New ListViewItem
            ' Column 0 holds the display position (0, 1, 2…), not the database id.
            itm.SubItems(0).Text = i.ToString
            itm.SubItems.Add(Trim(dr("title").ToString))
            itm.SubItems.Add(Trim(dr("author").ToString))
            itm.SubItems.Add(Trim(dr("pubDate").ToString))
            ' Read items are shown in red; ListView1_MouseUp uses the same colour when an item is
            ' clicked.
            If dr("isreaded").ToString = "1" Then
                itm.ForeColor = Color.Red
            End If
            ' The Tag packs "id|link"; ListView1_SelectedIndexChanged reads index 0 as the row id
            ' and index 1 as the address.
            itm.Tag = Trim(dr("id").ToString) & "|" & Trim(dr("link").ToString)
            itm.ToolTipText = Trim(dr("id").ToString) & "|" & Trim(dr("link").ToString)
            ListView1.Items.Add(itm)
            i += 1
        Next

    End Sub
    ''' <summary>
    ''' Overwrites the file (append is False) and returns True only when the write finished. The
    ''' writer is closed in Finally whether or not Write threw.
    ''' </summary>
    Public Function SaveTextFile(ByVal FilePath As String, ByVal FileContent As String) As Boolean
        Dim sw As StreamWriter = Nothing
        Try
            sw = New StreamWriter(FilePath, False)
            sw.Write(FileContent)
            SaveTextFile = True
        Catch ex As Exception
            SaveTextFile = False
        Finally
            If Not sw Is Nothing Then
                sw.Close()
            End If
        End Try
    End Function


    '从静态库中合成url地址
    Private Function formatURL(ByVal str As String) As String
        '格式化Html中的相关地址
        Dim leftStr As String = ""
        Dim i As Integer
        Dim pNum As Integer
        For i = 1 To Len(str)
            leftStr = leftStr & Mid(str, i, 1)
            If Mid(str, i, 1) = "/" Then
                pNum = pNum + 1
            End If
            If (pNum = 3) Then
                Exit For
            End If
        Next
        formatURL = leftStr
    End Function
    '从静态库中合成html地址
    Private Function formatHtml(ByVal str As String) As String
        formatHtml = Replace(str, "src=""/", "src =""" & formatURL(gets(TreeView1.SelectedNode.Tag, 2)))
    End Function

#End Region

#Region "加载RSS"
    ''加载rss，包含效验rss，加载频道相关信息，加载条目
    Private Sub loadrss(ByVal pid As Integer)
        ' The three steps must run in this order: the cache is written first, and the other two
        ' only read it.
        ToolStripStatusLabel1.Text = "正在读取" & title & "并效验"
        ' address and title are the fields set by TreeView1_AfterSelect just before this call.
        loadxmltocache(address)
        '加载相关网站信息
        ToolStripStatusLabel1.Text = "正在读取相关网站信息"
        loadtitle()
        '加载相关条目
        ToolStripStatusLabel1.Text = "正在读取相RSS内容项"
        loadandsaveitem(pid)
        ToolStripStatusLabel1.Text = "完成"
    End Sub
    '读取rss到缓存，并效验
    Private Sub loadxmltocache(ByVal url As String)
        Dim xd As New XmlDocument
        Try
            ' XmlDocument.Load accepts a URL, so the feed is downloaded here.
            xd.Load(url)
            ' A well-formed document without /rss/channel is treated like a download failure.
            If xd.SelectSingleNode("/rss/channel") Is Nothing Then
                Throw New XmlException("not rss")
            End If
            ' Only the root element's markup is saved, so the XML declaration of the download is
            ' not kept.
            SaveTextFile(Application.StartupPath & "~doc.xml", xd.DocumentElement.OuterXml)
        Catch ex As Exception
            ' The cache of the channel read before must not be stored under this one.
            File.Delete(Application.StartupPath & "~doc.xml")
            MessageBox.Show("网络不通或者服务器地址有误，请核对后重试！", _
                   "信息提示", _
                   System.Windows.Forms.MessageBoxButtons.OK, _
                   MessageBoxIcon.Error, _
                   MessageBoxDefaultButton.Button1)
        End Try
    End Sub
    '加载相关网站信息
    Private Sub loadtitle()
        ' Any failure here, such as a missing cache file or a channel lacking title, link or
        ' description, is swallowed, and the tab keeps its previous content.
        Dim xd As New XmlDocument
        Try
            xd.Load(Application.StartupPath & "~doc.xml")
            Dim xn As XmlNode = xd.SelectSingleNode("/rss/channel")
            TabPage3.Text = Trim(xn("title").InnerText)
            ' The title's inner markup is inserted as HTML, while link and description use their
            ' text; formatHtml then rewrites root-relative src attributes.
            WebBrowser1.DocumentText = formatHtml("<h3>" & xn("title").InnerXml & "</h3><p><a href=""" & _
                xn("link").InnerText & """>" & xn("link").InnerText & "</a></p><p>" & xn("description").InnerText & "</p>")
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region "滑鼠单击单条纪录"
    Private Sub ListView1_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseUp
        ' A left click colours the clicked item red at once, matching how read items are drawn
        ' when the list is rebuilt.
        If e.Button = MouseButtons.Left Then
            If Me.ListView1.SelectedItems.Count > 0 Then
                listitem = ListView1.SelectedItems(0)
                If Not IsNothing(listitem) Then
                    listitem.ForeColor = Color.Red
                End If
            End If
        End If
    End Sub
    Private Sub ListView1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged
        ' With several items selected, the loop leaves the values of the last one. When the
        ' selection becomes empty, myid stays "" and nothing is opened.
        itemtitle = ""
        Dim myid As String
        Dim myurl As String
        Dim myseinfo As ListViewItem
        myid = ""
        myurl = ""
        For Each myseinfo In ListView1.SelectedItems
            itemtitle = myseinfo.SubItems(1).Text
            myid = gets(myseinfo.Tag, 0)
            myurl = gets(myseinfo.Tag, 1)
        Next
        ToolStripComboBox1.Text = Trim(myurl)
        If myid <> "" And myurl <> "" Then
            ' Each opened item gets its own new tab; Create_a_new_tab makes it thiswebpage, so go
            ' navigates that tab.
            Create_a_new_tab(itemtitle)
            go(myurl)
            Dim sql As String
            ' Marks the item read in the database so that the next rebuild draws it red.
            sql = "update rssitem set isreaded=1 where id=" & Int(myid)
            exenoquery(sql)
            updatebutton()
        End If
    End Sub
#End Region

#Region "按钮状态"
    Private Sub updatebutton()
        ' Close is offered only while more than one tab exists, so the last tab cannot be closed
        ' from this menu.
        If current_tab_count > 1 Then
            关闭ToolStripMenuItem.Enabled = True
        Else
            关闭ToolStripMenuItem.Enabled = False
        End If
        ' Back and forward follow the history of thiswebpage.
        ToolStripButton14.Enabled = thiswebpage.CanGoForward
        ToolStripButton13.Enabled = thiswebpage.CanGoBack
    End Sub

#End Region

#Region "工具栏按钮"


    ''添加分组
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click, 新增分组ToolStripMenuItem.Click
        ''判断
        Try
            ' pcid is reset first, so a failed read leaves -1 instead of a stale id. Timer1 later
            ' reloads the children of the group with id pcid.
            pcid = -1
            pcid = Int(gets(TreeView1.SelectedNode.Tag, 0))
            nodepublic = TreeView1.SelectedNode
            ' Tag index 1 is the node type; groups and channels can only be added under a group.
            If gets(nodepublic.Tag, 1) = "分组" Then
                Timer1.Enabled = True
                Dim teamaddform As TeamaddFrm
                teamaddform = New TeamaddFrm
                teamaddform.edit = False
                ' The new group's parent is the selected node's id.
                teamaddform.mpid = Int(gets(TreeView1.SelectedNode.Tag, 0))
                teamaddform.ShowInTaskbar = False
                teamaddform.ShowDialog()
            Else
                MessageBox.Show("请选择相应分组", _
                    "错误提示", _
                    System.Windows.Forms.MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button1)
            End If

        Catch ex As Exception
            ' No node is selected.
            MessageBox.Show("请选择相应分组", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub
    ''添加频道
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            pcid = -1
            pcid = Int(gets(TreeView1.SelectedNode.Tag, 0))
            If gets(TreeView1.SelectedNode.Tag, 1) = "分组" Then
                Timer1.Enabled = True
                Dim channeladdform As channeladdFrm
                channeladdform = New channeladdFrm
                ' The selected group's id becomes the new channel's parent.
                channeladdform.mpid = Int(gets(TreeView1.SelectedNode.Tag, 0))
                channeladdform.ShowInTaskbar = False
                channeladdform.ShowDialog()
            Else
                MessageBox.Show("请选择相应分组", _
                    "错误提示", _
                    System.Windows.Forms.MessageBoxButtons.OK, _
                    MessageBoxIcon.Exclamation, _
                    MessageBoxDefaultButton.Button1)
            End If

        Catch ex As Exception
            ' No node is selected.
            MessageBox.Show("请选择相应分组", "错误提示", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End Try

    End Sub

    ''删除分组,频道
    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click, 删除ToolStripMenuItem.Click, 删除ToolStripMenuItem1.Click
        If MessageBox.Show("您确信要删除该记录?", _
            "信息提示", _
            System.Windows.Forms.MessageBoxButtons.OKCancel, _
            MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then

            Try
                Dim pcd As Integer
                ' Tag index 3 is the parent id; after the row is removed, the parent node's
                ' children are reloaded from it.
                pcd = Int(gets(TreeView1.SelectedNode.Tag, 3))
                Dim sql As String
                sql = "delete from rss where id=" & Int(gets(TreeView1.SelectedNode.Tag, 0))
                exenoquery(sql)
                getsub(pcd, TreeView1.SelectedNode.Parent)

            Catch ex As Exception
                MessageBox.Show("删除失败，请稍后再试。", _
                    "信息提示", _
                    System.Windows.Forms.MessageBoxButtons.OKCancel, _
                    MessageBoxIcon.Question)
            End Try
        End If
    End Sub

    ''退出程序
    Private Sub ToolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton7.Click
        If MessageBox.Show("您确信要退出本程序？", _
            "退出程序", _
            System.Windows.Forms.MessageBoxButtons.OKCancel, _
            MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
            ' Hiding and disposing the tray icon before exit removes it from the notification area
            ' at once.
            Me.NotifyIcon1.Visible = False
            Me.NotifyIcon1.Dispose()
            My.Forms.SplashScreen1.Close()
            My.Forms.SplashScreen1.Dispose()
            Application.Exit()
        End If
    End Sub
    ''修改记录
    Private Sub 属性ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 属性ToolStripMenuItem.Click
        ' Editing is refused when no node is selected.
        If Not TreeView1.SelectedNode Is Nothing Then
            ' For an edit, pcid is the parent id (Tag index 3), because the edited node is
            ' reloaded as a child of its parent.
            pcid = -1
            pcid = Int(gets(TreeView1.SelectedNode.Tag, 3))
            nodepublic = TreeView1.SelectedNode
            If gets(nodepublic.Tag, 1) = "分组" Then
                Timer1.Enabled = True
                ' editenable tells Timer1_Tick to reload the selected node's parent instead of the
                ' node itself.
                editenable = True
                Dim teamaddform As TeamaddFrm
                teamaddform = New TeamaddFrm
                teamaddform.edit = True
                teamaddform.mpid = Int(gets(TreeView1.SelectedNode.Tag, 3))
                ' mid is the edited group's own id and mpid its parent's id.
                teamaddform.mid = Int(gets(TreeView1.SelectedNode.Tag, 0))
                teamaddform.ShowInTaskbar = False
                teamaddform.ShowDialog()
            Else
                MessageBox.Show("请选择相应分组", _
                 "错误提示", _
                 System.Windows.Forms.MessageBoxButtons.OK, _
                 MessageBoxIcon.Exclamation, _
                 MessageBoxDefaultButton.Button1)
            End If
        Else
            MessageBox.Show("请选择相应分组", _
          "错误提示", _
          System.Windows.Forms.MessageBoxButtons.OK, _
          MessageBoxIcon.Exclamation, _
          MessageBoxDefaultButton.Button1)
        End If
    End Sub


#End Region
#Region "地址按钮"
    Private Sub ToolStripComboBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripComboBox1.KeyPress

        Dim keycode As Short
        ' Enter (code 13) runs the same tab search and navigation as picking an entry from the
        ' list.
        keycode = Asc(e.KeyChar)
        If keycode = Keys.Enter Then
            ToolStripComboBox1_SelectedIndexChanged(ToolStripComboBox1, New EventArgs)
        End If
        If keycode = 0 Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        ' flag is False while go changes the combo box, which stops this handler from opening
        ' another tab.
        If flag = False Then Exit Sub

        Dim tabpage As TabPage
        Dim browser As WebBrowser
        browser = Nothing
        Dim url As String

        Dim flg As Boolean
        flg = False
        ' Looks for an open tab that already shows the typed address and switches to it instead of
        ' opening a duplicate.
        For Each tabpage In TabControl2.TabPages
            url = ToolStripComboBox1.Text.Trim

            Try
                ' The tab's position in tabpages gives the index of its browser in webpages.
                browser = CType(Me.webpages.Item(Me.tabpages.IndexOf(tabpage)), WebBrowser)
                If Not IsNothing(browser) Then
                    If browser.Url.ToString = url Then
                        TabControl2.SelectedTab = tabpage
                        flg = True
                        Exit For
                    End If
                End If
            Catch ex As Exception

            End Try

        Next
        If flg = False Then
            Create_a_new_tab(ToolStripComboBox1.Text)
            go(ToolStripComboBox1.Text)
        End If
    End Sub

#End Region

#Region "浏览器按钮"
    ' 新建一个标签页及WebBrowser对象
    Private Sub Create_a_new_tab(ByVal title As String)
        ' The page and its browser are added to both lists at the same index, which
        ' GetCurrentWebBrowser and the close handler rely on.
        Dim tabpage As New TabPage(title)
        Dim browser As New WebBrowser
        browser.Dock = DockStyle.Fill
        tabpage.Controls.Add(browser)
        TabControl2.TabPages.Add(tabpage)
        Me.tabpages.Add(tabpage)
        Me.webpages.Add(browser)
        TabControl2.SelectedTab = tabpage
        ' Makes the new browser the target of the next go call.
        thiswebpage = browser
        current_tab_count += 1
    End Sub
    ' 在当前WebBrowser中打开地址
    Private Sub go(ByVal url As String)
        ' flag is cleared while the items and text change, so the SelectedIndexChanged this may
        ' raise does nothing.
        flag = False
        If Not ToolStripComboBox1.Items.Contains(url) Then
            ToolStripComboBox1.Items.Add(url)
        End If
        ToolStripComboBox1.Text = url
        flag = True
        ' Navigates thiswebpage, which is not necessarily the selected tab.
        thiswebpage.Navigate(url)
    End Sub
    ' 取得当前选取的标签页的WebBrowser对象
    Private Function GetCurrentWebBrowser() As WebBrowser
        ' Looks up the selected tab's index in tabpages and returns the browser at that index in
        ' webpages.
        Return CType(Me.webpages.Item(Me.tabpages.IndexOf(TabControl2.SelectedTab)), WebBrowser)
    End Function
    ' 关闭当前标签页
    Private Sub 关闭ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭ToolStripMenuItem.Click
        Dim tabpage As TabPage = TabControl2.SelectedTab
        ' The index is taken before removal, then the same index is removed from both lists to
        ' keep them parallel.
        Dim i As Integer = Me.tabpages.IndexOf(tabpage)
        TabControl2.TabPages.Remove(tabpage)
        Me.tabpages.RemoveAt(i)
        Me.webpages.RemoveAt(i)
        tabpage.Dispose()
        current_tab_count -= 1
        ' After removal the tab control has selected another tab, and its browser becomes
        ' thiswebpage.
        thiswebpage = GetCurrentWebBrowser()
        updatebutton()
    End Sub

    ' 上一页

    Private Sub ToolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton13.Click

        ' 取得当前选取的标签页及WebBrowser对象
        Try
            ' Back, forward and refresh act on the selected tab's browser rather than thiswebpage.
            Dim browser As WebBrowser = GetCurrentWebBrowser()
            If browser.CanGoBack Then
                browser.GoBack()
            End If
        Catch ex As Exception
            MessageBox.Show("网络不通或者服务器地址有误，请核对后重试！", _
                   "信息提示", _
                   System.Windows.Forms.MessageBoxButtons.OK, _
                   MessageBoxIcon.Error, _
                   MessageBoxDefaultButton.Button1)
        End Try


    End Sub
    ' 下一页
    Private Sub ToolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton14.Click
        ' 取得当前选取的标签页及WebBrowser对象
        Try
            ' Same lookup as for back; any exception is shown as a network error.
            Dim browser As WebBrowser = GetCurrentWebBrowser()
            ' 检测是否可以向前移动
            If browser.CanGoForward Then
                ' 向前移动
                browser.GoForward()
            End If
        Catch ex As Exception
            MessageBox.Show("网络不通或者服务器地址有误，请核对后重试！", _
                   "信息提示", _
                   System.Windows.Forms.MessageBoxButtons.OK, _
                   MessageBoxIcon.Error, _
                   MessageBoxDefaultButton.Button1)
        End Try


    End Sub
    ' 重读
    Private Sub ToolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton15.Click, 刷新ToolStripMenuItem.Click
        ' 取得当前选取的标签页及WebBrowser对象
        Try
            ' Reloads the page that the selected tab currently shows.
            Dim browser As WebBrowser = GetCurrentWebBrowser()
            browser.Refresh()
        Catch ex As Exception
            MessageBox.Show("网络不通或者服务器地址有误，请核对后重试！", _
                   "信息提示", _
                   System.Windows.Forms.MessageBoxButtons.OK, _
                   MessageBoxIcon.Error, _
                   MessageBoxDefaultButton.Button1)
        End Try


    End Sub

#End Region

#Region "向上、下翻条目"
    Private Sub ToolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton11.Click
        ' j is the first selected index, or 0 when nothing is selected. Example with 5 items: j =
        ' 3 moves to 4, and j = 4 does not move.
        Dim i, j As Integer
        Dim item As ListViewItem
        j = 0
        For Each item In ListView1.Items
            If item.Selected = True Then
                j = item.Index
                Exit For
            End If
        Next
        If j <= ListView1.Items.Count - 2 Then
            ' Clearing every item first leaves a single selected and highlighted item.
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Selected = False
                ListView1.Items(i).BackColor = Color.Transparent
            Next
            ' Selecting the item raises SelectedIndexChanged, which opens it in a new tab.
            ListView1.Items(j + 1).Selected = True
            ListView1.Items(j + 1).BackColor = Color.Yellow
        End If
    End Sub
    Private Sub ToolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton10.Click
        ' j keeps its default 0 when nothing is selected, so the test below blocks any move.
        Dim j, i As Integer
        Dim item As ListViewItem
        For Each item In ListView1.Items
            If item.Selected = True Then
                j = item.Index
                Exit For
            End If
        Next
        ' Only an item with a previous neighbour can move up.
        If j >= 1 Then
            For i = 0 To ListView1.Items.Count - 1
                ListView1.Items(i).Selected = False
                ListView1.Items(i).BackColor = Color.Transparent
            Next
            ListView1.Items(j - 1).Selected = True
            ListView1.Items(j - 1).BackColor = Color.Yellow
        End If
    End Sub
#End Region

#Region "保存网页内容"
    Private Sub ToolStripButton9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton9.Click
        Dim sTxt As String
        Dim fs As StreamWriter
        Dim StringContent As String
        Dim filename As String
        Try
            ' Saves the page of thiswebpage, which is not necessarily the selected tab.
            sTxt = thiswebpage.DocumentText
            SaveFileDialog1.Filter = "Text files(*.txt)|*.txt|HTML files(*.htm)|*.htm|ALL file(*.*)|*.*"
            If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                filename = SaveFileDialog1.FileName
                If filename = "" Then
                    Exit Sub
                End If
                ' StreamWriter with only a path overwrites an existing file and writes UTF-8.
                fs = New StreamWriter(SaveFileDialog1.FileName)
                ' Every bare LF becomes CRLF, and an existing CRLF stays as it is.
                StringContent = sTxt.Replace(vbCrLf, vbLf).Replace(vbLf, vbCrLf)
                fs.Write(StringContent)
                fs.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("保存失败，请稍后再试。", "信息提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try


    End Sub


#End Region


    Private Sub TreeView2_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView2.AfterSelect
        ' Tag index 0, the node's id, is the pclassid of the rows listed beneath it.
        gettree2sub(gets(e.Node.Tag, 0), e.Node)
    End Sub
    Private Sub gettree2sub(ByVal val As Integer, ByVal node As TreeNode)
        ' Clearing first makes a repeated selection reload the children instead of adding them
        ' again.
        node.Nodes.Clear()
        Dim DS As DataSet
        Dim OLECMD As OleDb.OleDbCommand
        OLECMD = New OleDb.OleDbCommand("Select favoriteName,ID,url,pclassid,type From favorite where pclassid=" & Int(val))
        DS = RunQuery(OLECMD)
        ' When the query returns no table, the node is left empty.
        If DS.Tables.Count > 0 Then
            For Each dr As DataRow In DS.Tables(0).Rows

                Dim Nd As TreeNode
                Nd = New TreeNode
                Nd.Text = dr.Item("favoritename").ToString
                ' The Tag layout "id|type|url|pclassid" is the same as in the channel tree.
                Nd.Tag = dr.Item("id").ToString & "|" & dr.Item("type").ToString & _
                    "|" & dr.Item("URL").ToString & "|" & dr.Item("pclassid").ToString
                ' Groups and other nodes get different image indexes.
                If dr.Item("type").ToString = "分组" Then
                    Nd.ImageIndex = 19
                    Nd.SelectedImageIndex = 2
                Else
                    Nd.ImageIndex = 20
                    Nd.SelectedImageIndex = 20
                End If
                node.Nodes.Add(Nd)
            Next
            node.Expand()
        End If

    End Sub

    Private Sub Frmrss_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim root As New TreeNode("我的频道")
        ' Root Tag: id 0, type group, no URL, parent 0, so top-level rows are those with pclassid
        ' 0.
        root.Tag = "0|分组||0"
        root.ContextMenuStrip = teamMenu
        TreeView1.Nodes.Add(root)
        getsub(0, root)
        root = New TreeNode("我的收藏")
        root.Tag = "0|分组||0"
        TreeView2.Nodes.Add(root)
        gettree2sub(0, root)
        ' The designer tab and its browser take index 0 of the parallel lists, matching the count
        ' of 1.
        Me.tabpages.Add(TabPage3)
        Me.webpages.Add(WebBrowser1)
        thiswebpage = WebBrowser1
        current_tab_count = 1
        ' Typed addresses only start navigating once this is set.
        flag = True
        ' Frmset keeps the check-at-start setting under this key.
        Dim regkey As Microsoft.Win32.RegistryKey
        regkey = Microsoft.Win32.Registry.CurrentUser.OpenSubKey("SOFTWARE\\doudourss")
        ' A missing value is not equal to "1", so no update check is run.
        If regkey IsNot Nothing AndAlso regkey.GetValue("update") = "1" Then
            loadupdate()
        End If
        If regkey IsNot Nothing Then regkey.Close()
    End Sub
    Private Sub TreeView1_AfterSelect(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TreeView1.AfterSelect
        ' A channel node loads its feed; any other node reloads its children.
        If gets(e.Node.Tag, 1) = "频道" Then
            ' loadrss reads these two fields.
            address = gets(e.Node.Tag, 2)
            title = e.Node.Text
            loadrss(gets(e.Node.Tag, 0))
        Else
            getsub(gets(e.Node.Tag, 0), e.Node)
        End If
    End Sub
    Private Sub getsub(ByVal val As Integer, ByVal node As TreeNode)
        node.Nodes.Clear()
        ' The parent id is passed as a parameter instead of being joined into the SQL text.
        Dim OLECMD As New OleDb.OleDbCommand("Select rssname,ID,url,pclassid,type From rss where pclassid=?")
        OLECMD.Parameters.AddWithValue("pclassid", val)
        For Each dr As DataRow In RunQuery(OLECMD).Tables(0).Rows
            Dim Nd As New TreeNode(dr.Item("rssname").ToString)
            ' Same Tag layout as the favourites tree: "id|type|url|pclassid".
            Nd.Tag = dr.Item("id").ToString & "|" & dr.Item("type").ToString & _
                "|" & dr.Item("url").ToString & "|" & dr.Item("pclassid").ToString
            ' Each node gets the context menu for its type: groups get teamMenu, channels get
            ' channelmenu.
            If dr.Item("type").ToString = "分组" Then
                Nd.ContextMenuStrip = teamMenu
            Else
                Nd.ContextMenuStrip = channelmenu
            End If
            node.Nodes.Add(Nd)
        Next
        node.Expand()
    End Sub
    ' The dialogs set reflash when they saved; the group they changed is then reloaded.
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Ticks keep arriving while the modal dialog is open, so this polls until the dialog
        ' reports a save or closes.
        If reflash Then
            If editenable Then
                ' After an edit, pcid holds the parent id, so the parent node is refilled.
                getsub(pcid, TreeView1.SelectedNode.Parent)
            Else
                getsub(pcid, TreeView1.SelectedNode)
            End If
        ElseIf Application.OpenForms.Count > 1 Then
            Exit Sub
        End If
        ' Runs after a reload, or once only the main form is open, which stops polling when a
        ' dialog closed without saving.
        reflash = False
        editenable = False
        Timer1.Enabled = False
    End Sub
End Class
