''' <summary>
''' Opens the main window on a database holding group 科技 with channel 示例, plus a favourites group
''' with one entry. It checks both trees, deleting a channel, and the refusal to add under a
''' channel.
''' </summary>
Public Class MainWindowTests
    Private Const Rows As String = "insert into rss(rssname,url,type,pclassid) values('科技','','分组',0),('示例','nofeed.xml','频道',1);" &
        "insert into favorite(favoriteName,url,pclassid,type) values('常用','',0,'分组'),('收藏','http://127.0.0.1/',1,'频道')"

    <Fact>
    Public Sub StartShowsGroupsChannelsAndFavourites()
        FreshDatabase(Rows)
        Dim f As New Frmrss
        Run(f, Sub()
                   Dim root As TreeNode = f.TreeView1.Nodes(0)
                   Assert.Equal({"科技"}, Names(root))
                   ' Selecting a group loads its child nodes.
                   f.TreeView1.SelectedNode = root.Nodes(0)
                   Assert.Equal({"示例"}, Names(root.Nodes(0)))
                   Assert.Equal("2|频道|nofeed.xml|1", root.Nodes(0).Nodes(0).Tag)
                   Assert.Equal({"常用"}, Names(f.TreeView2.Nodes(0)))
                   f.TreeView2.SelectedNode = f.TreeView2.Nodes(0).Nodes(0)
                   Assert.Equal({"收藏"}, Names(f.TreeView2.Nodes(0).Nodes(0)))
               End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAfterConfirmationReloadsTheGroup()
        FreshDatabase(Rows)
        Dim f As New Frmrss
        Run(f, Sub()
                   Dim group As TreeNode = f.TreeView1.Nodes(0).Nodes(0)
                   f.TreeView1.SelectedNode = group
                   ' With Cancel queued, the first delete leaves row 2 in place; with OK, the
                   ' second removes it and the group reloads empty.
                   Reply(DialogResult.Cancel)
                   f.TreeView1.SelectedNode = group.Nodes(0)
                   f.ToolStripButton3.PerformClick()
                   Assert.Equal("1", Scalar("select count(*) from rss where id=2"))
                   Reply(DialogResult.OK)
                   f.ToolStripButton3.PerformClick()
                   Assert.Equal("0", Scalar("select count(*) from rss where id=2"))
                   Assert.Empty(Names(group))
               End Sub)
        Assert.Equal("您确信要删除该记录?", Said.Last)
    End Sub

    <Fact>
    Public Sub AddingUnderAChannelIsRefused()
        FreshDatabase(Rows)
        Dim f As New Frmrss
        Run(f, Sub()
                   f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0)
                   ' The group is selected first so its channel node exists, then the channel.
                   f.TreeView1.SelectedNode = f.TreeView1.Nodes(0).Nodes(0).Nodes(0)
                   ' Clears earlier messages so only the two refusals are checked.
                   Said.Clear()
                   f.ToolStripButton1.PerformClick()
                   f.ToolStripButton2.PerformClick()
               End Sub)
        Assert.Equal({"请选择相应分组", "请选择相应分组"}, Said)
    End Sub
End Class
