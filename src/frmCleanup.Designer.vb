<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCleanup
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
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPageStale = New System.Windows.Forms.TabPage
        Me.dgvStale = New System.Windows.Forms.DataGridView
        Me.TabPageDisable = New System.Windows.Forms.TabPage
        Me.dgvDisable = New System.Windows.Forms.DataGridView
        Me.TabPageDelete = New System.Windows.Forms.TabPage
        Me.dgvDelete = New System.Windows.Forms.DataGridView
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.btnMarkPendingDisable = New System.Windows.Forms.Button
        Me.btnDisable = New System.Windows.Forms.Button
        Me.lblCutoffs = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPageStale.SuspendLayout()
        CType(Me.dgvStale, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDisable.SuspendLayout()
        CType(Me.dgvDisable, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPageDelete.SuspendLayout()
        CType(Me.dgvDelete, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPageStale)
        Me.TabControl1.Controls.Add(Me.TabPageDisable)
        Me.TabControl1.Controls.Add(Me.TabPageDelete)
        Me.TabControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl1.Location = New System.Drawing.Point(0, 35)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(698, 431)
        Me.TabControl1.TabIndex = 1
        '
        'TabPageStale
        '
        Me.TabPageStale.Controls.Add(Me.dgvStale)
        Me.TabPageStale.Name = "TabPageStale"
        Me.TabPageStale.Text = "Stale"
        '
        'dgvStale
        '
        Me.dgvStale.AllowUserToAddRows = False
        Me.dgvStale.AllowUserToDeleteRows = False
        Me.dgvStale.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvStale.Name = "dgvStale"
        Me.dgvStale.ReadOnly = True
        Me.dgvStale.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TabPageDisable
        '
        Me.TabPageDisable.Controls.Add(Me.dgvDisable)
        Me.TabPageDisable.Name = "TabPageDisable"
        Me.TabPageDisable.Text = "Pending Disable"
        '
        'dgvDisable
        '
        Me.dgvDisable.AllowUserToAddRows = False
        Me.dgvDisable.AllowUserToDeleteRows = False
        Me.dgvDisable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDisable.Name = "dgvDisable"
        Me.dgvDisable.ReadOnly = True
        Me.dgvDisable.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'TabPageDelete
        '
        Me.TabPageDelete.Controls.Add(Me.dgvDelete)
        Me.TabPageDelete.Name = "TabPageDelete"
        Me.TabPageDelete.Text = "Deletion"
        '
        'dgvDelete
        '
        Me.dgvDelete.AllowUserToAddRows = False
        Me.dgvDelete.AllowUserToDeleteRows = False
        Me.dgvDelete.Dock = System.Windows.Forms.DockStyle.Fill
        Me.dgvDelete.Name = "dgvDelete"
        Me.dgvDelete.ReadOnly = True
        Me.dgvDelete.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblCutoffs)
        Me.Panel1.Controls.Add(Me.btnDisable)
        Me.Panel1.Controls.Add(Me.btnMarkPendingDisable)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(698, 35)
        Me.Panel1.TabIndex = 0
        '
        'btnMarkPendingDisable
        '
        Me.btnMarkPendingDisable.Location = New System.Drawing.Point(3, 6)
        Me.btnMarkPendingDisable.Name = "btnMarkPendingDisable"
        Me.btnMarkPendingDisable.Size = New System.Drawing.Size(150, 23)
        Me.btnMarkPendingDisable.TabIndex = 0
        Me.btnMarkPendingDisable.Text = "Mark as Pending Disable"
        Me.btnMarkPendingDisable.UseVisualStyleBackColor = True
        '
        'btnDisable
        '
        Me.btnDisable.Location = New System.Drawing.Point(159, 6)
        Me.btnDisable.Name = "btnDisable"
        Me.btnDisable.Size = New System.Drawing.Size(75, 23)
        Me.btnDisable.TabIndex = 1
        Me.btnDisable.Text = "Disable"
        Me.btnDisable.UseVisualStyleBackColor = True
        '
        'lblCutoffs
        '
        Me.lblCutoffs.AutoSize = True
        Me.lblCutoffs.Location = New System.Drawing.Point(240, 11)
        Me.lblCutoffs.Name = "lblCutoffs"
        Me.lblCutoffs.TabIndex = 2
        '
        'frmCleanup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(698, 466)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "frmCleanup"
        Me.Text = "Stale Accounts"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPageStale.ResumeLayout(False)
        CType(Me.dgvStale, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDisable.ResumeLayout(False)
        CType(Me.dgvDisable, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPageDelete.ResumeLayout(False)
        CType(Me.dgvDelete, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPageStale As System.Windows.Forms.TabPage
    Friend WithEvents dgvStale As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageDisable As System.Windows.Forms.TabPage
    Friend WithEvents dgvDisable As System.Windows.Forms.DataGridView
    Friend WithEvents TabPageDelete As System.Windows.Forms.TabPage
    Friend WithEvents dgvDelete As System.Windows.Forms.DataGridView
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btnMarkPendingDisable As System.Windows.Forms.Button
    Friend WithEvents btnDisable As System.Windows.Forms.Button
    Friend WithEvents lblCutoffs As System.Windows.Forms.Label
End Class
