Public Class frmAdHoc

    ''' <summary>
    ''' The attributes the box starts with: those getTargetAccounts loads.
    ''' </summary>
    Protected Overridable ReadOnly Property DefaultProperties() As String
        Get
            Return "cn,sn,givenname,SAMAccountName,mail,initials,lastLogonTimestamp,modifyTimeStamp"
        End Get
    End Property

    Protected Overridable ReadOnly Property ItemName() As String
        Get
            Return "accounts"
        End Get
    End Property

    ''' <summary>
    ''' The target group's items that match the filter clause, with the attributes listed. An empty
    ''' clause gives the whole group.
    ''' </summary>
    Protected Overridable Function GetItems(ByVal PropertiesCSV As String, ByVal ExtraFilter As String) As DataTable
        Dim h As ADHelper = ADHelper.GetInstance
        Dim TargetGroupDN As String = ""
        If My.Settings.UserManagementTargetGroupCN.Length > 0 Then
            TargetGroupDN = "CN=" + My.Settings.UserManagementTargetGroupCN + "," + My.Settings.LDAPOUDN
        End If
        Return h.getAccounts(h.LDAPRoot, "user", TargetGroupDN, PropertiesCSV, ExtraFilter)
    End Function

    Private Sub frmAdHoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtProperties.Text = DefaultProperties
    End Sub

    Private Sub btnRun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRun.Click
        Cursor.Current = Cursors.WaitCursor
        ' Attribute names hold no spaces, so "cn, mail" is read as "cn,mail".
        Dim dt As DataTable = GetItems(txtProperties.Text.Replace(" ", ""), txtFilter.Text.Trim)
        DataGridView1.DataSource = dt
        StatusLabel.Text = dt.Rows.Count & " " & ItemName
        Cursor.Current = Cursors.Default
    End Sub

End Class
