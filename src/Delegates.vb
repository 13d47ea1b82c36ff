''' <summary>
''' Single shared instance that reads who acts for whom (publicDelegates) among the user target
''' group's accounts.
''' </summary>
Public Class Delegates

    Private Shared _delegates As Delegates

    Public Shared Function GetInstance() As Delegates
        If _delegates Is Nothing Then
            _delegates = New Delegates
        End If
        Return _delegates
    End Function

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Table "Delegators" holds each target group account that has delegates (cn); table
    ''' "Delegates" one row for each delegator and delegate (Delegator, cn and the delegate's account
    ''' columns). ADHelper keeps only the last value of a multi-valued attribute, so each
    ''' delegator's delegates are found through their back-link publicDelegatesBL. The directory is
    ''' read on every call.
    ''' </summary>
    Public Function GetDelegatorsToDelegates() As DataSet
        Dim h As ADHelper = ADHelper.GetInstance
        Dim TargetGroupDN As String = ""
        If My.Settings.UserManagementTargetGroupCN.Length > 0 Then
            TargetGroupDN = "CN=" & My.Settings.UserManagementTargetGroupCN & "," & My.Settings.LDAPOUDN
        End If

        Dim delegators As DataTable = h.getAccounts(h.LDAPRoot, "user", TargetGroupDN, "cn,distinguishedName", "(publicDelegates=*)")
        delegators.TableName = "Delegators"

        Dim delegatePairs As New DataTable("Delegates")
        delegatePairs.Columns.Add("Delegator")
        delegatePairs.Columns.Add("cn")
        For Each delegator As DataRow In delegators.Rows
            Dim found As DataTable = h.getAccounts(h.LDAPRoot, "user", "", "cn,sn,givenname,SAMAccountName,mail,initials", "(publicDelegatesBL=" & ADHelper.EscapeLdapFilterValue(delegator("distinguishedName")) & ")")
            found.TableName = delegatePairs.TableName
            found.Columns.Add("Delegator")
            For Each dr As DataRow In found.Rows
                dr("Delegator") = delegator("cn")
            Next
            delegatePairs.Merge(found)
        Next

        Dim ds As New DataSet
        ds.Tables.Add(delegators)
        ds.Tables.Add(delegatePairs)
        Return ds
    End Function

End Class
