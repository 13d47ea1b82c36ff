' Queries and updates directory entries through System.DirectoryServices, exposed as one shared
' instance from GetInstance. Computer listings go through getComputers, which builds its filter
' from settings (a target group and a name prefix), runs a paged search and copies each result
' into a table whose columns come from the same property list. The hierarchical variant wraps that
' table in a DataSet with a second grouping table. The account methods bind to LDAPRoot, find a
' group or user by an escaped cn, then check membership, add to a group, set a property, set the
' disabled flag or prepend to the info attribute. The timestamp helpers add DateTime columns to a
' table that is already filled, so they run after a search.
Imports System.DirectoryServices
Imports System.Text.RegularExpressions

Public Class ADComputerHelper

    ''' <summary>
    ''' The comma-separated attribute list serves both as the searcher's PropertiesToLoad and as the
    ''' result table's column names, so the two always match.
    ''' </summary>
    Private Const _defaultProperties As String = "cn,description,operatingSystem,lastLogonTimestamp,modifyTimeStamp"

    Private Shared _adHelper As ADComputerHelper
    ''' <summary>
    ''' Creates the instance on the first call and returns that same object afterwards; the private
    ''' constructor leaves this as the only way to get one.
    ''' </summary>
    Public Shared Function GetInstance() As ADComputerHelper
        If _adHelper Is Nothing Then
            _adHelper = New ADComputerHelper()
        End If

        Return _adHelper
    End Function

    Private Sub New()

    End Sub

    Public ReadOnly Property LDAPRoot() As String
        Get
            ' Joins the two settings with no separator, so any separator between host and DN has
            ' to be part of the host name setting.
            Return My.Settings.LDAPHostName & My.Settings.LDAPOUDN
        End Get
    End Property

    Public ReadOnly Property DefaultProperties As String
        Get
            Return _defaultProperties
        End Get
    End Property

    ''' <summary>
    ''' Backslash is replaced first so the backslashes added by later replacements are not escaped
    ''' again; e.g. "a*(b)" becomes "a\2a\28b\29". Nothing yields an empty string.
    ''' </summary>
    Private Shared Function EscapeFilterValue(ByVal Value As String) As String
        If Value Is Nothing Then Return ""
        Return Value.Replace("\", "\5c").Replace("*", "\2a").Replace("(", "\28").Replace(")", "\29").Replace(Chr(0), "\00")
    End Function

    Public Function getTargetComputers() As System.Data.DataTable
        Dim targetOU As String

        ' A non-empty group setting becomes a group DN under the configured OU, which getComputers
        ' turns into a memberof clause; an empty one adds no group clause.
        If My.Settings.ComputerManagementTargetGroupCN.Length > 0 Then
            'Only computers in the selected group
            targetOU = "CN=" & My.Settings.ComputerManagementTargetGroupCN & "," & My.Settings.LDAPOUDN
        Else
            'Select all computers in the root of the OU
            targetOU = ""
        End If

        Return getComputers(Me.LDAPRoot, "computer", targetOU, _defaultProperties)

    End Function

    Public Function getTargetComputersHierarchical(ByVal GroupingAttribute As String) As DataSet
        Dim targetOU As String

        If My.Settings.ComputerManagementTargetGroupCN.Length > 0 Then
            'Only computers in the selected group
            targetOU = "CN=" & My.Settings.ComputerManagementTargetGroupCN & "," & My.Settings.LDAPOUDN
        Else
            'Select all computers in the root of the OU
            targetOU = ""
        End If

        ' The table is named "Computers" so callers can find it in the DataSet next to
        ' "Grouping1".
        Dim computers As DataTable = getComputers(Me.LDAPRoot, "computer", targetOU, _defaultProperties)
        computers.TableName = "Computers"

        Dim ds As New DataSet
        ds.Tables.Add(computers)

        Dim computersView As DataView = New DataView(computers)
        ' The grouping table is built from a copy of the computers table, reduced to the
        ' GroupingAttribute column by the DataSetHelper calls, so the "Computers" table itself is
        ' left unchanged.
        Dim groupedList As DataTable = DataSetHelper.selectDistinct(DataSetHelper.selectColumns(computersView.ToTable(), GroupingAttribute))
        groupedList.TableName = "Grouping1"
        ds.Tables.Add(groupedList)

        Return ds
    End Function

    Public Function getComputers(ByVal LDAPRoot As String, ByVal ObjectClass As String, ByVal GroupDN As String, ByVal PropertiesCSV As String, Optional ByVal ExtraFilter As String = "") As DataTable
        Dim de As New DirectoryEntry(LDAPRoot)
        Dim ds As New DirectorySearcher

        Dim properties() As String = Regex.Split(PropertiesCSV, ",")
        With ds
            .PropertiesToLoad.AddRange(properties)

            .SearchRoot = de

            ' Each placeholder is replaced by a clause or removed. E.g. class "computer", GroupDN
            ' "CN=G,OU=X", no extra filter and prefix "PC" give
            ' "(&(objectClass=computer)(memberof=CN=G,OU=X)(cn=PC*))".
            Dim sFilter As String = "(&(objectClass=" & ObjectClass & "){{GroupFilter}}{{ExtraFilter}}{{PrefixFilter}})"
            If GroupDN.Length > 0 Then
                sFilter = sFilter.Replace("{{GroupFilter}}", "(memberof=" & GroupDN & ")")
            Else
                sFilter = sFilter.Replace("{{GroupFilter}}", "")
            End If

            If ExtraFilter.Length > 0 Then
                sFilter = sFilter.Replace("{{ExtraFilter}}", ExtraFilter)
            Else
                sFilter = sFilter.Replace("{{ExtraFilter}}", "")
            End If

            If My.Settings.ComputerManagementNamePrefix.Length > 0 Then
                sFilter = sFilter.Replace("{{PrefixFilter}}", "(cn=" & My.Settings.ComputerManagementNamePrefix & "*)")
            Else
                sFilter = sFilter.Replace("{{PrefixFilter}}", "")
            End If

            .Filter = sFilter

            ' A non-zero page size makes the search run as a paged search, so results are fetched
            ' 50 at a time and are not capped at the server's single-response limit.
            .PageSize = 50

        End With


        Dim directoryResults As SearchResultCollection = ds.FindAll
        ' The column list is split the same way as the loaded properties, so each loaded attribute
        ' has a column of the same name.
        Dim directoryResultTable As DataTable = getSchemaTable(PropertiesCSV)

        IterateResults(directoryResults, directoryResultTable)
        ' The collection is disposed only after IterateResults has copied every value into the
        ' table.
        directoryResults.Dispose()

        ds.Dispose()
        de.Dispose()

        Return directoryResultTable
    End Function

    Public Sub AddUserToGroup(ByVal GroupCN As String, ByVal UserCN As String)
        Dim de As New DirectoryEntry(LDAPRoot)
        Dim ds As New DirectorySearcher

        'Set the search filter
        With ds
            .SearchRoot = de

            .PageSize = 50

            ' The searcher is reused for two lookups: first the group, then, after its filter is
            ' changed, the user. FindOne takes the first match, so a cn shared by several entries
            ' resolves to whichever is returned first.
            .Filter = "(cn=" & EscapeFilterValue(GroupCN) & ")"
        End With


        Dim groupResult As SearchResult
        groupResult = ds.FindOne

        Dim GroupEntry As New DirectoryEntry(groupResult.Path)

        With ds
            .SearchRoot = de

            .PageSize = 50

            .Filter = "(cn=" & EscapeFilterValue(UserCN) & ")"
        End With

        Dim userResult As SearchResult
        userResult = ds.FindOne

        Dim UserEntry As DirectoryEntry = New DirectoryEntry(userResult.Path)
        ' IsMember and Add are ADSI group methods invoked with the user's ADsPath. Adding only
        ' when the user is not yet a member makes a repeat call a no-op.
        Dim bIsMember As Boolean = Convert.ToBoolean(GroupEntry.Invoke("IsMember", New Object() {UserEntry.Path}))

        If bIsMember = False Then
            GroupEntry.Invoke("Add", New Object() {UserEntry.Path})
            GroupEntry.CommitChanges()
        End If
        UserEntry.Dispose()
        GroupEntry.Dispose()
        ds.Dispose()
        de.Dispose()
    End Sub

    ''' <summary>
    ''' Uses the same two-step group and user lookup as AddUserToGroup but only reads membership.
    ''' </summary>
    Public Function IsMemberOfGroup(ByVal GroupCN As String, ByVal UserCN As String) As Boolean
        Dim de As New DirectoryEntry(LDAPRoot)
        Dim ds As New DirectorySearcher

        'Set the search filter
        With ds
            .SearchRoot = de

            .PageSize = 50

            .Filter = "(cn=" & EscapeFilterValue(GroupCN) & ")"
        End With


        Dim groupResult As SearchResult
        groupResult = ds.FindOne

        Dim GroupEntry As New DirectoryEntry(groupResult.Path)

        With ds
            .SearchRoot = de

            .PageSize = 50

            .Filter = "(cn=" & EscapeFilterValue(UserCN) & ")"
        End With

        Dim userResult As SearchResult
        userResult = ds.FindOne

        Dim UserEntry As DirectoryEntry = New DirectoryEntry(userResult.Path)
        Dim bIsMember As Boolean = Convert.ToBoolean(GroupEntry.Invoke("IsMember", New Object() {UserEntry.Path}))
        UserEntry.Dispose()
        GroupEntry.Dispose()
        ds.Dispose()
        de.Dispose()

        Return bIsMember
    End Function

    Private Sub IterateResults(ByVal SearchResults As SearchResultCollection, ByRef TargetDataTable As DataTable)
        'A search result collection is a collection of searchResult objects

        Dim dr As DataRow
        Dim prp As ResultPropertyValueCollection
        Dim strProperty As String

        For Each res As SearchResult In SearchResults

            'Reset the row
            dr = TargetDataTable.NewRow

            ' PropertiesLoaded is the list set through PropertiesToLoad, so every result is read
            ' against the same attribute names.
            Dim PropertyArray() As String = SearchResults.PropertiesLoaded

            For i As Integer = 0 To PropertyArray.Length - 1
                strProperty = PropertyArray(i)
                Debug.WriteLine(strProperty)
                prp = res.Properties(strProperty)
                If prp IsNot Nothing Then
                    For Each val As Object In prp
                        ' Names with no matching column are skipped. For a multi-valued attribute
                        ' each value is written in turn, so the last value remains in the cell.
                        ' Attributes with no values leave the cell DBNull.
                        If TargetDataTable.Columns.Contains(strProperty) Then
                            dr(strProperty) = val
                        End If
                        Debug.WriteLine(val)
                    Next
                End If
            Next

            TargetDataTable.Rows.Add(dr)

        Next
    End Sub

    Private Function getSchemaTable(ByVal ColumnsCSV As String) As DataTable
        Dim dt As New DataTable

        Dim Columns As String() = Regex.Split(ColumnsCSV, ",")
        For Each c As String In Columns
            ' Columns added without a type default to String, so a numeric attribute such as
            ' lastLogonTimestamp is stored as its decimal text and converted back later.
            dt.Columns.Add(c)
        Next

        Return dt
    End Function

    Public Sub AddTranslatedTimeStamp(ByRef TargetDataTable As DataTable, ByVal TimeStampColumnName As String, ByVal TranslationColumnName As String)
        Dim dr As DataRow

        ' Columns.Add throws if TranslationColumnName already exists, so this can run only once
        ' per table and name.
        TargetDataTable.Columns.Add(TranslationColumnName, System.Type.GetType("System.DateTime"))

        For Each dr In TargetDataTable.Rows
            If IsDBNull(dr(TimeStampColumnName)) = False Then
                ' FromFileTime treats the value as 100-nanosecond ticks since 1601 UTC and returns
                ' local time. Rows whose source is DBNull keep a null date.
                dr(TranslationColumnName) = DateTime.FromFileTime(dr(TimeStampColumnName))
            End If
        Next
    End Sub

    Public Sub AddTranslatedTimeString(ByRef TargetDataTable As DataTable, ByVal TimeStringColumnName As String, ByVal TranslationColumnName As String)
        Dim dr As DataRow

        TargetDataTable.Columns.Add(TranslationColumnName, System.Type.GetType("System.DateTime"))

        For Each dr In TargetDataTable.Rows
            If IsDBNull(dr(TimeStringColumnName)) = False Then
                ' Parses the stored text using the current culture's date rules. DBNull sources
                ' are left null, as in AddTranslatedTimeStamp.
                dr(TranslationColumnName) = DateTime.Parse(dr(TimeStringColumnName))
            End If
        Next
    End Sub

    Public Sub SetProperty(ByVal de As DirectoryEntry, ByVal PropertyName As String, ByVal PropertyValue As String)
        If PropertyValue IsNot Nothing Then
            ' An existing attribute has only its first value replaced, and any further values
            ' stay. A missing attribute gets one new value. A Nothing value skips the write, but
            ' CommitChanges still runs.
            If de.Properties.Contains(PropertyName) = True Then
                de.Properties(PropertyName)(0) = PropertyValue
            Else
                de.Properties(PropertyName).Add(PropertyValue)
            End If

        End If
        de.CommitChanges()
    End Sub

    Public Sub SetUserProperty(ByVal UserCN As String, ByVal PropertyName As String, ByVal PropertyValue As String)
        Dim de As New DirectoryEntry(LDAPRoot)
        ' Secure authentication is set on the search root before the user is located by cn.
        de.AuthenticationType = AuthenticationTypes.Secure
        Dim ds As New DirectorySearcher

        'Set the search filter
        With ds
            .SearchRoot = de

            .PageSize = 50

            .Filter = "(cn=" & EscapeFilterValue(UserCN) & ")"
        End With


        Dim userResult As SearchResult
        userResult = ds.FindOne

        Dim UserEntry As DirectoryEntry = New DirectoryEntry(userResult.Path)
        SetProperty(UserEntry, PropertyName, PropertyValue)
        UserEntry.Dispose()
        ds.Dispose()
        de.Dispose()

    End Sub

    Public Sub DisableAccount(ByVal UserCN As String)
        Dim de As New DirectoryEntry(LDAPRoot)
        de.AuthenticationType = AuthenticationTypes.Secure
        Dim ds As New DirectorySearcher

        'Set the search filter
        With ds
            .SearchRoot = de
            .Filter = "(cn=" & EscapeFilterValue(UserCN) & ")"
            .CacheResults = False
        End With


        Dim userResult As SearchResult
        userResult = ds.FindOne

        Dim UserEntry As DirectoryEntry = userResult.GetDirectoryEntry
        'userAccountControl	0x0002	Account is disabled
        UserEntry.Properties("userAccountControl").Value = CInt(UserEntry.Properties("userAccountControl").Value) Or 2
        UserEntry.CommitChanges()
        UserEntry.Dispose()
        ds.Dispose()
        de.Dispose()
    End Sub

    Public Sub AppendComment(ByVal UserCN As String, ByVal NewComment As String)
        Dim de As New DirectoryEntry(LDAPRoot)
        de.AuthenticationType = AuthenticationTypes.Secure
        Dim ds As New DirectorySearcher

        'Set the search filter
        With ds
            .SearchRoot = de

            .PageSize = 50

            .Filter = "(cn=" & EscapeFilterValue(UserCN) & ")"
        End With


        Dim userResult As SearchResult
        userResult = ds.FindOne

        Dim UserEntry As DirectoryEntry = New DirectoryEntry(userResult.Path)

        If UserEntry.Properties.Contains("info") Then
            ' The new comment goes in front of the old text, separated by a newline, so the newest
            ' entry comes first; e.g. existing "A" and new "B" give "B" then "A" on the next line.
            UserEntry.Properties("info")(0) = NewComment & vbNewLine & UserEntry.Properties("info")(0)
        Else
            UserEntry.Properties("info").Add(NewComment)
        End If
        UserEntry.CommitChanges()
        UserEntry.Dispose()
        ds.Dispose()
        de.Dispose()
    End Sub



End Class
