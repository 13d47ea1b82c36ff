''' <summary>
''' Shows items from an ITargetItems source in a grid and can group them by a chosen column into
''' tree nodes. Load builds the ungrouped view, which fills the group-by list with the table's
''' column names. Picking a column asks the source to regroup and lists each distinct value as a
''' node. Clicking a node filters the grid to that value. _Items and _groupingAttribute are shared
''' by all handlers, so Load must run first.
''' </summary>
Public Class frmHierarchy

    Private _Items As ITargetItems
    Private _groupingAttribute As String

    ''' <summary>
    ''' The items the window shows; frmComputerHierarchy gives the computers.
    ''' </summary>
    Protected Overridable Function CreateItems() As ITargetItems
        Return New TargetAccounts
    End Function

    Private Sub frmHierarchy_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The overridable factory lets a subclass pick the source before any view is built.
        _Items = CreateItems()
        BuildDefaultView()
    End Sub

    Private Sub TreeView1_NodeMouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeNodeMouseClickEventArgs) Handles TreeView1.NodeMouseClick
        ' Group nodes carry a Tag of "Group-" plus their value, set in BuildGroupedView.
        If e.Node.Tag.ToString.StartsWith("Group") Then
            Dim dv As DataView
            Dim strGroup As String = e.Node.Tag.ToString.Substring("Group-".Length)
            ' "<Not Set>" maps back to an empty string, and ISNULL in the filter makes null cells
            ' match it.
            If strGroup = "<Not Set>" Then strGroup = ""
            dv = New DataView(_Items.DataSet.Tables(_Items.CoreTableName))
            Dim filterExpression As String = "ISNULL([@GroupingAttribute],'') = '@GroupValue'"
            filterExpression = filterExpression.Replace("@GroupingAttribute", _groupingAttribute)
            ' Quotes are doubled so a value such as O'Neil becomes 'O''Neil' in the filter.
            filterExpression = filterExpression.Replace("@GroupValue", strGroup.Replace("'", "''"))
            dv.RowFilter = filterExpression
            dv.Sort = "cn"
            DataGridView1.DataSource = dv
            DetailsStatusLabel.Text = dv.Count & " " & _Items.ItemName
        End If
    End Sub


    Private Sub ToolStripComboBoxGroupBy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBoxGroupBy.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        DataGridView1.DataSource = Nothing
        ' Empty text means no grouping, so the flat view is rebuilt.
        _groupingAttribute = ToolStripComboBoxGroupBy.Text
        If _groupingAttribute <> "" Then
            BuildGroupedView(_groupingAttribute)
        Else
            BuildDefaultView()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub ToolStripRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripRefresh.Click
        Cursor.Current = Cursors.WaitCursor
        ' The data is reloaded before either view is rebuilt with the current combo text.
        _Items.Refresh()
        _groupingAttribute = ToolStripComboBoxGroupBy.Text
        If _groupingAttribute <> "" Then
            BuildGroupedView(_groupingAttribute)
        Else
            BuildDefaultView()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub BuildDefaultView()
        Dim dv As New DataView(_Items.DataSet.Tables(_Items.CoreTableName))
        dv.Sort = "cn"
        DataGridView1.DataSource = dv
        DetailsStatusLabel.Text = dv.Count & " " & _Items.ItemName
        TreeView1.Nodes.Clear()

        ' The copied table is used only to list column names as grouping choices.
        Dim dt As DataTable = dv.ToTable
        ToolStripComboBoxGroupBy.Items.Clear()
        For Each dc As DataColumn In dt.Columns
            ToolStripComboBoxGroupBy.Items.Add(dc.ColumnName)
        Next
    End Sub

    Private Sub BuildGroupedView(ByVal GroupedAttribute As String)
        ' SetGrouping is expected to fill the "Grouping1" table, whose first column holds the
        ' group values.
        _Items.SetGrouping(GroupedAttribute)

        Dim dv As New DataView(_Items.DataSet.Tables("Grouping1"))
        dv.Sort = dv.Table.Columns(0).ColumnName
        TreeView1.Nodes.Clear()
        Dim strName As String
        For Each dr As DataRow In dv.ToTable.Rows
            If Not IsDBNull(dr(0)) Then
                ' Null group values become "<Not Set>", which the node click handler turns back
                ' into an empty match.
                strName = dr(0)
            Else
                strName = "<Not Set>"
            End If
            Dim treenode As New TreeNode
            With treenode
                .Text = strName
                .Tag = "Group-" & strName
                .ImageIndex = 0
                .SelectedImageIndex = 1
            End With
            TreeView1.Nodes.Add(treenode)
        Next
        GroupStatusLabel1.Text = dv.Count.ToString & " groups"
    End Sub
End Class
