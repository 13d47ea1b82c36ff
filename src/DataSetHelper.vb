''' <summary>
''' Table operations for the hierarchical views.
''' </summary>
Public Class DataSetHelper

    ''' <summary>
    ''' A copy of the table with just the named columns, in the order given.
    ''' </summary>
    Public Shared Function selectColumns(ByVal SourceTable As DataTable, ByVal ParamArray ColumnNames() As String) As DataTable
        Return New DataView(SourceTable).ToTable(False, ColumnNames)
    End Function

    ''' <summary>
    ''' The table's distinct rows.
    ''' </summary>
    Public Shared Function selectDistinct(ByVal SourceTable As DataTable) As DataTable
        Dim ColumnNames() As String = (From dc As DataColumn In SourceTable.Columns Select dc.ColumnName).ToArray
        Return New DataView(SourceTable).ToTable(True, ColumnNames)
    End Function

End Class
