''' <summary>
''' frmAdHoc over the computer target group's computers, starting from ADComputerHelper's default
''' attributes.
''' </summary>
Public Class frmComputerAdHoc
    Inherits frmAdHoc

    Public Sub New()
        ' The base constructor has already run, so this title replaces any title it set.
        Text = "Computer Ad Hoc View"
    End Sub

    Protected Overrides ReadOnly Property DefaultProperties() As String
        Get
            ' The box starts with ADComputerHelper's attribute list instead of frmAdHoc's user
            ' attributes.
            Return ADComputerHelper.GetInstance.DefaultProperties
        End Get
    End Property

    Protected Overrides ReadOnly Property ItemName() As String
        Get
            Return "computers"
        End Get
    End Property

    Protected Overrides Function GetItems(ByVal PropertiesCSV As String, ByVal ExtraFilter As String) As DataTable
        Dim h As ADComputerHelper = ADComputerHelper.GetInstance
        Dim TargetGroupDN As String = ""
        ' An empty group setting leaves the DN empty, and getComputers receives it unchanged.
        If My.Settings.ComputerManagementTargetGroupCN.Length > 0 Then
            TargetGroupDN = "CN=" & My.Settings.ComputerManagementTargetGroupCN & "," & My.Settings.LDAPOUDN
        End If
        Return h.getComputers(h.LDAPRoot, "computer", TargetGroupDN, PropertiesCSV, ExtraFilter)
    End Function

End Class
