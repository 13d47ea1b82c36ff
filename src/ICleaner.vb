''' <summary>
''' Contract for a cleaner of named items. It exposes an excluded-groups filter and two staleness
''' cut-off dates, returns deletion, disable and stale candidates as DataTables, and marks or
''' disables one object by CN, with optional dates defaulting to Date's minimum.
''' </summary>
Public Interface ICleaner

    ReadOnly Property ItemName() As String
    ReadOnly Property ExcludedGroupsFilter() As String
    ReadOnly Property StaleLogonDate() As Date
    ReadOnly Property StaleModifiedDate() As Date


    Function getDeletionCandidate() As DataTable

    Function getDisableCandidates() As DataTable

    Function getStaleItems() As DataTable


    Sub MarkAsPendingDisable(ByVal ObjectCN As String, Optional ByVal LastLogonDate As Date = #12:00:00 AM#, _
                             Optional ByVal LastModifiedDate As Date = #12:00:00 AM#)

    Sub DisableItem(ByVal ObjectCN As String, Optional ByVal LastLogonDate As Date = #12:00:00 AM#, _
                    Optional ByVal LastModifiedDate As Date = #12:00:00 AM#)

End Interface
