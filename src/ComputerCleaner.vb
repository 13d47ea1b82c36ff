''' <summary>
''' Single shared instance that finds stale computers as AccountCleaner finds stale user accounts,
''' with the ComputerManagement settings. Searches go through ADComputerHelper, so the computer name
''' prefix applies to each of them.
''' </summary>
Public Class ComputerCleaner
    Implements ICleaner

    Private Const _itemName As String = "computers"

    Private Shared _computerCleaner As ComputerCleaner

    Public Shared Function GetInstance() As ComputerCleaner
        If _computerCleaner Is Nothing Then
            _computerCleaner = New ComputerCleaner()
        End If
        Return _computerCleaner
    End Function

    Private Sub New()

    End Sub

#Region "Properties"

    Public ReadOnly Property ItemName As String Implements ICleaner.ItemName
        Get
            Return _itemName
        End Get
    End Property

    ''' <summary>
    ''' One negated memberof clause for each excluded group, each assumed to sit directly under
    ''' LDAPOUDN.
    ''' </summary>
    Public ReadOnly Property ExcludedGroupsFilter As String Implements ICleaner.ExcludedGroupsFilter
        Get
            Dim result As String = ""
            For Each groupCN As String In My.Settings.ComputerManagementAttributeCleanupExcludedGroups
                result &= "(!memberof=CN=" & groupCN & "," & My.Settings.LDAPOUDN & ")"
            Next
            Return result
        End Get
    End Property

    Public ReadOnly Property StaleLogonDate As Date Implements ICleaner.StaleLogonDate
        Get
            Return DateAdd(DateInterval.Day, My.Settings.ComputerManagementStaleLogonDays * -1, Date.Now)
        End Get
    End Property

    Public ReadOnly Property StaleModifiedDate As Date Implements ICleaner.StaleModifiedDate
        Get
            Return DateAdd(DateInterval.Day, My.Settings.ComputerManagementStaleModifiedDays * -1, Date.Now)
        End Get
    End Property

#End Region

    Private ReadOnly Property TargetGroupDN As String
        Get
            If My.Settings.ComputerManagementTargetGroupCN.Length > 0 Then
                Return "CN=" & My.Settings.ComputerManagementTargetGroupCN & "," & My.Settings.LDAPOUDN
            End If
            'All computers in the root of the OU
            Return ""
        End Get
    End Property

    'Disabled computers in the target group whose last logon and last modification are older than the stale dates
    Public Function getDeletionCandidate() As DataTable Implements ICleaner.getDeletionCandidate
        Return getStaleComputers(TargetGroupDN, "(userAccountControl:1.2.840.113556.1.4.803:=2)" & ExcludedGroupsFilter)
    End Function

    'Enabled members of the pending disable group that are still stale
    Public Function getDisableCandidates() As DataTable Implements ICleaner.getDisableCandidates
        Dim pendingDisableGroupDN As String = "CN=" & My.Settings.ComputerManagementPendingDisableGroupCN & "," & My.Settings.LDAPOUDN
        Return getStaleComputers(pendingDisableGroupDN, "(!userAccountControl:1.2.840.113556.1.4.803:=2)" & ExcludedGroupsFilter)
    End Function

    'Enabled computers in the target group that are stale and not yet marked as pending disable
    Public Function getStaleItems() As DataTable Implements ICleaner.getStaleItems
        Dim filter As String = "(!userAccountControl:1.2.840.113556.1.4.803:=2)"
        filter &= "(!memberof=CN=" & My.Settings.ComputerManagementPendingDisableGroupCN & "," & My.Settings.LDAPOUDN & ")"
        Return getStaleComputers(TargetGroupDN, filter & ExcludedGroupsFilter)
    End Function

    ''' <summary>
    ''' The group's computers that match the filter, with their domain dates translated, kept when
    ''' both dates are older than their cutoffs. A missing date counts as stale.
    ''' </summary>
    Private Function getStaleComputers(ByVal GroupDN As String, ByVal Filter As String) As DataTable
        Dim h As ADComputerHelper = ADComputerHelper.GetInstance
        Dim tbl As DataTable = h.getComputers(h.LDAPRoot, "computer", GroupDN, h.DefaultProperties, Filter)

        h.AddTranslatedTimeStamp(tbl, "lastlogontimestamp", "LastLogonDate")
        h.AddTranslatedTimeString(tbl, "modifytimestamp", "LastModifiedDate")

        Dim rowFilter As String
        rowFilter = "ISNULL(LastLogonDate,'01/01/1900') < '" & StaleLogonDate & "'"
        rowFilter &= " AND "
        rowFilter &= "ISNULL(LastModifiedDate,'01/01/1900') < '" & StaleModifiedDate & "'"
        Dim dv As New DataView(tbl)
        dv.RowFilter = rowFilter
        Return dv.ToTable
    End Function

    Public Sub MarkAsPendingDisable(ByVal ComputerCN As String, Optional ByVal LastLogonDate As Date = Nothing, Optional ByVal LastModifiedDate As Date = Nothing) Implements ICleaner.MarkAsPendingDisable
        Dim h As ADComputerHelper = ADComputerHelper.GetInstance

        ' A computer already in the group gets neither the group nor another comment.
        If h.IsMemberOfGroup(My.Settings.ComputerManagementPendingDisableGroupCN, ComputerCN) = False Then
            h.AddUserToGroup(My.Settings.ComputerManagementPendingDisableGroupCN, ComputerCN)
            Dim comments As String
            comments = Date.Today.ToString & " - identified as a stale computer, marked as pending disable"
            If LastLogonDate <> Nothing Then
                comments &= vbNewLine & "Last logon date of " & LastLogonDate.ToString
            End If
            comments &= vbNewLine & "Last modified " & LastModifiedDate.ToString
            h.AppendComment(ComputerCN, comments)
        End If
    End Sub

    Public Sub DisableItem(ByVal ComputerCN As String, Optional ByVal LastLogonDate As Date = Nothing, Optional ByVal LastModifiedDate As Date = Nothing) Implements ICleaner.DisableItem
        Dim h As ADComputerHelper = ADComputerHelper.GetInstance
        h.DisableAccount(ComputerCN)
        Dim comments As String
        comments = Date.Today.ToString & " - disabled computer account, previously identified as a stale computer and marked as pending disable"
        If LastLogonDate <> Nothing Then
            comments &= vbNewLine & "Last logon date of " & LastLogonDate.ToString
        Else
            comments &= vbNewLine & "Last logon date not present"
        End If
        comments &= vbNewLine & "Last modified " & LastModifiedDate.ToString
        h.AppendComment(ComputerCN, comments)
    End Sub

End Class
