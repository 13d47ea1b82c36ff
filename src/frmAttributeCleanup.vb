''' <summary>
''' Lets the user review, evaluate and apply a saved list of attribute cleanup sets. On load, the
''' list is deserialized from the XML file at the settings path and bound to the form, and on close
''' it is serialized back to that same file. Both buttons call ProcessCleans: Evaluate passes True
''' for evaluation only, and Run passes False after a confirmation. ProcessCleans stores the full
''' detail list that the Run button logs and that the grid's cell-change handler filters per
''' selected set.
''' </summary>
Public Class frmAttributeCleanup

    ''' <summary>
    ''' Filled in frm_Load and bound to the set grid, so grid edits are what frm_FormClosed writes
    ''' back.
    ''' </summary>
    Private myCleanupList As AttributeCleanupList
    ''' <summary>
    ''' Stays Nothing until the first Evaluate or Run.
    ''' </summary>
    Private _FullAttributeCleanupResultDetailList As AttributeCleanupResultDetailList

    Private Sub frm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Dim ser As System.Xml.Serialization.XmlSerializer
        ser = New System.Xml.Serialization.XmlSerializer(GetType(AttributeCleanupList))
        Dim sWriter As System.IO.StreamWriter
        ' StreamWriter overwrites the file, so the saved list is replaced by the current in-memory
        ' list.
        sWriter = New System.IO.StreamWriter(My.Settings.UserManagementAttributeCleanupSetPath)
        ser.Serialize(sWriter, myCleanupList)
        sWriter.Close()
    End Sub

    Private Sub frm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim CleanUpSerializer As New System.Xml.Serialization.XmlSerializer(GetType(AttributeCleanupList))
        ' FileMode.Open requires the file to already exist.
        Using myFileStream As New System.IO.FileStream(My.Settings.UserManagementAttributeCleanupSetPath, IO.FileMode.Open)
            myCleanupList = CType(CleanUpSerializer.Deserialize(myFileStream), AttributeCleanupList)
        End Using
        AttributeCleanupListBindingSource.DataSource = myCleanupList

        ToolStripStatusLabel1.Text = myCleanupList.Count & " clean up sets"
    End Sub

    Private Sub btnRunProcess_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunProcess.Click
        Dim DoRun As DialogResult
        Dim Msg As String

        Msg = "Are you sure you want to process all the cleanup sets against the group: " & My.Settings.UserManagementTargetGroupCN & "?"
        DoRun = MessageBox.Show(Msg, Application.ProductName, MessageBoxButtons.YesNo)
        If DoRun = Windows.Forms.DialogResult.Yes Then
            ' False means the cleanups are processed rather than only evaluated.
            ProcessCleans(False)
            ' ToFileTime gives each run a distinct log file name in the temp folder.
            Dim ResultsLogFilePath As String = IO.Path.GetTempPath() & "AttributeCleanupLog" & System.DateTime.Now.ToFileTime() & ".txt"

            'dump the detailed list to a (temporary) log file b/c all that detail is really too much to see in a grid
            Dim SavLogSerializer As New System.Xml.Serialization.XmlSerializer(GetType(AttributeCleanupResultDetailList))
            Dim sWriter As System.IO.StreamWriter
            sWriter = New System.IO.StreamWriter(ResultsLogFilePath)
            SavLogSerializer.Serialize(sWriter, _FullAttributeCleanupResultDetailList)
            sWriter.Close()

            MessageBox.Show("Results have been exported to " & ResultsLogFilePath & " for use in any manual archiving, etc.")
        End If
    End Sub

    Private Sub btnEvaluate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEvaluate.Click
        ProcessCleans(True)
    End Sub

    Private Sub dgvCleanupResults_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvCleanupResults.CurrentCellChanged
        Dim dg As DataGridView = CType(sender, DataGridView)
        Dim i As Integer
        Dim item As AttributeCleanupSet
        Dim ResultDetailList As AttributeCleanupResultDetailList
        If dg IsNot Nothing Then
            If dg.CurrentCell IsNot Nothing Then
                ' The grid's row index is used directly as an index into myCleanupList.
                i = dg.CurrentCell.RowIndex
                item = myCleanupList.Item(i)
                ' Before any Evaluate or Run there is nothing to filter, so the detail grid is
                ' left unchanged.
                If _FullAttributeCleanupResultDetailList IsNot Nothing Then
                    ResultDetailList = _FullAttributeCleanupResultDetailList.FindAll(item)
                    AttributeCleanupResultDetailListBindingSource.DataSource = ResultDetailList

                End If
            End If
        End If

    End Sub

    Private Sub ProcessCleans(ByVal IsEvaluationOnly As Boolean)
        Dim Cleaner As New AttributeCleanup()

        ' The same Cleaner instance is read below, after this call has returned.
        Dim ResultList As AttributeCleanupResultList = Cleaner.ProcessCleans(myCleanupList, IsEvaluationOnly)

        AttributeCleanupResultListBindingSource.DataSource = ResultList
        _FullAttributeCleanupResultDetailList = Cleaner.AttributeCleanupResultDetails
        ' Shows every detail until a cell change narrows it to one set.
        AttributeCleanupResultDetailListBindingSource.DataSource = _FullAttributeCleanupResultDetailList

        ToolStripStatusLabel1.Text = ResultList.Count & " clean up results"
    End Sub

End Class
