' Keeps a list of attribute cleanup sets as XML at a settings path. The list is read when the form
' loads, bound to the UI, and written back when the form closes. Evaluate and Run both pass the
' list to an AttributeCleanup run and bind its summary results and detail list. Run, after the
' user confirms, applies the changes and also exports the details to a temp file. Choosing a
' results row shows only the details for the cleanup set at that same index.
Imports System.Xml.Serialization
Imports System.IO

Public Class frmComputerAttributeCleanup
    ''' <summary>
    ''' Shared by load, close, both runs and row selection, so it must be set by load before any of
    ''' them use it.
    ''' </summary>
    Private myCleanupList As AttributeCleanupList
    ''' <summary>
    ''' Holds the details from the latest run and stays Nothing until a run happens, which is why
    ''' the selection handler checks it.
    ''' </summary>
    Private _FullAttributeCleanupResultDetailList As AttributeCleanupResultDetailList

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Runs on every close and overwrites the file with the current list, even when nothing
        ' changed.
        Dim serializer As New XmlSerializer(GetType(AttributeCleanupList))
        Dim writer As New System.IO.StreamWriter(My.Settings.ComputerManagementAttributeCleanupSetPath)
        serializer.Serialize(writer, myCleanupList)
        writer.Close()
    End Sub
    Private Sub frm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing file gives an empty list, so the first close creates the file.
        If File.Exists(My.Settings.ComputerManagementAttributeCleanupSetPath) Then
            Dim _deserializer As New XmlSerializer(GetType(AttributeCleanupList))
            Using fs As New FileStream(My.Settings.ComputerManagementAttributeCleanupSetPath, FileMode.Open)
                myCleanupList = CType(_deserializer.Deserialize(fs), AttributeCleanupList)
            End Using
        Else
            myCleanupList = New AttributeCleanupList
        End If
        AttributeCleanupListBindingSource.DataSource = myCleanupList
        ToolStripStatusLabel1.Text = myCleanupList.Count & " clean up sets"
    End Sub
    Private Sub btnRunProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunProcess.Click
        Dim MsgText As String = "Are you sure you want to process all the cleanup sets against the group: " & My.Settings.ComputerManagementTargetGroupCN & "?"
        If MessageBox.Show(MsgText, Application.ProductName, MessageBoxButtons.YesNo) = Windows.Forms.DialogResult.Yes Then
            ' False means the changes are applied rather than only evaluated.
            ProcessCleans(False)
            ' ToFileTime adds a timestamp to the name, so each export goes to a separate file.
            Dim tempFileName As String = System.IO.Path.GetTempPath & "AttributeCleanupLog" & Date.Now.ToFileTime & ".txt"
            Dim LogSerializer As New XmlSerializer(GetType(AttributeCleanupResultDetailList))
            Dim writer As New System.IO.StreamWriter(tempFileName)
            LogSerializer.Serialize(writer, _FullAttributeCleanupResultDetailList)
            writer.Close()
            MessageBox.Show("Results have been exported to " & tempFileName & " for use in any manual archiving, etc.")
        End If

    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        ProcessCleans(True)
    End Sub
    Private Sub dgvCleanupResults_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCleanupResults.CurrentCellChanged
        Dim sourceGrid As DataGridView = CType(sender, DataGridView)
        If Not sourceGrid Is Nothing Then
            Dim selectedCleanupSet As AttributeCleanupSet
            Dim RowIndex As Integer
            Dim FilteredResultDetails As AttributeCleanupResultDetailList
            If Not sourceGrid.CurrentCell Is Nothing Then
                RowIndex = sourceGrid.CurrentCell.RowIndex
                ' Uses the results grid's row index to pick a cleanup set, which assumes the
                ' results are listed one per set in the same order as myCleanupList.
                selectedCleanupSet = myCleanupList(RowIndex)
                If Not _FullAttributeCleanupResultDetailList Is Nothing Then
                    FilteredResultDetails = _FullAttributeCleanupResultDetailList.FindAll(selectedCleanupSet)
                    AttributeCleanupResultDetailListBindingSource.DataSource = FilteredResultDetails
                End If
            End If
        End If
    End Sub
    Private Sub ProcessCleans(ByVal IsEvaluationOnly As Boolean)
        Dim cleaner As New AttributeCleanup(True)
        Dim results As AttributeCleanupResultList = cleaner.ProcessCleans(myCleanupList, IsEvaluationOnly)
        AttributeCleanupResultListBindingSource.DataSource = results
        ' Kept after the run so later row selections can filter it and Run can export it.
        _FullAttributeCleanupResultDetailList = cleaner.AttributeCleanupResultDetails
        AttributeCleanupResultDetailListBindingSource.DataSource = _FullAttributeCleanupResultDetailList
        ToolStripStatusLabel1.Text = results.Count & " clean up results"
    End Sub
End Class
