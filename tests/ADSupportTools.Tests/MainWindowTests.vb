Imports System.ComponentModel

Public Class MainWindowTests
    Inherits WindowTest

    <Fact>
    Public Sub StartOpensTheSettingsWindowInsideTheMainWindow()
        ' Main was shown by the WindowTest constructor, and its start has already opened one
        ' settings window as a child.
        Assert.Equal("AD Support Tools", Main.Text)
        Assert.Single(Main.MdiChildren.OfType(Of frmSettings))
    End Sub

    <Fact>
    Public Sub OptionsSavesWhatTheNextStartReads()
        ' The save writes to the stored settings, which Dispose does not undo, so the old value is
        ' kept here and saved back in Finally.
        Dim Original As String = Settings.LDAPOUDN
        Dim frm As frmSettings = Open(Of frmSettings)(Main.OptionsToolStripMenuItem)
        Dim Grid As PropertyGrid = frm.PropertyGrid1
        Try
            ' Set through the property descriptor of the grid's object, as an edit in the grid
            ' does.
            TypeDescriptor.GetProperties(Grid.SelectedObject)("LDAPOUDN").SetValue(Grid.SelectedObject, "OU=Elsewhere,DC=example,DC=local")
            frm.btnSave.PerformClick()
            ' A new MySettings instance reads what was stored, not the in-memory Default object.
            Dim FreshRead As New Global.ADSupportTools.My.MySettings
            Assert.Equal("OU=Elsewhere,DC=example,DC=local", FreshRead.LDAPOUDN)
            ' A setting left at its default keeps it.
            Assert.Equal("Managed Users", FreshRead.UserManagementTargetGroupCN)
        Finally
            Settings.LDAPOUDN = Original
            Settings.Save()
        End Try
    End Sub

    <Fact>
    Public Sub AboutShowsNameAndVersionAndOKClosesIt()
        Dim frm As AboutBox1 = Open(Of AboutBox1)(Main.AboutToolStripMenuItem)
        Assert.Equal("AD Support Tools", frm.LabelProductName.Text)
        Assert.Equal("Version 1.0.0.0", frm.LabelVersion.Text)
        frm.OKButton.PerformClick()
        ' OK closes the box, which also disposes it.
        Assert.True(frm.IsDisposed)
    End Sub

    <Fact>
    Public Sub HelpItemsEachShowAMessage()
        ' Each help item shows exactly one message box.
        Assert.Equal(1, Answering(Sub() Main.ContentsToolStripMenuItem.PerformClick()))
        Assert.Equal(1, Answering(Sub() Main.IndexToolStripMenuItem.PerformClick()))
        Assert.Equal(1, Answering(Sub() Main.SearchToolStripMenuItem.PerformClick()))
    End Sub

    <Fact>
    Public Sub ViewWindowsAndExit()
        Main.StatusBarToolStripMenuItem.PerformClick()
        Assert.False(Main.StatusStrip.Visible)
        Main.OptionsToolStripMenuItem.PerformClick()
        Main.CascadeToolStripMenuItem.PerformClick()
        Main.TileVerticalToolStripMenuItem.PerformClick()
        ' Close All leaves no children, including the settings windows opened at start and by
        ' Options.
        Main.CloseAllToolStripMenuItem.PerformClick()
        Assert.Empty(Main.MdiChildren)
        Main.mnuApplicationExit.PerformClick()
        Assert.True(Main.IsDisposed)
    End Sub

End Class
