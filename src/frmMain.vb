''' <summary>
''' Acts as the application's main MDI parent window, which opens each tool window from the menus as
''' a child inside itself and arranges or closes those children on request. Most tool windows go
''' through SpawnChildForm, which raises the shared m_ChildFormNumber counter and adds the new
''' number to the child's title. The settings and about windows are attached directly, so they get
''' no number and leave the counter alone. A settings window opens as soon as this form loads.
''' </summary>
Public Class frmMain

    ''' <summary>
    ''' Starts at 0 and is never lowered when a child closes, so numbers keep climbing for the life
    ''' of this form and are never reused.
    ''' </summary>
    Private m_ChildFormNumber As Integer

    Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Don't forget to set Options 
        Dim frm As Form = New frmSettings
        ' MdiParent is set before Show so the settings window opens inside this frame and not as a
        ' separate top-level window.
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub CleanupForm(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersStaleAccounts.Click
        SpawnChildForm(New frmCleanup)
    End Sub

    Private Sub HierarchyEditing(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersHierarchy.Click
        SpawnChildForm(New frmHierarchy)
    End Sub

    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuApplicationExit.Click
        Me.Close()
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        ' The status bar follows whatever Checked state the menu item has at the moment it is
        ' clicked.
        StatusStrip.Visible = StatusBarToolStripMenuItem.Checked
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        Me.LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' MdiChildren returns an array of the children, so closing each one inside the loop does
        ' not disturb the iteration.
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
    End Sub

    Private Sub OptionsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsToolStripMenuItem.Click
        ' Each click creates another settings window, even if one is already open, and it gets no
        ' window number.
        Dim frm As Form = New frmSettings
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub AttributeCleanupToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersAttributeCleanup.Click
        SpawnChildForm(New frmAttributeCleanup)
    End Sub

    Private Sub HelpToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContentsToolStripMenuItem.Click, IndexToolStripMenuItem.Click, SearchToolStripMenuItem.Click
        MessageBox.Show("Help is pending implementation")
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frm As Form = New AboutBox1
        ' The about box is shown as a non-modal MDI child, so the other windows stay usable while
        ' it is open.
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub AdHocViewToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUsersAdHocView.Click
        SpawnChildForm(New frmAdHoc)
    End Sub

    Private Sub mnuComputersStaleComputers_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComputersStaleComputers.Click
        SpawnChildForm(New frmComputerCleanup)
    End Sub

    Private Sub mnuComputersHierarchy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComputersHierarchy.Click
        SpawnChildForm(New frmComputerHierarchy)
    End Sub

    Private Sub mnuComputersAttributeCleanup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComputersAttributeCleanup.Click
        SpawnChildForm(New frmComputerAttributeCleanup)
    End Sub

    Private Sub mnuComputersAdHocView_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuComputersAdHocView.Click
        SpawnChildForm(New frmComputerAdHoc)
    End Sub

    Private Sub DelegatesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DelegatesToolStripMenuItem.Click
        SpawnChildForm(New frmDelegates)
    End Sub

    ' Issue a given form as a child to this MDI parent window
    Private Sub SpawnChildForm(ByVal ChildForm As Form)
        ChildForm.MdiParent = Me
        ' One counter serves every menu item, so user and computer windows share one numbering
        ' sequence.
        m_ChildFormNumber += 1
        ' The number is appended with no space before it. For example, a form titled "Cleanup"
        ' opened as the third numbered window becomes "Cleanup(Window 3)".
        ChildForm.Text = ChildForm.Text & "(Window " & m_ChildFormNumber & ")"
        ChildForm.Show()
    End Sub

End Class
