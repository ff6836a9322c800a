Imports System.IO

Public Class ReadingTests
    ''' <summary>
    ''' The test channel's url is this file in the startup folder.
    ''' </summary>
    Private Shared ReadOnly Feed As String = Application.StartupPath & "/feed.xml"

    ''' <summary>An RSS 2.0 feed of items (title, day in March 2024, author element).</summary>
    Private Shared Sub WriteFeed(ParamArray items() As String)
        Dim xml As String = "<rss version=""2.0"" xmlns:dc=""http://purl.org/dc/elements/1.1/""><channel><title>示例站</title>" &
            "<link>http://127.0.0.1/</link><description>说明</description>"
        ' Items come in threes: title, day of the month, and an extra element such as an author,
        ' so the count must be a multiple of three. Each link is the local host address followed
        ' by the title.
        For i As Integer = 0 To items.Length - 1 Step 3
            xml &= String.Format("<item><title>{0}</title><link>http://127.0.0.1/{0}</link><pubDate>Tue, {1} Mar 2024 10:00:00 GMT</pubDate>{2}</item>", items(i), items(i + 1), items(i + 2))
        Next
        File.WriteAllText(Feed, xml & "</channel></rss>")
    End Sub

    Private Shared Function Opened() As Frmrss
        ' Group id 1 holds channel 示例 (id 2), which reads Feed, and channel 坏的 (id 3), which
        ' points at a file that does not exist.
        FreshDatabase("insert into rss(rssname,url,type,pclassid) values('科技','','分组',0),('示例','" & Feed & "','频道',1),('坏的','" & Feed & ".missing','频道',1)")
        ' One item names its author with author, the other with dc:creator.
        WriteFeed("一", "05", "<author>甲</author>", "二", "06", "<dc:creator>乙</dc:creator>")
        Return New Frmrss
    End Function

    Private Shared Sub SelectChannel(ByVal f As Frmrss, ByVal i As Integer)
        ' The group is selected first so its channel nodes are loaded.
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
        f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(i)
    End Sub

    Private Shared Function Listed(ByVal f As Frmrss) As String()
        ' Each listed item as title|author|date.
        Return f.ListView1.Items.Cast(Of ListViewItem).Select(Function(it) it.SubItems(1).Text & "|" & it.SubItems(2).Text & "|" & it.SubItems(3).Text).ToArray()
    End Function

    <Fact>
    Public Sub ReadingAChannelStoresNewItemsOnceAndListsThemNewestFirst()
        Dim f = Opened()
        Run(f, Sub()
                   SelectChannel(f, 0)
                   ' Items are listed newest first, and both author forms fill the author column.
                   Assert.Equal({"二|乙|03/06/2024 10:00:00", "一|甲|03/05/2024 10:00:00"}, Listed(f))
                   Assert.Equal("示例站", f.TabPage3.Text)
                   ' Reading the same feed again stores no second copy.
                   SelectChannel(f, 0)
                   Assert.Equal("2", Scalar("select count(*) from rssitem where pclassid=2"))
                   ' A third item is added; it is stored and listed first, and its date becomes
                   ' the channel's updatetime.
                   WriteFeed("一", "05", "", "二", "06", "", "三", "07", "")
                   SelectChannel(f, 0)
                   Assert.Equal("三", f.ListView1.Items(0).SubItems(1).Text)
                   Assert.Equal(3, f.ListView1.Items.Count)
                   Assert.Equal("03/07/2024 10:00:00", Scalar("select updatetime from rss where id=2"))
               End Sub)
        Assert.Empty(Said)
    End Sub

    <Fact>
    Public Sub ItemDatesAreReadInEachFormAndAnUnreadableOneIsSkipped()
        Dim f = Opened()
        WriteFeed("一", "5", "", "二", "06", "", "三", "07", "")
        ' Item 一 gets a one-digit day with a numeric offset, 二 gets a dc:date in ISO form instead
        ' of pubDate, and 三 gets the impossible day 99.
        File.WriteAllText(Feed, File.ReadAllText(Feed).Replace("5 Mar 2024 10:00:00 GMT", "5 Mar 2024 10:00:00 +0800").Replace(
            "<pubDate>Tue, 06 Mar 2024 10:00:00 GMT</pubDate>", "<dc:date>2024-03-06T10:00:00+08:00</dc:date>").Replace("07 Mar", "99 Mar"))
        Run(f, Sub()
                   SelectChannel(f, 0)
                   ' 三 is left out, and the empty extras leave the author column blank.
                   Assert.Equal({"二||03/06/2024 10:00:00", "一||03/05/2024 10:00:00"}, Listed(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub AFeedThatCannotBeReadStoresAndListsNothing()
        Dim f = Opened()
        Run(f, Sub()
                   SelectChannel(f, 0)
                   ' Switching to the broken channel clears the list, shows one message, and
                   ' stores nothing for id 3.
                   SelectChannel(f, 1)
                   Assert.Empty(f.ListView1.Items)
               End Sub)
        Assert.Equal({"网络不通或者服务器地址有误，请核对后重试！"}, Said)
        Assert.Equal("0", Scalar("select count(*) from rssitem where pclassid=3"))
    End Sub

    <Fact>
    Public Sub OpeningAnItemMarksItReadInANewTabThatCanBeClosed()
        Dim f = Opened()
        Run(f, Sub()
                   SelectChannel(f, 0)
                   ' Selecting an item opens a tab titled with it, puts its link in the address
                   ' box, and marks it read.
                   f.ListView1.Items(0).Selected = True
                   Assert.Equal({"示例站", "二"}, f.TabControl2.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                   Assert.Equal("http://127.0.0.1/二", f.ToolStripComboBox1.Text)
                   Assert.Equal("1", Scalar("select isreaded from rssitem where title='二'"))
                   Assert.True(f.关闭ToolStripMenuItem.Enabled)
                   ' Closing leaves only the channel tab and disables the close item again.
                   f.关闭ToolStripMenuItem.PerformClick()
                   Assert.Equal(1, f.TabControl2.TabPages.Count)
                   Assert.False(f.关闭ToolStripMenuItem.Enabled)
                   ' ToolStripButton11 moves the selection to the next item, and ToolStripButton10
                   ' moves it back.
                   f.ToolStripButton11.PerformClick()
                   Assert.True(f.ListView1.Items(1).Selected)
                   f.ToolStripButton10.PerformClick()
                   Assert.True(f.ListView1.Items(0).Selected)
                   SelectChannel(f, 0)
                   ' After reloading, the read item is drawn in red.
                   Assert.Equal(Drawing.Color.Red, f.ListView1.Items(0).ForeColor)
               End Sub)
    End Sub

    <Fact>
    Public Sub SearchListsItemsWhoseTitleHoldsTheText()
        Dim f = Opened()
        Run(f, Sub()
                   Assert.True(f.ToolStripTextBox1.TextBox.Width >= 100)
                   SelectChannel(f, 0)
                   ' With the box empty, the search leaves the two listed items alone.
                   f.ToolStripButton24.PerformClick()
                   Assert.Equal(2, f.ListView1.Items.Count)
                   f.ToolStripTextBox1.Text = "一"
                   f.ToolStripButton24.PerformClick()
                   Assert.Equal({"一|甲|03/05/2024 10:00:00"}, Listed(f))
                   ' With the table gone, the search fails with one message and the previous
                   ' result stays listed.
                   exenoquery("drop table rssitem")
                   f.ToolStripButton24.PerformClick()
                   Assert.Equal(1, Said.Count)
                   Assert.Equal({"一|甲|03/05/2024 10:00:00"}, Listed(f))
               End Sub)
    End Sub

    <Fact>
    Public Sub PickingOrEnteringAnAddressOpensItInANewTab()
        Dim f = Opened()
        Run(f, Sub()
                   f.ToolStripComboBox1.Items.Add("http://127.0.0.1/页")
                   ' Picking an address from the list opens it in a new tab named after it.
                   f.ToolStripComboBox1.SelectedIndex = 0
                   Assert.Equal("http://127.0.0.1/页", f.TabControl2.SelectedTab.Text)
                   Assert.Equal(2, f.TabControl2.TabPages.Count)
                   f.ToolStripComboBox1.Text = "http://127.0.0.1/另"
                   ' OnKeyPress is protected, so Enter is delivered through reflection.
                   f.ToolStripComboBox1.GetType().GetMethod("OnKeyPress", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f.ToolStripComboBox1, {New KeyPressEventArgs(ChrW(13))})
                   Assert.Equal("http://127.0.0.1/另", f.TabControl2.SelectedTab.Text)
                   f.ToolStripButton15.PerformClick()
                   f.ToolStripButton13.PerformClick()
                   f.ToolStripButton14.PerformClick()
               End Sub)
        Assert.Empty(Said)
    End Sub

    <Fact>
    Public Sub SavingThePageWritesTheChosenFile()
        Dim f = Opened()
        Dim saved As String = Application.StartupPath & "/page.htm"
        File.Delete(saved)
        Run(f, Sub()
                   f.SaveFileDialog1.FileName = saved
                   ' Reply presses Save on the save dialog that ToolStripButton9 opens.
                   Reply(Sub(d) d.Controls.OfType(Of Button).First(Function(b) b.Text = "Save").PerformClick())
                   f.ToolStripButton9.PerformClick()
               End Sub)
        ' Mono's WebBrowser has no engine, so the page's text is empty.
        Assert.True(File.Exists(saved))
    End Sub
End Class
