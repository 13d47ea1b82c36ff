''' <summary>
''' Checks the views over the copied sample directory: hierarchy windows that group the target
''' group's objects by one attribute into tree nodes, ad hoc LDAP queries and the delegates window.
''' Tests click in through Main's menus, use ClickNode in place of a mouse click and read cells back
''' with Column. Some steps change the directory, through ADHelper or by rewriting the LDIF copy,
''' and the window shows the change only after Refresh.
''' </summary>
Public Class ViewTests
    Inherits WindowTest

    <Fact>
    Public Sub UsersHierarchyGroupsAndLists()
        Dim frm As frmHierarchy = Open(Of frmHierarchy)(Main.mnuUsersHierarchy)
        ' Seven accounts, the same count the ad hoc view gives with no filter.
        Assert.Equal("7 accounts", frm.DetailsStatusLabel.Text)
        frm.ToolStripComboBoxGroupBy.SelectedItem = "initials"
        ' One root node per distinct initials value, in this order.
        Assert.Equal({"<Not Set>", "J", "K", "M"}, NodeTexts(frm.TreeView1))
        ClickNode(frm.TreeView1, "J")
        Assert.Equal({"Alice Archer", "Bob Baker"}, Column(frm.DataGridView1))
        ' The "<Not Set>" group holds the rows where the value is missing.
        ClickNode(frm.TreeView1, "<Not Set>")
        Assert.Equal({"Carol Cole", "Dave Dunn", "Frank Fox"}, Column(frm.DataGridView1))

        ' Carol Cole moves out of <Not Set> only once Refresh rereads the directory.
        ADHelper.GetInstance.SetUserProperty("Carol Cole", "initials", "K")
        frm.ToolStripRefresh.PerformClick()
        ClickNode(frm.TreeView1, "K")
        Assert.Equal({"Carol Cole", "Grace Green"}, Column(frm.DataGridView1))
    End Sub

    <Fact>
    Public Sub ComputersHierarchyGroupsAndLists()
        Dim frm As frmHierarchy = Open(Of frmComputerHierarchy)(Main.mnuComputersHierarchy)
        Assert.Equal("6 computers", frm.DetailsStatusLabel.Text)
        frm.ToolStripComboBoxGroupBy.SelectedItem = "operatingSystem"
        Assert.Equal({"Windows 10 Pro", "Windows 11 Pro"}, NodeTexts(frm.TreeView1))
        ClickNode(frm.TreeView1, "Windows 11 Pro")
        Assert.Equal({"WS-ACTIVE01", "WS-NEVER01"}, Column(frm.DataGridView1))
    End Sub

    <Fact>
    Public Sub AdHocViewsNarrowTheTargetGroup()
        Dim frm As frmAdHoc = Open(Of frmAdHoc)(Main.mnuUsersAdHocView)
        frm.txtProperties.Text = "cn, department"
        ' Henry Hill also holds Sales but is not listed, as the filter only narrows the target
        ' group.
        frm.txtFilter.Text = "(department=Sales)"
        frm.btnRun.PerformClick()
        Assert.Equal({"Bob Baker", "Dave Dunn", "Grace Green"}, Column(frm.DataGridView1))
        Assert.Equal({"Sales", "Sales", "Sales"}, Column(frm.DataGridView1, "department"))
        ' An empty filter lists the whole target group again.
        frm.txtFilter.Text = ""
        frm.btnRun.PerformClick()
        Assert.Equal("7 accounts", frm.StatusLabel.Text)

        frm = Open(Of frmComputerAdHoc)(Main.mnuComputersAdHocView)
        ' The computer window starts with the helper's default property list.
        Assert.Equal(ADComputerHelper.GetInstance.DefaultProperties, frm.txtProperties.Text)
        frm.btnRun.PerformClick()
        Assert.Equal({"WS-ACTIVE01", "WS-STALE01", "WS-NEVER01", "WS-DISABLED01", "WS-PENDING01", "WS-EXCLUDED01"}, Column(frm.DataGridView1))
        ' A trailing asterisk matches any rest of the value; two computers run Windows 11.
        frm.txtFilter.Text = "(operatingSystem=Windows 11*)"
        frm.btnRun.PerformClick()
        Assert.Equal("2 computers", frm.StatusLabel.Text)
    End Sub

    <Fact>
    Public Sub DelegatesInBothGroupings()
        Dim frm As frmDelegates = Open(Of frmDelegates)(Main.DelegatesToolStripMenuItem)
        ' By default there is one node per delegator and then All, with every delegation listed;
        ' Alice Archer has two.
        Assert.Equal({"Alice Archer", "Carol Cole", "All"}, NodeTexts(frm.TreeView1))
        Assert.Equal({"Alice Archer", "Alice Archer", "Carol Cole"}, Column(frm.DataGridView1, "Delegator"))
        ClickNode(frm.TreeView1, "Alice Archer")
        Assert.Equal({"Bob Baker", "Grace Green"}, Column(frm.DataGridView1))

        ' Index 1 groups by delegate instead.
        frm.ToolStripComboBoxGroupBy.SelectedIndex = 1
        Assert.Equal({"Bob Baker", "Grace Green", "All"}, NodeTexts(frm.TreeView1))
        ClickNode(frm.TreeView1, "Grace Green")
        Assert.Equal({"Alice Archer", "Carol Cole"}, Column(frm.DataGridView1, "Delegator"))

        ' Adds a publicDelegatesBL line naming Carol Cole to Dave Dunn's entry in the LDIF copy,
        ' so after Refresh Dave Dunn appears as a delegate node.
        File.WriteAllText(DirectoryPath, File.ReadAllText(DirectoryPath).Replace("cn: Dave Dunn" & vbLf, "cn: Dave Dunn" & vbLf & "publicDelegatesBL: CN=Carol Cole,OU=Managed,DC=example,DC=local" & vbLf))
        frm.ToolStripRefresh.PerformClick()
        Assert.Equal({"Bob Baker", "Dave Dunn", "Grace Green", "All"}, NodeTexts(frm.TreeView1))

        ' A delegator's name is matched as written, parentheses and all.
        File.WriteAllText(DirectoryPath, File.ReadAllText(DirectoryPath).Replace("Carol Cole", "Carol Cole (IT)"))
        ' Every Carol Cole in the file, DNs included, now reads Carol Cole (IT).
        frm.ToolStripRefresh.PerformClick()
        ClickNode(frm.TreeView1, "Dave Dunn")
        Assert.Equal({"Carol Cole (IT)"}, Column(frm.DataGridView1, "Delegator"))
    End Sub

End Class
