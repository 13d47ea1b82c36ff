''' <summary>
''' Lists a cleaner's stale, to-disable and to-delete items in three grids, and titles each tab with
''' its row count. Load sets _Cleaner from CreateCleaner before the first LoadLists, because every
''' list and both buttons go through it. Marking or disabling passes each selected row to one of the
''' cleaner's methods, then reloads all three lists so that moved items show under their new tab.
''' </summary>
Public Class frmCleanup

    ''' <summary>
    ''' Nothing until Load runs; the button handlers bind to it when clicked.
    ''' </summary>
    Private _Cleaner As ICleaner

    ''' <summary>
    ''' The cleaner the window works through; frmComputerCleanup gives the computers' one.
    ''' </summary>
    Protected Overridable Function CreateCleaner() As ICleaner
        Return AccountCleaner.GetInstance
    End Function

    Private Sub frmCleanup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        _Cleaner = CreateCleaner()
        LoadLists()
    End Sub

    Private Sub LoadLists()
        Cursor.Current = Cursors.WaitCursor
        lblCutoffs.Text = "Stale: last logon before " & _Cleaner.StaleLogonDate & " and last modified before " & _Cleaner.StaleModifiedDate
        TabPageStale.Text = ShowList(dgvStale, _Cleaner.getStaleItems) & " stale " & _Cleaner.ItemName
        TabPageDisable.Text = ShowList(dgvDisable, _Cleaner.getDisableCandidates) & " " & _Cleaner.ItemName & " to disable"
        TabPageDelete.Text = ShowList(dgvDelete, _Cleaner.getDeletionCandidate) & " " & _Cleaner.ItemName & " to delete"
        Cursor.Current = Cursors.Default
    End Sub

    Private Function ShowList(ByVal Grid As DataGridView, ByVal Items As DataTable) As Integer
        Grid.DataSource = Items
        ' Binding can leave a row selected, and a button pressed right after a reload would then
        ' act on a row the user never chose.
        Grid.ClearSelection()
        Return Items.Rows.Count
    End Function

    Private Sub btnMarkPendingDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMarkPendingDisable.Click
        ProcessSelected(dgvStale, "Mark the {0} selected {1} as pending disable?", AddressOf _Cleaner.MarkAsPendingDisable)
    End Sub

    Private Sub btnDisable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisable.Click
        ProcessSelected(dgvDisable, "Disable the {0} selected {1}?", AddressOf _Cleaner.DisableItem)
    End Sub

    ''' <summary>
    ''' Asks first, then hands each selected row's cn and dates to the cleaner and reloads the lists.
    ''' A date that is DBNull is left out.
    ''' </summary>
    Private Sub ProcessSelected(ByVal Grid As DataGridView, ByVal Question As String, ByVal Process As Action(Of String, Date, Date))
        ' The count fills {0} and the item name fills {1}; three selected computers give "Disable
        ' the 3 selected computers?".
        Dim Msg As String = String.Format(Question, Grid.SelectedRows.Count, _Cleaner.ItemName)
        If Grid.SelectedRows.Count = 0 OrElse MessageBox.Show(Msg, Application.ProductName, MessageBoxButtons.YesNo) <> Windows.Forms.DialogResult.Yes Then
            Return
        End If
        For Each row As DataGridViewRow In Grid.SelectedRows
            ' A grid bound to a DataTable holds DataRowViews, so the underlying row gives the cn,
            ' LastLogonDate and LastModifiedDate columns by name.
            Dim dr As DataRow = CType(row.DataBoundItem, DataRowView).Row
            ' Rows are handled one at a time; if a call throws, the rows before it stay changed
            ' and LoadLists is not reached.
            Process(dr("cn").ToString, DateOrNothing(dr("LastLogonDate")), DateOrNothing(dr("LastModifiedDate")))
        Next
        LoadLists()
    End Sub

    Private Shared Function DateOrNothing(ByVal Value As Object) As Date
        ' Nothing as a Date is Date.MinValue, which ComputerCleaner tests with "<> Nothing" to
        ' leave the last logon line out of its comment.
        If IsDBNull(Value) Then Return Nothing
        Return CDate(Value)
    End Function

End Class
