''' <summary>
''' Item source holding a core table in a DataSet, reloadable and regroupable by attribute.
''' </summary>
Public Interface ITargetItems

    ReadOnly Property ItemName() As String
    ReadOnly Property CoreTableName() As String
    ReadOnly Property DataSet() As DataSet

    Sub Refresh()
    Sub SetGrouping(ByVal GroupingAttribute As String)
End Interface
