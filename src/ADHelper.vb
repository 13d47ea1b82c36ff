' Reads and changes Active Directory users through one shared instance, rooted at an LDAP path
' built from the application settings. Searches go through getAccounts. It builds an
' objectCategory filter with optional group and caller clauses, loads the requested attributes
' into a string-column DataTable via getSchemaTable and IterateResults, and then releases the
' search objects. Each write method finds one object by its escaped cn under the same root, binds
' to it, changes it and commits. AddTranslatedTimeStamp and AddTranslatedTimeString post-process a
' returned table by adding a DateTime column converted from an existing column.
Imports System.DirectoryServices
Imports System.Data
Imports System.Text.RegularExpressions


Public Class ADHelper
    ''' <summary>
    ''' Created on the first GetInstance call and reused afterwards; the private constructor stops
    ''' other code from making more instances.
    ''' </summary>
    Private Shared _adHelper As ADHelper

    Public Shared Function GetInstance() As ADHelper
        If _adHelper Is Nothing Then
            _adHelper = New ADHelper
        End If

        Return _adHelper

    End Function


    Public ReadOnly Property LDAPRoot() As String
        Get
            ' Plain concatenation with no separator, so the host setting must end exactly where
            ' the OU distinguished name begins; every search and bind in this class starts from
            ' this path.
            Return My.Settings.LDAPHostName + My.Settings.LDAPOUDN

        End Get
    End Property

    Private Sub New()

    End Sub

    ''' <summary>
    ''' Escapes each character that has meaning in an LDAP filter value as a backslash plus two hex
    ''' digits, e.g. a*(b) becomes a\2a\28b\29, so the value is compared literally. Each input
    ''' character is visited once, so an inserted backslash is never escaped again. Nothing is
    ''' returned unchanged.
    ''' </summary>
    Friend Shared Function EscapeLdapFilterValue(ByVal Value As String) As String
        If Value Is Nothing Then
            Return Value
        End If
        Dim sb As New System.Text.StringBuilder
        For Each ch As Char In Value
            Select Case ch
                Case "\"c
                    sb.Append("\5c")
                Case "*"c
                    sb.Append("\2a")
                Case "("c
                    sb.Append("\28")
                Case ")"c
                    sb.Append("\29")
                Case ChrW(0)
                    sb.Append("\00")
                Case Else
                    sb.Append(ch)
            End Select
        Next
        Return sb.ToString
    End Function


    ''' <summary>
    ''' Users under LDAPRoot, limited to members of the configured target group when its CN setting
    ''' is non-empty. The group is assumed to sit directly in the configured OU, so a CN setting of
    ''' Staff gives CN=Staff followed by the OU DN.
    ''' </summary>
    Public Function getTargetAccounts() As DataTable
        Dim TargetGroupDN As String
        If My.Settings.UserManagementTargetGroupCN.Length > 0 Then
            TargetGroupDN = "CN=" + My.Settings.UserManagementTargetGroupCN + "," + My.Settings.LDAPOUDN
        Else
            TargetGroupDN = ""
        End If


        Dim properties As String = "cn,sn,givenname,SAMAccountName,mail,initials,lastLogonTimestamp,modifyTimeStamp"
        Return getAccounts(LDAPRoot, "user", TargetGroupDN, properties)

    End Function

    ''' <summary>
    ''' Returns a DataSet holding the full account table as Accounts and, as Grouping1, the table
    ''' DataSetHelper builds from the GroupingAttribute column of a copy of it. GroupingAttribute
    ''' has to name one of the columns loaded below, such as company.
    ''' </summary>
    Public Function getTargetAccountsHierarchical(ByVal GroupingAttribute As String) As DataSet
        Dim ds As DataSet
        Dim DT1 As DataTable
        Dim DT2 As DataTable
        Dim dv As DataView


        Dim TargetGroupDN As String
        If My.Settings.UserManagementTargetGroupCN.Length > 0 Then
            TargetGroupDN = "CN=" + My.Settings.UserManagementTargetGroupCN + "," + My.Settings.LDAPOUDN
        Else
            TargetGroupDN = ""
        End If


        Dim properties As String = "cn,sn,givenname,SAMAccountName,mail,initials,company,lastLogonTimestamp,modifyTimeStamp"

        DT1 = getAccounts(LDAPRoot, "user", TargetGroupDN, properties)
        DT1.TableName = "Accounts"

        ds = New DataSet
        ds.Tables.Add(DT1)


        dv = New DataView(DT1)
        DT2 = DataSetHelper.selectDistinct(DataSetHelper.selectColumns(dv.ToTable, New String() {GroupingAttribute}))

        DT2.TableName = "Grouping1"
        ds.Tables.Add(DT2)

        Return ds

    End Function




    ''' <summary>
    ''' Runs a paged search under LDAPRoot and returns one row per found object. The columns come
    ''' from PropertiesCSV, so the table has one String column per requested name even when no
    ''' object holds that attribute. The list is split on commas with no trimming.
    ''' </summary>
    Public Function getAccounts(ByVal LDAPRoot As String, ByVal ObjectClass As String, ByVal GroupDN As String, ByVal PropertiesCSV As String, Optional ByVal ExtraFilter As String = "") As DataTable
        Dim rootEntry As New DirectoryEntry(LDAPRoot)
        Dim search As New DirectorySearcher()
        Dim results As SearchResultCollection
        Dim dt As DataTable

        Dim PropertyArray() As String = Regex.Split(PropertiesCSV, ",")

        With search
            .PropertiesToLoad.AddRange(PropertyArray)

            .SearchRoot = rootEntry

            ' Example: user, group DN CN=Staff,OU=X and extra clause (cn=Bob) give
            ' (&(objectCategory=user)(memberof=CN=Staff,OU=X)(cn=Bob)); each placeholder not used
            ' is replaced by nothing.
            Dim strFilter = "(&(objectCategory=" + ObjectClass + "){{GroupFilter}}{{ExtraFilter}})"
            ' GroupDN must not be Nothing because its Length is read; callers pass an empty string
            ' to drop the clause. The memberof comparison matches objects that list this DN
            ' directly.
            If GroupDN.Length > 0 Then
                strFilter = strFilter.Replace("{{GroupFilter}}", "(memberof=" + GroupDN + ")")
            Else
                strFilter = strFilter.Replace("{{GroupFilter}}", "")
            End If
            ' The extra clause is inserted verbatim, so it must already be a complete
            ' parenthesised filter with its values escaped, as AttributeCleanup builds it.
            If ExtraFilter.Length > 0 Then
                strFilter = strFilter.Replace("{{ExtraFilter}}", ExtraFilter)
            Else
                strFilter = strFilter.Replace("{{ExtraFilter}}", "")
            End If

            .Filter = strFilter

            ' A non-zero page size makes the search paged, so result sets larger than the server's
            ' size limit still come back complete.
            .PageSize = 50
        End With
        results = search.FindAll()

        DT = getSchemaTable(PropertiesCSV)
        IterateResults(results, DT)
        ' The results collection holds unmanaged search resources; it is disposed only after
        ' IterateResults has read it, and before the searcher that produced it.
        results.Dispose()

        search.Dispose()
        rootEntry.Dispose()
        Return DT
    End Function

    ''' <summary>
    ''' Looks up the group and the user by cn anywhere under LDAPRoot, taking the first match each
    ''' time. If either is missing, FindOne returns Nothing and reading its Path throws before
    ''' anything is changed.
    ''' </summary>
    Public Sub AddUserToGroup(ByVal GroupCN As String, ByVal UserCN As String)
        Dim rootEntry As New DirectoryEntry(LDAPRoot)
        Dim search As New DirectorySearcher()
        Dim resGroup As SearchResult
        Dim objGroup As DirectoryEntry
        Dim resUser As SearchResult
        Dim objUser As DirectoryEntry
        Dim bMember As Boolean
        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(GroupCN) + ")"
            .PageSize = 50
        End With
        resGroup = search.FindOne
        objGroup = New DirectoryEntry(resGroup.Path)

        ' The same searcher is reused; only its filter changes for the second lookup.
        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(UserCN) + ")"
            .PageSize = 50
        End With
        resUser = search.FindOne
        objUser = New DirectoryEntry(resUser.Path)

        ' IsMember and Add are ADSI group methods called by name with the member's ADsPath.
        ' Checking first means an existing member causes no write and no commit.
        bMember = Convert.ToBoolean(objGroup.Invoke("IsMember", New Object() {objUser.Path}))
        If bMember = False Then
            objGroup.Invoke("Add", New Object() {objUser.Path})
            objGroup.CommitChanges()
        End If
        objUser.Dispose()
        objGroup.Dispose()
        search.Dispose()
        rootEntry.Dispose()

    End Sub

    ''' <summary>
    ''' Same two lookups as AddUserToGroup but read-only; the ADSI IsMember result is converted to
    ''' Boolean and returned after all entries are disposed.
    ''' </summary>
    Public Function IsMemberOfGroup(ByVal GroupCN As String, ByVal UserCN As String) As Boolean
        Dim rootEntry As New DirectoryEntry(LDAPRoot)
        Dim search As New DirectorySearcher()
        Dim resGroup As SearchResult
        Dim objGroup As DirectoryEntry
        Dim resUser As SearchResult
        Dim objUser As DirectoryEntry
        Dim bMember As Boolean
        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(GroupCN) + ")"
            .PageSize = 50
        End With
        resGroup = search.FindOne
        objGroup = New DirectoryEntry(resGroup.Path)

        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(UserCN) + ")"
            .PageSize = 50
        End With
        resUser = search.FindOne
        objUser = New DirectoryEntry(resUser.Path)

        bMember = Convert.ToBoolean(objGroup.Invoke("IsMember", New Object() {objUser.Path}))
        objUser.Dispose()
        objGroup.Dispose()
        search.Dispose()
        rootEntry.Dispose()
        Return bMember

    End Function


    ''' <summary>
    ''' Adds one row per search result, copying each loaded attribute into the column of the same
    ''' name. Attributes with no matching column are skipped, and attributes an object lacks leave
    ''' DBNull. For a multi-valued attribute each value is assigned in turn, so only the last one
    ''' remains.
    ''' </summary>
    Private Sub IterateResults(ByVal SearchResults As SearchResultCollection, ByRef TargetDataTable As DataTable)
        Dim sr As SearchResult
        Dim dr As DataRow
        Dim rp As ResultPropertyValueCollection
        Dim PropName As String
        Dim value As Object

        For Each sr In SearchResults
            dr = TargetDataTable.NewRow
            'pull the matching column names out of the target table schema.
            For Each PropName In SearchResults.PropertiesLoaded
                ' Debug.WriteLine calls are compiled only into debug builds and have no effect on
                ' the table.
                Debug.WriteLine(PropName)
                rp = sr.Properties.Item(PropName)
                If Not (rp Is Nothing) Then
                    For Each value In rp
                        If TargetDataTable.Columns.Contains(PropName) Then
                            dr(PropName) = value
                        End If
                        Debug.WriteLine(value)
                    Next
                End If
            Next
            TargetDataTable.Rows.Add(dr)
        Next

    End Sub


    ''' <summary>
    ''' Fixed-column variant of the schema table; getAccounts uses the overload below, which takes
    ''' its columns from the property list.
    ''' </summary>
    Private Function getSchemaTable() As DataTable
        Dim dt As DataTable

        dt = New DataTable

        With dt.Columns

            .Add("SAMAccountName")
            .Add("sn")
            .Add("givenname")
            .Add("Mail")
            .Add("initials")
            .Add("lastLogonTimestamp")

        End With
        Return dt


    End Function

    ''' <summary>
    ''' Every column gets the default String type, so numeric attributes such as lastLogonTimestamp
    ''' are stored as text. The translation methods below turn them into dates.
    ''' </summary>
    Private Function getSchemaTable(ByVal ColumnsCSV As String) As DataTable
        Dim dt As New DataTable

        Dim ColumnArray() As String = Regex.Split(ColumnsCSV, ",")

        Dim col As String
        For Each col In ColumnArray
            dt.Columns.Add(col)
        Next
        Return dt
    End Function

    ''' <summary>
    ''' Adds a DateTime column and fills it from a column holding a Windows file-time count, which
    ''' DateTime.FromFileTime converts to local time; DBNull rows stay DBNull. The source column
    ''' must exist and the new column name must be unused, or the column calls throw.
    ''' </summary>
    Public Sub AddTranslatedTimeStamp(ByRef TargetDataTable As DataTable, ByVal TimeStampColumnName As String, ByVal TranslationColumnName As String)
        TargetDataTable.Columns.Add(TranslationColumnName, System.Type.GetType("System.DateTime"))

        Dim dr As DataRow
        For Each dr In TargetDataTable.Rows
            If Not IsDBNull(dr.Item(TimeStampColumnName)) Then
                ' The cell holds the count as text, as getAccounts stores lastLogonTimestamp, and
                ' it is converted to a number implicitly before the call.
                dr.Item(TranslationColumnName) = DateTime.FromFileTime(dr(TimeStampColumnName))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same pattern for a column holding a date as text, such as modifyTimeStamp. DateTime.Parse
    ''' follows the current culture and throws on text it cannot read, leaving earlier rows already
    ''' converted.
    ''' </summary>
    Public Sub AddTranslatedTimeString(ByRef TargetDataTable As DataTable, ByVal TimeStringColumnName As String, ByVal TranslationColumnName As String)
        TargetDataTable.Columns.Add(TranslationColumnName, System.Type.GetType("System.DateTime"))

        Dim dr As DataRow
        For Each dr In TargetDataTable.Rows
            If Not IsDBNull(dr.Item(TimeStringColumnName)) Then
                dr.Item(TranslationColumnName) = DateTime.Parse(dr(TimeStringColumnName))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Replaces only the first value of an existing attribute, keeping any others, or adds a value
    ''' when the attribute is absent. A Nothing value changes nothing, yet CommitChanges still runs.
    ''' </summary>
    Public Sub SetProperty(ByVal de As DirectoryEntry, ByVal PropertyName As String, ByVal PropertyValue As String)
        If Not PropertyValue Is Nothing Then
            If de.Properties.Contains(PropertyName) Then
                de.Properties.Item(PropertyName)(0) = PropertyValue
            Else
                de.Properties.Item(PropertyName).Add(PropertyValue)

            End If
        End If
        de.CommitChanges()
    End Sub

    ''' <summary>
    ''' Finds the first object under LDAPRoot whose cn matches and hands it to SetProperty, which
    ''' commits. AttributeCleanup calls this once per matched user.
    ''' </summary>
    Public Sub SetUserProperty(ByVal UserCN As String, ByVal PropertyName As String, ByVal PropertyValue As String)
        Dim rootEntry As New DirectoryEntry(LDAPRoot)
        rootEntry.AuthenticationType = AuthenticationTypes.Secure
        Dim search As New DirectorySearcher()
        Dim resUser As SearchResult
        Dim objUser As DirectoryEntry

        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(UserCN) + ")"
            .PageSize = 50
        End With
        resUser = search.FindOne
        objUser = New DirectoryEntry(resUser.Path)
        SetProperty(objUser, PropertyName, PropertyValue)
        objUser.Dispose()
        search.Dispose()
        rootEntry.Dispose()
    End Sub

    Public Sub DisableAccount(ByVal UserCN As String)
        Dim rootEntry As New DirectoryEntry(LDAPRoot)
        rootEntry.AuthenticationType = AuthenticationTypes.Secure
        Dim search As New DirectorySearcher()
        Dim resUser As SearchResult
        Dim objUser As DirectoryEntry

        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(UserCN) + ")"
            ' Client-side result caching is off, so the lookup is not served from a stored copy of
            ' earlier results.
            .CacheResults = False
        End With
        resUser = search.FindOne
        objUser = resUser.GetDirectoryEntry
        ' The value 2 is the account-disabled flag of userAccountControl, and OR sets it while
        ' keeping every other flag. For example 512 becomes 514, and an already disabled 514 stays
        ' 514.
        objUser.Properties("userAccountControl").Value = CInt(objUser.Properties("userAccountControl").Value) Or 2
        objUser.CommitChanges()
        objUser.Dispose()
        search.Dispose()
        rootEntry.Dispose()
    End Sub

    ''' <summary>
    ''' Puts the new text in front of the first value of the info attribute, newest first: existing
    ''' text old and comment new give new, CRLF, old. When info is absent, the comment becomes its
    ''' only value.
    ''' </summary>
    Public Sub AppendComment(ByVal UserCN As String, ByVal NewComment As String)

        Dim rootEntry As New DirectoryEntry(LDAPRoot)
        rootEntry.AuthenticationType = AuthenticationTypes.Secure
        Dim search As New DirectorySearcher()
        Dim resUser As SearchResult
        Dim objUser As DirectoryEntry

        With search
            .SearchRoot = rootEntry
            .Filter = "(cn=" + EscapeLdapFilterValue(UserCN) + ")"
            .PageSize = 50
        End With
        resUser = search.FindOne
        objUser = New DirectoryEntry(resUser.Path)

        If objUser.Properties.Contains("info") Then
            objUser.Properties("info")(0) = NewComment + vbCrLf & objUser.Properties("info")(0)
        Else
            objUser.Properties("info").Add(NewComment)
        End If
        objUser.CommitChanges()
        objUser.Dispose()
        search.Dispose()
        rootEntry.Dispose()


    End Sub

End Class
