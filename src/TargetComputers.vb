''' <summary>
''' The computer target group's computers for frmComputerHierarchy, read from the directory when created.
''' </summary>
Public Class TargetComputers
    Implements ITargetItems

    ''' <summary>
    ''' Refresh and SetGrouping each replace this field with a new DataSet, so a caller that kept
    ''' the earlier DataSet keeps the old tables.
    ''' </summary>
    Private _DataSet As DataSet

    Public Sub New()
        ' The directory is read here, so DataSet already holds the flat table once the constructor
        ' returns.
        Refresh()
    End Sub

    Public ReadOnly Property ItemName() As String Implements ITargetItems.ItemName
        Get
            Return "computers"
        End Get
    End Property

    ''' <summary>
    ''' The name getTargetComputersHierarchical gives its computers table.
    ''' </summary>
    Public ReadOnly Property CoreTableName() As String Implements ITargetItems.CoreTableName
        Get
            Return "Computers"
        End Get
    End Property

    Public ReadOnly Property DataSet() As DataSet Implements ITargetItems.DataSet
        Get
            Return _DataSet
        End Get
    End Property

    Public Sub Refresh() Implements ITargetItems.Refresh
        ' The flat table takes the same name as the grouped one, so CoreTableName finds the
        ' computers table in either state.
        Dim dt As DataTable = ADComputerHelper.GetInstance.getTargetComputers
        dt.TableName = CoreTableName
        _DataSet = New DataSet
        _DataSet.Tables.Add(dt)
    End Sub

    Public Sub SetGrouping(ByVal GroupingAttribute As String) Implements ITargetItems.SetGrouping
        ' Grouping replaces the flat set, and a later Refresh returns to the flat, ungrouped
        ' table.
        _DataSet = ADComputerHelper.GetInstance.getTargetComputersHierarchical(GroupingAttribute)
    End Sub

End Class
