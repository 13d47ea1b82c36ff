<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttributeCleanup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.AttributeNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValueDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeCleanupListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.BindingNavigator1 = New System.Windows.Forms.BindingNavigator(True)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btnEvaluate = New System.Windows.Forms.Button()
        Me.btnRunProcess = New System.Windows.Forms.Button()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.dgvCleanupResults = New System.Windows.Forms.DataGridView()
        Me.AttributeNameDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentValueDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValueDataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumberFoundDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NumberCleanedDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeCleanupResultListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.dgvCleanupResultDetails = New System.Windows.Forms.DataGridView()
        Me.CommonNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeNameDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CurrentValueDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NewValueDataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.IsCleanedDataGridViewCheckBoxColumn = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.CleanCommentsDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AttributeCleanupResultDetailListBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.ToolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AttributeCleanupListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.dgvCleanupResults, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AttributeCleanupResultListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dgvCleanupResultDetails, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.AttributeCleanupResultDetailListBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStripContainer1.BottomToolStripPanel.SuspendLayout()
        Me.ToolStripContainer1.ContentPanel.SuspendLayout()
        Me.ToolStripContainer1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(505, 330)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(497, 304)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Cleans"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.DataGridView1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.BindingNavigator1, 0, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(491, 298)
        Me.TableLayoutPanel1.TabIndex = 1
        '
        'BindingNavigator1
        '
        Me.BindingNavigator1.BindingSource = Me.AttributeCleanupListBindingSource
        Me.BindingNavigator1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.BindingNavigator1.Name = "BindingNavigator1"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AutoGenerateColumns = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AttributeNameDataGridViewTextBoxColumn, Me.CurrentValueDataGridViewTextBoxColumn, Me.NewValueDataGridViewTextBoxColumn})
        Me.DataGridView1.DataSource = Me.AttributeCleanupListBindingSource
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 43)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.Size = New System.Drawing.Size(485, 252)
        Me.DataGridView1.TabIndex = 0
        '
        'AttributeNameDataGridViewTextBoxColumn
        '
        Me.AttributeNameDataGridViewTextBoxColumn.DataPropertyName = "AttributeName"
        Me.AttributeNameDataGridViewTextBoxColumn.HeaderText = "AttributeName"
        Me.AttributeNameDataGridViewTextBoxColumn.Name = "AttributeNameDataGridViewTextBoxColumn"
        '
        'CurrentValueDataGridViewTextBoxColumn
        '
        Me.CurrentValueDataGridViewTextBoxColumn.DataPropertyName = "CurrentValue"
        Me.CurrentValueDataGridViewTextBoxColumn.HeaderText = "CurrentValue"
        Me.CurrentValueDataGridViewTextBoxColumn.Name = "CurrentValueDataGridViewTextBoxColumn"
        '
        'NewValueDataGridViewTextBoxColumn
        '
        Me.NewValueDataGridViewTextBoxColumn.DataPropertyName = "NewValue"
        Me.NewValueDataGridViewTextBoxColumn.HeaderText = "NewValue"
        Me.NewValueDataGridViewTextBoxColumn.Name = "NewValueDataGridViewTextBoxColumn"
        '
        'AttributeCleanupListBindingSource
        '
        Me.AttributeCleanupListBindingSource.DataSource = GetType(Global.ADSupportTools.AttributeCleanupSet)
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(497, 304)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Run Process"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.SplitContainer1, 0, 1)
        Me.TableLayoutPanel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 3)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle())
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(491, 298)
        Me.TableLayoutPanel2.TabIndex = 2
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btnEvaluate)
        Me.Panel1.Controls.Add(Me.btnRunProcess)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 3)
        Me.Panel1.MaximumSize = New System.Drawing.Size(0, 32)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(485, 32)
        Me.Panel1.TabIndex = 5
        '
        'btnEvaluate
        '
        Me.btnEvaluate.Location = New System.Drawing.Point(99, 6)
        Me.btnEvaluate.Name = "btnEvaluate"
        Me.btnEvaluate.Size = New System.Drawing.Size(75, 23)
        Me.btnEvaluate.TabIndex = 1
        Me.btnEvaluate.Text = "&Preview"
        Me.btnEvaluate.UseVisualStyleBackColor = True
        '
        'btnRunProcess
        '
        Me.btnRunProcess.Location = New System.Drawing.Point(301, 6)
        Me.btnRunProcess.Name = "btnRunProcess"
        Me.btnRunProcess.Size = New System.Drawing.Size(108, 23)
        Me.btnRunProcess.TabIndex = 0
        Me.btnRunProcess.Text = "&Process All Cleans"
        Me.btnRunProcess.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(3, 43)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.dgvCleanupResults)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.dgvCleanupResultDetails)
        Me.SplitContainer1.Size = New System.Drawing.Size(485, 266)
        Me.SplitContainer1.SplitterDistance = 173
        Me.SplitContainer1.TabIndex = 6
        '
        'dgvCleanupResults
        '
        Me.dgvCleanupResults.AllowUserToAddRows = False
        Me.dgvCleanupResults.AllowUserToDeleteRows = False
        Me.dgvCleanupResults.AutoGenerateColumns = False
        Me.dgvCleanupResults.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCleanupResults.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.AttributeNameDataGridViewTextBoxColumn1, Me.CurrentValueDataGridViewTextBoxColumn1, Me.NewValueDataGridViewTextBoxColumn1, Me.NumberFoundDataGridViewTextBoxColumn, Me.NumberCleanedDataGridViewTextBoxColumn})
        Me.dgvCleanupResults.DataSource = Me.AttributeCleanupResultListBindingSource
        Me.dgvCleanupResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCleanupResults.Location = New System.Drawing.Point(0, 0)
        Me.dgvCleanupResults.Name = "dgvCleanupResults"
        Me.dgvCleanupResults.ReadOnly = True
        Me.dgvCleanupResults.Size = New System.Drawing.Size(485, 173)
        Me.dgvCleanupResults.TabIndex = 8
        '
        'AttributeNameDataGridViewTextBoxColumn1
        '
        Me.AttributeNameDataGridViewTextBoxColumn1.DataPropertyName = "AttributeName"
        Me.AttributeNameDataGridViewTextBoxColumn1.HeaderText = "AttributeName"
        Me.AttributeNameDataGridViewTextBoxColumn1.Name = "AttributeNameDataGridViewTextBoxColumn1"
        Me.AttributeNameDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'CurrentValueDataGridViewTextBoxColumn1
        '
        Me.CurrentValueDataGridViewTextBoxColumn1.DataPropertyName = "CurrentValue"
        Me.CurrentValueDataGridViewTextBoxColumn1.HeaderText = "CurrentValue"
        Me.CurrentValueDataGridViewTextBoxColumn1.Name = "CurrentValueDataGridViewTextBoxColumn1"
        Me.CurrentValueDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'NewValueDataGridViewTextBoxColumn1
        '
        Me.NewValueDataGridViewTextBoxColumn1.DataPropertyName = "NewValue"
        Me.NewValueDataGridViewTextBoxColumn1.HeaderText = "NewValue"
        Me.NewValueDataGridViewTextBoxColumn1.Name = "NewValueDataGridViewTextBoxColumn1"
        Me.NewValueDataGridViewTextBoxColumn1.ReadOnly = True
        '
        'NumberFoundDataGridViewTextBoxColumn
        '
        Me.NumberFoundDataGridViewTextBoxColumn.DataPropertyName = "NumberFound"
        Me.NumberFoundDataGridViewTextBoxColumn.HeaderText = "NumberFound"
        Me.NumberFoundDataGridViewTextBoxColumn.Name = "NumberFoundDataGridViewTextBoxColumn"
        Me.NumberFoundDataGridViewTextBoxColumn.ReadOnly = True
        '
        'NumberCleanedDataGridViewTextBoxColumn
        '
        Me.NumberCleanedDataGridViewTextBoxColumn.DataPropertyName = "NumberCleaned"
        Me.NumberCleanedDataGridViewTextBoxColumn.HeaderText = "NumberCleaned"
        Me.NumberCleanedDataGridViewTextBoxColumn.Name = "NumberCleanedDataGridViewTextBoxColumn"
        Me.NumberCleanedDataGridViewTextBoxColumn.ReadOnly = True
        '
        'AttributeCleanupResultListBindingSource
        '
        Me.AttributeCleanupResultListBindingSource.DataSource = GetType(Global.ADSupportTools.AttributeCleanupResult)
        '
        'dgvCleanupResultDetails
        '
        Me.dgvCleanupResultDetails.AllowUserToAddRows = False
        Me.dgvCleanupResultDetails.AutoGenerateColumns = False
        Me.dgvCleanupResultDetails.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvCleanupResultDetails.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.CommonNameDataGridViewTextBoxColumn, Me.AttributeNameDataGridViewTextBoxColumn2, Me.CurrentValueDataGridViewTextBoxColumn2, Me.NewValueDataGridViewTextBoxColumn2, Me.IsCleanedDataGridViewCheckBoxColumn, Me.CleanCommentsDataGridViewTextBoxColumn})
        Me.dgvCleanupResultDetails.DataSource = Me.AttributeCleanupResultDetailListBindingSource
        Me.dgvCleanupResultDetails.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvCleanupResultDetails.Location = New System.Drawing.Point(0, 0)
        Me.dgvCleanupResultDetails.Name = "dgvCleanupResultDetails"
        Me.dgvCleanupResultDetails.Size = New System.Drawing.Size(485, 89)
        Me.dgvCleanupResultDetails.TabIndex = 0
        '
        'CommonNameDataGridViewTextBoxColumn
        '
        Me.CommonNameDataGridViewTextBoxColumn.DataPropertyName = "CommonName"
        Me.CommonNameDataGridViewTextBoxColumn.HeaderText = "CommonName"
        Me.CommonNameDataGridViewTextBoxColumn.Name = "CommonNameDataGridViewTextBoxColumn"
        '
        'AttributeNameDataGridViewTextBoxColumn2
        '
        Me.AttributeNameDataGridViewTextBoxColumn2.DataPropertyName = "AttributeName"
        Me.AttributeNameDataGridViewTextBoxColumn2.HeaderText = "AttributeName"
        Me.AttributeNameDataGridViewTextBoxColumn2.Name = "AttributeNameDataGridViewTextBoxColumn2"
        '
        'CurrentValueDataGridViewTextBoxColumn2
        '
        Me.CurrentValueDataGridViewTextBoxColumn2.DataPropertyName = "CurrentValue"
        Me.CurrentValueDataGridViewTextBoxColumn2.HeaderText = "CurrentValue"
        Me.CurrentValueDataGridViewTextBoxColumn2.Name = "CurrentValueDataGridViewTextBoxColumn2"
        '
        'NewValueDataGridViewTextBoxColumn2
        '
        Me.NewValueDataGridViewTextBoxColumn2.DataPropertyName = "NewValue"
        Me.NewValueDataGridViewTextBoxColumn2.HeaderText = "NewValue"
        Me.NewValueDataGridViewTextBoxColumn2.Name = "NewValueDataGridViewTextBoxColumn2"
        '
        'IsCleanedDataGridViewCheckBoxColumn
        '
        Me.IsCleanedDataGridViewCheckBoxColumn.DataPropertyName = "IsCleaned"
        Me.IsCleanedDataGridViewCheckBoxColumn.HeaderText = "IsCleaned"
        Me.IsCleanedDataGridViewCheckBoxColumn.Name = "IsCleanedDataGridViewCheckBoxColumn"
        '
        'CleanCommentsDataGridViewTextBoxColumn
        '
        Me.CleanCommentsDataGridViewTextBoxColumn.DataPropertyName = "CleanComments"
        Me.CleanCommentsDataGridViewTextBoxColumn.HeaderText = "CleanComments"
        Me.CleanCommentsDataGridViewTextBoxColumn.Name = "CleanCommentsDataGridViewTextBoxColumn"
        '
        'AttributeCleanupResultDetailListBindingSource
        '
        Me.AttributeCleanupResultDetailListBindingSource.DataSource = GetType(Global.ADSupportTools.AttributeCleanupResultDetail)
        '
        'ToolStripContainer1
        '
        '
        'ToolStripContainer1.BottomToolStripPanel
        '
        Me.ToolStripContainer1.BottomToolStripPanel.Controls.Add(Me.StatusStrip1)
        '
        'ToolStripContainer1.ContentPanel
        '
        Me.ToolStripContainer1.ContentPanel.AutoScroll = True
        Me.ToolStripContainer1.ContentPanel.Controls.Add(Me.TabControl1)
        Me.ToolStripContainer1.ContentPanel.Size = New System.Drawing.Size(505, 330)
        Me.ToolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ToolStripContainer1.LeftToolStripPanelVisible = False
        Me.ToolStripContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStripContainer1.Name = "ToolStripContainer1"
        Me.ToolStripContainer1.RightToolStripPanelVisible = False
        Me.ToolStripContainer1.Size = New System.Drawing.Size(505, 352)
        Me.ToolStripContainer1.TabIndex = 2
        Me.ToolStripContainer1.Text = "ToolStripContainer1"
        Me.ToolStripContainer1.TopToolStripPanelVisible = False
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 0)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(505, 22)
        Me.StatusStrip1.TabIndex = 1
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'frmAttributeCleanup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(505, 352)
        Me.Controls.Add(Me.ToolStripContainer1)
        Me.Name = "frmAttributeCleanup"
        Me.Text = "frmAttributeCleanup"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AttributeCleanupListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.dgvCleanupResults, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AttributeCleanupResultListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dgvCleanupResultDetails, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.AttributeCleanupResultDetailListBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStripContainer1.BottomToolStripPanel.ResumeLayout(False)
        Me.ToolStripContainer1.BottomToolStripPanel.PerformLayout()
        Me.ToolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.ToolStripContainer1.ResumeLayout(False)
        Me.ToolStripContainer1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents AttributeCleanupListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents BindingNavigator1 As System.Windows.Forms.BindingNavigator
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents AttributeNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewValueDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttributeCleanupResultListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnRunProcess As System.Windows.Forms.Button
    Friend WithEvents btnEvaluate As System.Windows.Forms.Button
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents dgvCleanupResults As System.Windows.Forms.DataGridView
    Friend WithEvents AttributeNameDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentValueDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewValueDataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumberFoundDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NumberCleanedDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dgvCleanupResultDetails As System.Windows.Forms.DataGridView
    Friend WithEvents CommonNameDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttributeNameDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CurrentValueDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NewValueDataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents IsCleanedDataGridViewCheckBoxColumn As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents CleanCommentsDataGridViewTextBoxColumn As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttributeCleanupResultDetailListBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents ToolStripContainer1 As System.Windows.Forms.ToolStripContainer
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
End Class
