''' <summary>
''' Fills the About window from the running assembly's attributes when it loads, and closes the
''' window on OK.
''' </summary>
Public NotInheritable Class AboutBox1

    Private Sub AboutBox1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The program's name, version and description come from its assembly.
        Dim Info As New ApplicationServices.AssemblyInfo(GetType(AboutBox1).Assembly)
        ' The title bar uses the assembly's Title while the label below uses its ProductName, so
        ' the two can show different names.
        Me.Text = String.Format("About {0}", Info.Title)
        Me.LabelProductName.Text = Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", Info.Version.ToString)
        Me.TextBoxDescription.Text = Info.Description
    End Sub

    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

End Class
