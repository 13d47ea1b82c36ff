''' <summary>
''' The user target group's accounts for frmHierarchy, read from the directory when created.
''' </summary>
Public Class TargetAccounts
    Implements ITargetItems

    Private _DataSet As DataSet

    Public Sub New()
        Refresh()
    End Sub

    Public ReadOnly Property ItemName() As String Implements ITargetItems.ItemName
        Get
            Return "accounts"
        End Get
    End Property

    ''' <summary>
    ''' The name getTargetAccountsHierarchical gives its accounts table.
    ''' </summary>
    Public ReadOnly Property CoreTableName() As String Implements ITargetItems.CoreTableName
        Get
            Return "Accounts"
        End Get
    End Property

    Public ReadOnly Property DataSet() As DataSet Implements ITargetItems.DataSet
        Get
            Return _DataSet
        End Get
    End Property

    Public Sub Refresh() Implements ITargetItems.Refresh
        Dim dt As DataTable = ADHelper.GetInstance.getTargetAccounts
        dt.TableName = CoreTableName
        _DataSet = New DataSet
        _DataSet.Tables.Add(dt)
    End Sub

    Public Sub SetGrouping(ByVal GroupingAttribute As String) Implements ITargetItems.SetGrouping
        _DataSet = ADHelper.GetInstance.getTargetAccountsHierarchical(GroupingAttribute)
    End Sub

End Class
