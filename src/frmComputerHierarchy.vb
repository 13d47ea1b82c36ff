''' <summary>
''' frmHierarchy over the computer target group's computers.
''' </summary>
Public Class frmComputerHierarchy
    Inherits frmHierarchy

    Public Sub New()
        Text = "Computer Hierarchy"
    End Sub

    Protected Overrides Function CreateItems() As ITargetItems
        Return New TargetComputers
    End Function

End Class
