Imports System.Reflection

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Each test works on its own copy of the sample directory, through frmMain as the start shows it.
''' Settings a test changes are put back afterwards.
''' </summary>
Public MustInherit Class WindowTest
    Implements IDisposable

    Protected ReadOnly DirectoryPath As String = Path.GetTempFileName
    Protected ReadOnly Main As New frmMain
    Friend ReadOnly Settings As Global.ADSupportTools.My.MySettings = Global.ADSupportTools.My.MySettings.Default
    Private ReadOnly _SavedSettings As New Dictionary(Of String, Object)

    Protected Sub New()
        Dim Folder As String = Path.GetDirectoryName(New Uri(GetType(WindowTest).Assembly.CodeBase).LocalPath)
        File.Copy(Path.Combine(Folder, "directory.ldif"), DirectoryPath, True)
        Environment.SetEnvironmentVariable("ADSUPPORTTOOLS_DIRECTORY", DirectoryPath)
        Main.Show()
    End Sub

    Protected Sub SetSetting(ByVal Name As String, ByVal Value As Object)
        If Not _SavedSettings.ContainsKey(Name) Then _SavedSettings(Name) = Settings(Name)
        Settings(Name) = Value
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each pair As KeyValuePair(Of String, Object) In _SavedSettings
            Settings(pair.Key) = pair.Value
        Next
        Main.Close()
        Main.Dispose()
        File.Delete(DirectoryPath)
    End Sub

    ''' <summary>
    ''' Clicks the menu item and gives back the child window it opened.
    ''' </summary>
    Protected Function Open(Of T As Form)(ByVal MenuItem As ToolStripMenuItem) As T
        MenuItem.PerformClick()
        Application.DoEvents()
        Return Main.MdiChildren.OfType(Of T).Last
    End Function

    ''' <summary>
    ''' Runs the action, answering each message box it shows with the button named Choice, or with
    ''' its only button; gives back how many boxes were shown.
    ''' </summary>
    Protected Shared Function Answering(ByVal Action As Action, Optional ByVal Choice As String = "Yes") As Integer
        Dim Count As Integer = 0
        Using Ticker As New Timer With {.Interval = 50}
            AddHandler Ticker.Tick,
                Sub()
                    For Each Box As Form In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType.DeclaringType Is GetType(MessageBox)).ToArray
                        Dim Buttons As List(Of Button) = Box.Controls.OfType(Of Button).ToList
                        Count += 1
                        Dim Chosen As Button = Buttons.FirstOrDefault(Function(b) b.Text.Replace("&", "") = Choice)
                        If Chosen Is Nothing Then Chosen = Buttons.Single
                        Chosen.PerformClick()
                    Next
                End Sub
            Ticker.Start()
            Action()
        End Using
        Return Count
    End Function

    ''' <summary>
    ''' Raises the tree's NodeMouseClick for the node with this text, as a click on it does.
    ''' </summary>
    Protected Shared Sub ClickNode(ByVal Tree As TreeView, ByVal NodeText As String)
        Dim Node As TreeNode = Tree.Nodes.Cast(Of TreeNode).Single(Function(n) n.Text = NodeText)
        GetType(TreeView).GetMethod("OnNodeMouseClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Tree, New Object() {New TreeNodeMouseClickEventArgs(Node, MouseButtons.Left, 1, 0, 0)})
    End Sub

    Protected Shared Function NodeTexts(ByVal Tree As TreeView) As String()
        Return Tree.Nodes.Cast(Of TreeNode).Select(Function(n) n.Text).ToArray
    End Function

    ''' <summary>
    ''' The values of one column in the order the grid shows them.
    ''' </summary>
    Protected Shared Function Column(ByVal Grid As DataGridView, Optional ByVal Name As String = "cn") As String()
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) Convert.ToString(r.Cells(Name).Value)).ToArray
    End Function

    Protected Shared Sub SelectRows(ByVal Grid As DataGridView, ByVal ParamArray Names() As String)
        Grid.ClearSelection()
        For Each Row As DataGridViewRow In Grid.Rows
            Row.Selected = Names.Contains(Convert.ToString(Row.Cells("cn").Value))
        Next
    End Sub

    ''' <summary>
    ''' One attribute of one object, read back from the directory through the program's helper.
    ''' </summary>
    Protected Shared Function Attribute(ByVal CN As String, ByVal Name As String) As Object
        Dim h As ADHelper = ADHelper.GetInstance
        Return h.getAccounts(h.LDAPRoot, "*", "", "cn," & Name, "(cn=" & CN & ")").Rows(0)(Name)
    End Function

End Class
