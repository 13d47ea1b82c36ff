<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip
        Me.mnuApplication = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuApplicationExit = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersStaleAccounts = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersHierarchy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersAttributeCleanup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuUsersAdHocView = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnuComputers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComputersStaleComputers = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComputersHierarchy = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComputersAttributeCleanup = New System.Windows.Forms.ToolStripMenuItem
        Me.mnuComputersAdHocView = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.StatusStrip = New System.Windows.Forms.StatusStrip
        Me.ToolStripStatusLabel = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.DelegatesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip.SuspendLayout()
        Me.StatusStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuApplication, Me.mnuUsers, Me.mnuComputers, Me.ViewMenu, Me.ToolsMenu, Me.WindowsMenu, Me.HelpMenu})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Size = New System.Drawing.Size(632, 24)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'mnuApplication
        '
        Me.mnuApplication.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSeparator2, Me.mnuApplicationExit})
        Me.mnuApplication.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.mnuApplication.Name = "mnuApplication"
        Me.mnuApplication.Size = New System.Drawing.Size(80, 20)
        Me.mnuApplication.Text = "&Application"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(89, 6)
        '
        'mnuApplicationExit
        '
        Me.mnuApplicationExit.Name = "mnuApplicationExit"
        Me.mnuApplicationExit.Size = New System.Drawing.Size(92, 22)
        Me.mnuApplicationExit.Text = "E&xit"
        '
        'mnuUsers
        '
        Me.mnuUsers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuUsersStaleAccounts, Me.mnuUsersHierarchy, Me.mnuUsersAttributeCleanup, Me.mnuUsersAdHocView, Me.ToolStripSeparator5, Me.DelegatesToolStripMenuItem})
        Me.mnuUsers.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.mnuUsers.Name = "mnuUsers"
        Me.mnuUsers.Size = New System.Drawing.Size(47, 20)
        Me.mnuUsers.Text = "&Users"
        '
        'mnuUsersStaleAccounts
        '
        Me.mnuUsersStaleAccounts.Image = CType(resources.GetObject("mnuUsersStaleAccounts.Image"), System.Drawing.Image)
        Me.mnuUsersStaleAccounts.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuUsersStaleAccounts.Name = "mnuUsersStaleAccounts"
        Me.mnuUsersStaleAccounts.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuUsersStaleAccounts.Size = New System.Drawing.Size(192, 22)
        Me.mnuUsersStaleAccounts.Text = "&Stale Accounts"
        '
        'mnuUsersHierarchy
        '
        Me.mnuUsersHierarchy.Image = CType(resources.GetObject("mnuUsersHierarchy.Image"), System.Drawing.Image)
        Me.mnuUsersHierarchy.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuUsersHierarchy.Name = "mnuUsersHierarchy"
        Me.mnuUsersHierarchy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuUsersHierarchy.Size = New System.Drawing.Size(192, 22)
        Me.mnuUsersHierarchy.Text = "&Hierarchy"
        '
        'mnuUsersAttributeCleanup
        '
        Me.mnuUsersAttributeCleanup.Name = "mnuUsersAttributeCleanup"
        Me.mnuUsersAttributeCleanup.Size = New System.Drawing.Size(192, 22)
        Me.mnuUsersAttributeCleanup.Text = "&Attribute Cleanup"
        '
        'mnuUsersAdHocView
        '
        Me.mnuUsersAdHocView.Name = "mnuUsersAdHocView"
        Me.mnuUsersAdHocView.Size = New System.Drawing.Size(192, 22)
        Me.mnuUsersAdHocView.Text = "Ad Hoc View"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(189, 6)
        '
        'mnuComputers
        '
        Me.mnuComputers.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuComputersStaleComputers, Me.mnuComputersHierarchy, Me.mnuComputersAttributeCleanup, Me.mnuComputersAdHocView, Me.ToolStripSeparator1})
        Me.mnuComputers.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.mnuComputers.Name = "mnuComputers"
        Me.mnuComputers.Size = New System.Drawing.Size(78, 20)
        Me.mnuComputers.Text = "&Computers"
        '
        'mnuComputersStaleComputers
        '
        Me.mnuComputersStaleComputers.Image = CType(resources.GetObject("mnuComputersStaleComputers.Image"), System.Drawing.Image)
        Me.mnuComputersStaleComputers.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuComputersStaleComputers.Name = "mnuComputersStaleComputers"
        Me.mnuComputersStaleComputers.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.mnuComputersStaleComputers.Size = New System.Drawing.Size(201, 22)
        Me.mnuComputersStaleComputers.Text = "&Stale Computers"
        '
        'mnuComputersHierarchy
        '
        Me.mnuComputersHierarchy.Image = CType(resources.GetObject("mnuComputersHierarchy.Image"), System.Drawing.Image)
        Me.mnuComputersHierarchy.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuComputersHierarchy.Name = "mnuComputersHierarchy"
        Me.mnuComputersHierarchy.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuComputersHierarchy.Size = New System.Drawing.Size(201, 22)
        Me.mnuComputersHierarchy.Text = "&Hierarchy"
        '
        'mnuComputersAttributeCleanup
        '
        Me.mnuComputersAttributeCleanup.Name = "mnuComputersAttributeCleanup"
        Me.mnuComputersAttributeCleanup.Size = New System.Drawing.Size(201, 22)
        Me.mnuComputersAttributeCleanup.Text = "&Attribute Cleanup"
        '
        'mnuComputersAdHocView
        '
        Me.mnuComputersAdHocView.Name = "mnuComputersAdHocView"
        Me.mnuComputersAdHocView.Size = New System.Drawing.Size(201, 22)
        Me.mnuComputersAdHocView.Text = "Ad Hoc View"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(198, 6)
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.StatusBarToolStripMenuItem})
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(44, 20)
        Me.ViewMenu.Text = "&View"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OptionsToolStripMenuItem})
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(48, 20)
        Me.ToolsMenu.Text = "&Tools"
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(116, 22)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(68, 20)
        Me.WindowsMenu.Text = "&Windows"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(151, 22)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem})
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(44, 20)
        Me.HelpMenu.Text = "&Help"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Image = CType(resources.GetObject("IndexToolStripMenuItem.Image"), System.Drawing.Image)
        Me.IndexToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.IndexToolStripMenuItem.Text = "&Index"
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Image = CType(resources.GetObject("SearchToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SearchToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.SearchToolStripMenuItem.Text = "&Search"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(165, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'StatusStrip
        '
        Me.StatusStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel})
        Me.StatusStrip.Location = New System.Drawing.Point(0, 431)
        Me.StatusStrip.Name = "StatusStrip"
        Me.StatusStrip.Size = New System.Drawing.Size(632, 22)
        Me.StatusStrip.TabIndex = 7
        Me.StatusStrip.Text = "StatusStrip"
        '
        'ToolStripStatusLabel
        '
        Me.ToolStripStatusLabel.Name = "ToolStripStatusLabel"
        Me.ToolStripStatusLabel.Size = New System.Drawing.Size(39, 17)
        Me.ToolStripStatusLabel.Text = "Status"
        '
        'DelegatesToolStripMenuItem
        '
        Me.DelegatesToolStripMenuItem.Name = "DelegatesToolStripMenuItem"
        Me.DelegatesToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.DelegatesToolStripMenuItem.Text = "Delegates"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 453)
        Me.Controls.Add(Me.MenuStrip)
        Me.Controls.Add(Me.StatusStrip)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Name = "frmMain"
        Me.Text = "AD Support Tools"
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.StatusStrip.ResumeLayout(False)
        Me.StatusStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ArrangeIconsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CloseAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WindowsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CascadeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileVerticalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TileHorizontalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripStatusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuUsersStaleAccounts As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersHierarchy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip As System.Windows.Forms.MenuStrip
    Friend WithEvents ViewMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersAttributeCleanup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuUsersAdHocView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuApplication As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuApplicationExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComputers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComputersStaleComputers As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComputersHierarchy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComputersAttributeCleanup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuComputersAdHocView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents DelegatesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
