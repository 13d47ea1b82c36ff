''' <summary>
''' Single shared instance that builds user account searches from application settings. Every date
''' cutoff and group name is read from settings on each call, so a settings change takes effect on
''' the next search.
''' </summary>
Public Class AccountCleaner
    Implements ICleaner

    Private Const _itemName As String = "accounts"

    Private Shared _accountCleaner As AccountCleaner
    ''' <summary>
    ''' Creates the instance on the first call and returns the same object on every later call.
    ''' </summary>
    Public Shared Function GetInstance() As AccountCleaner
        If _accountCleaner Is Nothing Then
            _accountCleaner = New AccountCleaner()
        End If

        Return _accountCleaner
    End Function

    ''' <summary>
    ''' Private so that GetInstance is the only way to get an instance.
    ''' </summary>
    Private Sub New()

    End Sub

#Region "Properties"

    Public ReadOnly Property ItemName As String Implements ICleaner.ItemName
        Get
            Return _itemName
        End Get
    End Property

    ''' <summary>
    ''' Builds one negated memberof clause for each configured group. Each group is assumed to sit
    ''' directly under LDAPOUDN. For example, groups A and B give
    ''' "(!memberof=CN=A,&lt;OU&gt;)(!memberof=CN=B,&lt;OU&gt;)". An empty collection gives "", so
    ''' nothing is excluded.
    ''' </summary>
    Public ReadOnly Property ExcludedGroupsFilter As String Implements ICleaner.ExcludedGroupsFilter
        Get
            Dim settings As My.MySettings = My.MySettings.Default
            Dim excludedGroups As System.Collections.Specialized.StringCollection = settings.UserManagementAttributeCleanupExcludedGroups
            Dim groupCN As String
            Dim result As String = ""
            For Each groupCN In excludedGroups
                result += "(!memberof=CN=" & groupCN & "," & settings.LDAPOUDN & ")"
            Next

            Return result
        End Get
    End Property

    ''' <summary>
    ''' The cutoff is recomputed from the current clock on every read, including the time of day.
    ''' With 90 configured days it is exactly 90 days before the moment of the call.
    ''' </summary>
    Public ReadOnly Property StaleLogonDate As Date Implements ICleaner.StaleLogonDate
        Get
            Dim settings As My.MySettings = My.MySettings.Default
            Return DateAdd(DateInterval.Day, settings.UserManagementStaleLogonDays * -1, Date.Now)
        End Get
    End Property

    Public ReadOnly Property StaleModifiedDate As Date Implements ICleaner.StaleModifiedDate
        Get
            Dim settings As My.MySettings = My.MySettings.Default
            Return DateAdd(DateInterval.Day, settings.UserManagementStaleModifiedDays * -1, Date.Now)
        End Get
    End Property

#End Region


    'Returns all disabled users in the target group whose last logon and last modification are older than the stale dates
    Public Function getDeletionCandidate() As System.Data.DataTable Implements ICleaner.getDeletionCandidate
        Dim h As ADHelper = ADHelper.GetInstance
        Dim targetOU As String

        Dim settings As My.MySettings = My.MySettings.Default

        'The target group is selected in the management form. A blank group indicates all users in the OU

        If settings.UserManagementTargetGroupCN.Length > 0 Then
            targetOU = "CN=" & settings.UserManagementTargetGroupCN & "," & settings.LDAPOUDN
        Else
            'Select all users in the root of the OU
            targetOU = ""
        End If

        Dim filter As String
        ' Bitwise AND matching rule on userAccountControl with value 2, so only accounts with the
        ' disabled bit set match.
        filter = "(userAccountControl:1.2.840.113556.1.4.803:=2)"
        filter &= Me.ExcludedGroupsFilter

        Dim properties As String
        properties = "cn,sn,givenname,SAMAccountName,mail,initials,lastLogonTimestamp,modifyTimeStamp"

        Dim tbl As System.Data.DataTable = h.getAccounts(h.LDAPRoot, "user", targetOU, properties, filter)

        ' The translated columns must exist before the row filter below is applied, because the
        ' filter refers to LastLogonDate and LastModifiedDate by name.
        h.AddTranslatedTimeStamp(tbl, "lastlogontimestamp", "LastLogonDate")
        h.AddTranslatedTimeString(tbl, "modifytimestamp", "LastModifiedDate")

        Dim dv As DataView
        Dim rowFilter As String
        ' A missing date is treated as 1900, so an account that never logged on or has no modify
        ' time counts as stale. A row is kept only when both dates are older than their cutoffs.
        rowFilter = "ISNULL(LastLogonDate,'01/01/1900') < '" & StaleLogonDate & "'"
        rowFilter &= " AND "
        rowFilter &= "ISNULL(LastModifiedDate,'01/01/1900') < '" & StaleModifiedDate & "'"
        dv = New DataView(tbl)
        dv.RowFilter = rowFilter

        Return dv.ToTable
    End Function

    Public Function getDisableCandidates() As System.Data.DataTable Implements ICleaner.getDisableCandidates
        'Identifies all enabled members of the pending disable group that are still stale and translates domain dates
        Dim h As ADHelper = ADHelper.GetInstance
        Dim targetOU As String

        Dim settings As My.MySettings = My.MySettings.Default

        'The target group is selected in the management form. A blank group indicates all users in the OU
        'The pending disable group is defined in the user management form. Its purpose is to easily identify and report on accounts that
        'have already been flagged as no longer being actively used

        If settings.UserManagementTargetGroupCN.Length > 0 Then
            targetOU = "CN=" & settings.UserManagementTargetGroupCN & "," & settings.LDAPOUDN
        Else
            'Select all users in the root of the OU
            targetOU = ""
        End If

        Dim filter As String
        ' The leading "!" inverts the disabled bit test, so only enabled accounts match.
        filter = "(!userAccountControl:1.2.840.113556.1.4.803:=2)"
        filter &= Me.ExcludedGroupsFilter

        Dim properties As String
        properties = "cn,sn,givenname,SAMAccountName,mail,initials,lastLogonTimestamp,modifyTimeStamp"
        Dim pendingDisableGroupDN As String
        ' The pending disable group is assumed to sit directly under LDAPOUDN, the same as the
        ' target group.
        pendingDisableGroupDN = "CN=" & settings.UserManagementPendingDisableGroupCN & "," & settings.LDAPOUDN

        ' The search is limited to pending disable group members, not to the target group. The
        ' target group setting therefore does not narrow this list.
        Dim tbl As System.Data.DataTable = h.getAccounts(h.LDAPRoot, "user", pendingDisableGroupDN, properties, filter)

        h.AddTranslatedTimeStamp(tbl, "lastlogontimestamp", "LastLogonDate")
        h.AddTranslatedTimeString(tbl, "modifytimestamp", "LastModifiedDate")

        Dim dv As DataView
        Dim rowFilter As String
        rowFilter = "ISNULL(LastLogonDate,'01/01/1900') < '" & StaleLogonDate & "'"
        rowFilter &= " AND "
        rowFilter &= "ISNULL(LastModifiedDate,'01/01/1900') < '" & StaleModifiedDate & "'"
        dv = New DataView(tbl)
        dv.RowFilter = rowFilter

        Return dv.ToTable
    End Function


    Public Function getStaleItems() As System.Data.DataTable Implements ICleaner.getStaleItems
        'Identifies all enabled users in the target group that are stale and not yet marked as pending disable, and translates domain dates
        Dim h As ADHelper = ADHelper.GetInstance
        Dim targetOU As String

        Dim settings As My.MySettings = My.MySettings.Default

        'The target group is selected in the management form. A blank group indicates all users in the OU
        'The pending disable group is defined in the user management form. Its purpose is to easily identify and report on accounts that
        'have already been flagged as no longer being actively used

        If settings.UserManagementTargetGroupCN.Length > 0 Then
            targetOU = "CN=" & settings.UserManagementTargetGroupCN & "," & settings.LDAPOUDN
        Else
            'Select all users in the root of the OU
            targetOU = ""
        End If

        Dim filter As String
        filter = "(!userAccountControl:1.2.840.113556.1.4.803:=2)"
        ' Leaves out accounts that are already flagged, so repeated runs do not return them again.
        filter &= "(!memberof=CN=" & settings.UserManagementPendingDisableGroupCN & "," & settings.LDAPOUDN & ")"
        filter &= Me.ExcludedGroupsFilter

        Dim properties As String
        properties = "cn,sn,givenname,SAMAccountName,mail,initials,lastLogonTimestamp,modifyTimeStamp"

        Dim tbl As System.Data.DataTable = h.getAccounts(h.LDAPRoot, "user", targetOU, properties, filter)

        h.AddTranslatedTimeStamp(tbl, "lastlogontimestamp", "LastLogonDate")
        h.AddTranslatedTimeString(tbl, "modifytimestamp", "LastModifiedDate")

        Dim dv As DataView
        Dim rowFilter As String
        rowFilter = "ISNULL(LastLogonDate,'01/01/1900') < '" & StaleLogonDate & "'"
        rowFilter &= " AND "
        rowFilter &= "ISNULL(LastModifiedDate,'01/01/1900') < '" & StaleModifiedDate & "'"
        dv = New DataView(tbl)
        dv.RowFilter = rowFilter

        Return dv.ToTable
    End Function

    Public Sub MarkAsPendingDisable(ByVal UserCN As String, Optional ByVal LastLogonDate As Date = Nothing, Optional ByVal LastModifiedDate As Date = Nothing) Implements ICleaner.MarkAsPendingDisable
        'Identify the group
        'Add the user account to the group
        'Append a comment for that user to specify the last login date and pending disable status
        Dim h As ADHelper = ADHelper.GetInstance

        ' The membership check means a second call for the same account adds neither the group nor
        ' another comment.
        If h.IsMemberOfGroup(My.Settings.UserManagementPendingDisableGroupCN, UserCN) = False Then
            h.AddUserToGroup(My.Settings.UserManagementPendingDisableGroupCN, UserCN)
            Dim comments As String
            ' Date.Today.ToString uses the current culture format and includes a midnight time
            ' part.
            comments = Date.Today.ToString & " - identified as a stale login, marked as pending disable"
            ' An omitted Date parameter equals the default Date value, so the logon line is
            ' skipped. The modified line below is always written, even when its date was omitted.
            If LastLogonDate <> Nothing Then
                comments &= vbNewLine & "Last logon date of " & LastLogonDate.ToString
            End If
            comments &= vbNewLine & "Last modified " & LastModifiedDate.ToString
            h.AppendComment(UserCN, comments)
        End If
    End Sub

    ''' <summary>
    ''' The account is disabled before the comment is added, so a failed disable leaves no comment.
    ''' There is no membership check, so each call appends another comment.
    ''' </summary>
    Public Sub DisableItem(ByVal UserCN As String, Optional ByVal LastLogonDate As Date = Nothing, Optional ByVal LastModifiedDate As Date = Nothing) Implements ICleaner.DisableItem
        Dim h As ADHelper = ADHelper.GetInstance
        'First disable the account
        h.DisableAccount(UserCN)
        Dim comments As String
        comments = Date.Today.ToString & " - disabled user account, previously identified as a stale login and marked as pending disable"
        If LastLogonDate <> Nothing Then
            comments &= vbNewLine & "Last logon date of " & LastLogonDate.ToString
        Else
            comments &= vbNewLine & "Last logon date not present"
        End If
        comments &= vbNewLine & "Last modified " & LastModifiedDate.ToString
        h.AppendComment(UserCN, comments)
    End Sub

End Class
