Imports System.Xml.Serialization

Public Class AttributeCleanupTests
    Inherits WindowTest

    ''' <summary>
    ''' A fresh temporary file for each test instance; Dispose does not remove it, so the tests that
    ''' fill it delete it themselves.
    ''' </summary>
    Private ReadOnly RulesPath As String = Path.GetTempFileName

    ''' <summary>
    ''' Must run before the window opens: it points the setting at RulesPath and writes there the
    ''' serialised rules the window loads, while SetSetting keeps the old setting for Dispose to put
    ''' back.
    ''' </summary>
    Private Sub WriteRules(ByVal SettingName As String, ByVal ParamArray Rules() As AttributeCleanupSet)
        SetSetting(SettingName, RulesPath)
        Dim List As New AttributeCleanupList
        List.AddRange(Rules)
        Using Writer As New StreamWriter(RulesPath)
            Call New XmlSerializer(GetType(AttributeCleanupList)).Serialize(Writer, List)
        End Using
    End Sub

    ''' <summary>
    ''' The objects behind the grid's rows.
    ''' </summary>
    Private Shared Function Rows(Of T)(ByVal Grid As DataGridView) As List(Of T)
        ' The placeholder row for new entries has no bound object, so it is dropped before the
        ' cast.
        Return Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) Not r.IsNewRow).Select(Function(r) CType(r.DataBoundItem, T)).ToList
    End Function

    <Fact>
    Public Sub UsersPreviewThenProcessAll()
        WriteRules("UserManagementAttributeCleanupSetPath", New AttributeCleanupSet("department", "Sales", "Sales & Marketing"), New AttributeCleanupSet("company", "Example Limited", "Example Ltd"))
        Dim frm As frmAttributeCleanup = Open(Of frmAttributeCleanup)(Main.mnuUsersAttributeCleanup)

        frm.TabControl1.SelectedTab = frm.TabPage2
        frm.btnEvaluate.PerformClick()
        ' One result row per rule, in rule order: three objects carry department Sales and two
        ' carry company Example Limited.
        Assert.Equal({3, 2}, Rows(Of AttributeCleanupResult)(frm.dgvCleanupResults).Select(Function(r) r.NumberFound))
        Assert.Equal({0, 0}, Rows(Of AttributeCleanupResult)(frm.dgvCleanupResults).Select(Function(r) r.NumberCleaned))
        Assert.All(Rows(Of AttributeCleanupResultDetail)(frm.dgvCleanupResultDetails), Sub(d) Assert.Equal("Evaluation Only", d.CleanComments))
        ' Evaluation writes nothing: Bob Baker, one of the three found, still has the old value.
        Assert.Equal("Sales", Attribute("Bob Baker", "department"))

        frm.dgvCleanupResults.CurrentCell = frm.dgvCleanupResults.Rows(1).Cells(0)
        Assert.Equal({"Carol Cole", "Dave Dunn"}, Rows(Of AttributeCleanupResultDetail)(frm.dgvCleanupResultDetails).Select(Function(d) d.CommonName))

        ' Logs from earlier runs are noted so that Except leaves only the one this run writes;
        ' Single fails if it wrote none or several.
        Dim LogsBefore() As String = Directory.GetFiles(Path.GetTempPath, "AttributeCleanupLog*.txt")
        ' The run shows two message boxes, each answered Yes.
        Assert.Equal(2, Answering(Sub() frm.btnRunProcess.PerformClick()))
        Assert.Equal({3, 2}, Rows(Of AttributeCleanupResult)(frm.dgvCleanupResults).Select(Function(r) r.NumberCleaned))
        Assert.All(Rows(Of AttributeCleanupResultDetail)(frm.dgvCleanupResultDetails), Sub(d) Assert.True(d.IsCleaned))
        Assert.Equal("Sales & Marketing", Attribute("Grace Green", "department"))
        ' Henry Hill also holds Sales but was not among the three found, so the run leaves him as
        ' he was.
        Assert.Equal("Sales", Attribute("Henry Hill", "department"))
        Dim Log As String = Directory.GetFiles(Path.GetTempPath, "AttributeCleanupLog*.txt").Except(LogsBefore).Single
        Assert.Contains("<CommonName>Dave Dunn</CommonName>", File.ReadAllText(Log))
        File.Delete(Log)

        ' Rules edited in the grid are saved on close.
        frm.TabControl1.SelectedTab = frm.TabPage1
        frm.BindingNavigator1.AddNewItem.PerformClick()
        frm.DataGridView1.Rows(2).Cells(0).Value = "company"
        frm.DataGridView1.Rows(2).Cells(1).Value = "Example Ltd"
        frm.DataGridView1.Rows(2).Cells(2).Value = "Example Limited"
        frm.Close()
        ' Closing the window wrote the grid's rules back to RulesPath, the added third rule
        ' included.
        Assert.Contains("<NewValue>Example Limited</NewValue>", File.ReadAllText(RulesPath))
        File.Delete(RulesPath)
    End Sub

    <Fact>
    Public Sub ComputersRulesRunOnTheComputerTargetGroup()
        WriteRules("ComputerManagementAttributeCleanupSetPath", New AttributeCleanupSet("description", "Meeting room", "Meeting room PC"))
        Dim frm As frmComputerAttributeCleanup = Open(Of frmComputerAttributeCleanup)(Main.mnuComputersAttributeCleanup)
        frm.TabControl1.SelectedTab = frm.TabPage2
        frm.btnEvaluate.PerformClick()
        ' Only the two computers in the target group are found; WS-OTHER01 has the same
        ' description but is not listed.
        Assert.Equal({"WS-STALE01", "WS-PENDING01"}, Rows(Of AttributeCleanupResultDetail)(frm.dgvCleanupResultDetails).Select(Function(d) d.CommonName))
        Assert.Equal("Meeting room", Attribute("WS-STALE01", "description"))

        Answering(Sub() frm.btnRunProcess.PerformClick())
        Assert.Equal(2, Rows(Of AttributeCleanupResult)(frm.dgvCleanupResults).Single.NumberCleaned)
        Assert.Equal("Meeting room PC", Attribute("WS-PENDING01", "description"))
        ' WS-OTHER01 keeps its value, so the run changed only what evaluation found.
        Assert.Equal("Meeting room", Attribute("WS-OTHER01", "description"))
        frm.Close()
        File.Delete(RulesPath)
    End Sub

    <Fact>
    Public Sub RuleValuesAreMatchedAsWritten()
        ' The new value holds parentheses, which LDAP filter syntax reserves; a count of exactly
        ' one shows they are taken as literal text.
        ADHelper.GetInstance.SetUserProperty("Grace Green", "department", "Sales (EMEA)")
        Dim Rules As New AttributeCleanupList From {New AttributeCleanupSet("department", "Sales (EMEA)", "EMEA Sales")}
        Assert.Equal(1, New AttributeCleanup().ProcessCleans(Rules, True).Single.NumberFound)
    End Sub

End Class
