''' <summary>
''' Shows delegation relationships from the DataSet returned by GetDelegatorsToDelegates, with its
''' "Delegators" and "Delegates" tables, as a tree of groups beside a grid of Delegates rows.
''' _groupingAttribute is the state shared by all handlers. It picks which names fill the tree and
''' which column a clicked node filters the grid on. Form_Load must set the helper before
''' BuildDefaultView runs. Changing the combo box or refreshing rebuilds the tree and resets the
''' grid to all rows.
''' </summary>
Public Class frmDelegates


#Region " Fields "

    Private _DelegateHelper As Delegates
    ''' <summary>
    ''' Column name in the Delegates table, either "Delegator" or "cn", used both to build the tree
    ''' and to filter the grid.
    ''' </summary>
    Private _groupingAttribute As String
#End Region

#Region " Event Handlers "

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _DelegateHelper = Delegates.GetInstance
        _groupingAttribute = "Delegator"
        With ToolStripComboBoxGroupBy.Items
            .Clear()
            .Add("Delegators to Delegates")
            .Add("Delegates to Delegators")
        End With
        BuildDefaultView()
    End Sub
    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' The DataSet is fetched again on each click, so the grid reflects current data.
        Dim ds As DataSet = _DelegateHelper.GetDelegatorsToDelegates
        Dim dv As New DataView(ds.Tables("Delegates"))
        If e.Node.Tag <> "All" Then
            ' Single quotes are doubled so the value stays one string literal in the filter, e.g.
            ' ab'c becomes 'ab''c'.
            dv.RowFilter = _groupingAttribute & " = '" & Replace(Convert.ToString(e.Node.Tag), "'", "''") & "'"
        End If
        dv.Sort = "Delegator, cn"
        DataGridView1.DataSource = dv
        DetailsStatusLabel.Text = dv.Count & " delegates"
    End Sub

    Private Sub ToolStripComboBoxGroupBy_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBoxGroupBy.SelectedIndexChanged
        ' "Delegates to Delegators" lists the delegates in the tree, each with the delegators it acts
        ' for.
        If ToolStripComboBoxGroupBy.SelectedIndex = 1 Then
            _groupingAttribute = "cn"
        Else
            _groupingAttribute = "Delegator"
        End If
        BuildDefaultView()
    End Sub

    Private Sub ToolStripRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripRefresh.Click
        BuildDefaultView()
    End Sub

#End Region

#Region " Methods "

    Private Sub BuildDefaultView()
        Dim ds As DataSet = _DelegateHelper.GetDelegatorsToDelegates
        Dim dv As New DataView(ds.Tables("Delegators"))
        If _groupingAttribute = "cn" Then
            ' ToTable(True, "cn") keeps distinct names, so a delegate acting for three delegators
            ' gets one node.
            dv = New DataView(ds.Tables("Delegates").DefaultView.ToTable(True, "cn"))
        End If
        dv.Sort = "cn"
        TreeView1.Nodes.Clear()
        For Each drv As DataRowView In dv
            Dim node As New TreeNode
            With node
                .Text = drv("cn")
                .Tag = drv("cn")
                .ImageIndex = 0
                .SelectedImageIndex = 1
            End With
            TreeView1.Nodes.Add(node)
        Next
        Dim nodeall As TreeNode = TreeView1.Nodes.Add("All")
        nodeall.Tag = "All"
        TreeView1.SelectedNode = nodeall
        GroupStatusLabel1.Text = dv.Count.ToString & " groups"

        ' Setting SelectedNode raises no NodeMouseClick, so the unfiltered grid is filled here.
        Dim dvall As New DataView(ds.Tables("Delegates"))
        dvall.Sort = "Delegator, cn"
        DataGridView1.DataSource = dvall
        DetailsStatusLabel.Text = dvall.Count & " accounts"
    End Sub
#End Region

End Class
