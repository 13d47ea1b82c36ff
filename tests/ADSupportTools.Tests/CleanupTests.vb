Imports System.Collections.Specialized

Public Class CleanupTests
    Inherits WindowTest

    <Fact>
    Public Sub StaleAccountsMarksAndDisables()
        Dim frm As frmCleanup = Open(Of frmCleanup)(Main.mnuUsersStaleAccounts)
        ' Never logged on counts as stale; pending disable is not listed as stale; disabled shows
        ' among the deletion candidates only.
        Assert.Equal({"Bob Baker", "Carol Cole", "Frank Fox"}, Column(frm.dgvStale))
        Assert.Equal({"Erin Evans"}, Column(frm.dgvDisable))
        Assert.Equal({"Dave Dunn"}, Column(frm.dgvDelete))
        ' The tab title carries the stale count, three here.
        Assert.Equal("3 stale accounts", frm.TabPageStale.Text)

        SelectRows(frm.dgvStale, "Bob Baker")
        ' One confirmation box, answered Yes; marking puts the account in the pending-disable
        ' group and writes a dated note to info.
        Assert.Equal(1, Answering(Sub() frm.btnMarkPendingDisable.PerformClick()))
        Assert.True(ADHelper.GetInstance.IsMemberOfGroup("Pending Disable Users", "Bob Baker"))
        ' Date.Today.ToString gives the date with a midnight time in the current culture's format,
        ' so the note must begin with exactly that text.
        Assert.StartsWith(Date.Today.ToString & " - identified as a stale login, marked as pending disable", Attribute("Bob Baker", "info"))
        ' A marked account leaves the stale list at once.
        Assert.Equal({"Carol Cole", "Frank Fox"}, Column(frm.dgvStale))

        SelectRows(frm.dgvDisable, "Erin Evans")
        Answering(Sub() frm.btnDisable.PerformClick())
        ' The disabled flag is added to the normal-account flag, not put in its place.
        Assert.Equal(514, CInt(Attribute("Erin Evans", "userAccountControl")))
        Dim Info As String = Attribute("Erin Evans", "info")
        Assert.StartsWith(Date.Today.ToString & " - disabled user account", Info)
        ' The new note goes first, and the note already there stays at the end after a CRLF.
        Assert.EndsWith(vbCrLf & "2020-01-10 - contractor, contract ended", Info)
        ' Disabling takes Erin Evans off the disable list.
        Assert.Empty(Column(frm.dgvDisable))
    End Sub

    <Fact>
    Public Sub StaleComputersMarksAndDisablesWithinTheNamePrefix()
        Dim frm As frmCleanup = Open(Of frmComputerCleanup)(Main.mnuComputersStaleComputers)
        ' As with users, a computer that never logged on counts as stale.
        Assert.Equal({"WS-STALE01", "WS-NEVER01", "WS-EXCLUDED01"}, Column(frm.dgvStale))
        Assert.Equal({"WS-PENDING01"}, Column(frm.dgvDisable))
        Assert.Equal({"WS-DISABLED01"}, Column(frm.dgvDelete))
        ' The delete tab's title counts its rows.
        Assert.Equal("1 computers to delete", frm.TabPageDelete.Text)

        SelectRows(frm.dgvStale, "WS-STALE01", "WS-NEVER01")
        Answering(Sub() frm.btnMarkPendingDisable.PerformClick())
        Assert.True(ADComputerHelper.GetInstance.IsMemberOfGroup("Pending Disable Computers", "WS-NEVER01"))
        ' A computer that never logged on gets no logon line.
        Assert.DoesNotContain("Last logon", CStr(Attribute("WS-NEVER01", "info")))
        ' Both marked computers leave the stale list; only WS-EXCLUDED01 stays.
        Assert.Equal({"WS-EXCLUDED01"}, Column(frm.dgvStale))

        SelectRows(frm.dgvDisable, "WS-PENDING01")
        Answering(Sub() frm.btnDisable.PerformClick())
        ' 4096 for a workstation trust account plus 2 for disabled gives 4098.
        Assert.Equal(4098, CInt(Attribute("WS-PENDING01", "userAccountControl")))
        Assert.StartsWith(Date.Today.ToString & " - disabled computer account", CStr(Attribute("WS-PENDING01", "info")))
    End Sub

    <Fact>
    Public Sub AnswerNoChangesNothing()
        Dim frm As frmCleanup = Open(Of frmCleanup)(Main.mnuUsersStaleAccounts)
        SelectRows(frm.dgvStale, "Bob Baker")
        ' Answering No leaves the account out of the group.
        Answering(Sub() frm.btnMarkPendingDisable.PerformClick(), "No")
        Assert.False(ADHelper.GetInstance.IsMemberOfGroup("Pending Disable Users", "Bob Baker"))
    End Sub

    <Fact>
    Public Sub ExcludedGroupsAreLeftOut()
        ' SetSetting keeps the old lists for Dispose to restore; these exclusions also filter the
        ' stale lists.
        SetSetting("UserManagementAttributeCleanupExcludedGroups", New StringCollection From {"Excluded Users"})
        SetSetting("ComputerManagementAttributeCleanupExcludedGroups", New StringCollection From {"Excluded Computers"})
        ' Frank Fox and WS-EXCLUDED01 drop out under these exclusions.
        Assert.Equal({"Bob Baker", "Carol Cole"}, Column(Open(Of frmCleanup)(Main.mnuUsersStaleAccounts).dgvStale))
        Assert.Equal({"WS-STALE01", "WS-NEVER01"}, Column(Open(Of frmComputerCleanup)(Main.mnuComputersStaleComputers).dgvStale))
    End Sub

    <Fact>
    Public Sub ASecondMarkAddsNoSecondComment()
        ' Called straight on the cleaner, with no window or message box.
        AccountCleaner.GetInstance.MarkAsPendingDisable("Bob Baker")
        Dim Info As String = Attribute("Bob Baker", "info")
        AccountCleaner.GetInstance.MarkAsPendingDisable("Bob Baker")
        ' A second mark of an account already pending leaves info unchanged.
        Assert.Equal(Info, Attribute("Bob Baker", "info"))
    End Sub

End Class
