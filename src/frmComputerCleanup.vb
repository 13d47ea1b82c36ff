''' <summary>
''' frmCleanup over the computers' cleaner.
''' </summary>
Public Class frmComputerCleanup
    Inherits frmCleanup

    Public Sub New()
        Text = "Stale Computers"
    End Sub

    Protected Overrides Function CreateCleaner() As ICleaner
        Return ComputerCleaner.GetInstance
    End Function

End Class
