' Runs each replacement set in turn: ProcessCleans hands every set to ProcessAClean. ProcessAClean
' searches the target group, for users through ADHelper or for computers through ADComputerHelper
' when the instance was built for computers, for objects whose attribute equals the set's current
' value. Unless evaluating, each match's cn is used to write the new value, and a failure on one
' object is caught so the rest still run. Every object yields a detail appended to a list kept
' across calls, and each set yields one summary returned to the caller.
Imports System.DirectoryServices
Imports System.Data


''' <summary>
''' Replaces one attribute value with another across the target group's users, or the computer
''' target group's computers. In evaluation mode it only reports the matches.
''' </summary>
Public Class AttributeCleanup
    ''' <summary>
    ''' Created on the first ProcessCleans call and never cleared, so details from later calls on
    ''' the same instance follow the earlier ones.
    ''' </summary>
    Private _AttributeCleanupResultDetails As AttributeCleanupResultDetailList
    Private _IsComputerCleanup As Boolean

    Public Sub New(Optional ByVal IsComputerCleanup As Boolean = False)
        _IsComputerCleanup = IsComputerCleanup
    End Sub

    Public ReadOnly Property AttributeCleanupResultDetails() As AttributeCleanupResultDetailList
        Get
            Return _AttributeCleanupResultDetails
        End Get
    End Property

    Public Function ProcessCleans(ByVal CleanupList As AttributeCleanupList, ByVal IsEvaluationOnly As Boolean) As AttributeCleanupResultList

        If _AttributeCleanupResultDetails Is Nothing Then
            _AttributeCleanupResultDetails = New AttributeCleanupResultDetailList
        End If

        Dim res As AttributeCleanupResultList
        res = New AttributeCleanupResultList

        Dim SetRes As AttributeCleanupResult
        Dim CleanupSet As AttributeCleanupSet

        For Each CleanupSet In CleanupList
            SetRes = ProcessAClean(CleanupSet, IsEvaluationOnly)
            res.Add(SetRes)
        Next

        Return res

    End Function

    Private Function ProcessAClean(ByVal CleanupSet As AttributeCleanupSet, ByVal IsEvaluationOnly As Boolean) As AttributeCleanupResult
        Dim ADH As ADHelper
        Dim CH As ADComputerHelper = ADComputerHelper.GetInstance
        Dim TargetDT As DataTable
        Dim WhereClause As String
        ADH = ADHelper.GetInstance
        Dim TargetGroupDN As String

        ' The user target group DN; it is replaced below when cleaning computers.
        If My.Settings.UserManagementTargetGroupCN.Length > 0 Then
            TargetGroupDN = "CN=" + My.Settings.UserManagementTargetGroupCN + "," + My.Settings.LDAPOUDN
        Else
            TargetGroupDN = ""
        End If


        ' Example: attribute "department" and current value "Sales" give (department=Sales), which
        ' is added to the target group search. Both are escaped, so "Sales (EMEA)" or "*" is matched
        ' as written.
        WhereClause = "(@AttributeName=@CurrentValue)"
        WhereClause = WhereClause.Replace("@AttributeName", ADHelper.EscapeLdapFilterValue(CleanupSet.AttributeName))
        WhereClause = WhereClause.Replace("@CurrentValue", ADHelper.EscapeLdapFilterValue(CleanupSet.CurrentValue))

        If _IsComputerCleanup Then
            TargetGroupDN = If(My.Settings.ComputerManagementTargetGroupCN.Length > 0, "CN=" + My.Settings.ComputerManagementTargetGroupCN + "," + My.Settings.LDAPOUDN, "")
            ' Only cn is loaded, because the write step looks each object up again by that name.
            TargetDT = CH.getComputers(CH.LDAPRoot, "computer", TargetGroupDN, "cn", WhereClause)
        Else
            TargetDT = ADH.getAccounts(ADH.LDAPRoot, "user", TargetGroupDN, "cn", WhereClause)
        End If

        Dim res As AttributeCleanupResult
        Dim Detail As AttributeCleanupResultDetail

        Dim CountCleaned As Integer = 0
        Dim IsCleaned As Boolean = False
        Dim CleanComments As String = ""
        Dim dr As DataRow
        ' Example: five matches where one write throws give NumberFound 5, NumberCleaned 4 and
        ' five details, one of them holding the exception text.
        For Each dr In TargetDT.Rows
            If Not IsEvaluationOnly Then
                Try
                    If _IsComputerCleanup Then
                        CH.SetUserProperty(dr("cn").ToString, CleanupSet.AttributeName, CleanupSet.NewValue)
                    Else
                        ADH.SetUserProperty(dr("cn").ToString, CleanupSet.AttributeName, CleanupSet.NewValue)
                    End If
                    CountCleaned += 1
                    IsCleaned = True
                    CleanComments = ""
                Catch ex As Exception
                    CleanComments = ex.ToString
                    IsCleaned = False
                End Try
            Else
                IsCleaned = False
                CleanComments = "Evaluation Only"
            End If

            Detail = New AttributeCleanupResultDetail(CleanupSet, dr("cn").ToString)
            Detail.IsCleaned = IsCleaned
            Detail.CleanComments = CleanComments
            _AttributeCleanupResultDetails.Add(Detail)

        Next
        ' Built after the loop, so the counts cover every row the search returned.
        res = New AttributeCleanupResult(CleanupSet)
        res.NumberFound = TargetDT.Rows.Count
        res.NumberCleaned = CountCleaned

        Return res
    End Function


End Class
