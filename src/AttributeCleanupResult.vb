''' <summary>
''' Summary for one cleanup set. It copies the set's attribute name, current value and new value
''' into the inherited fields, then adds how many objects the search matched (NumberFound) and how
''' many writes succeeded (NumberCleaned). In evaluation mode NumberCleaned stays zero.
''' </summary>
Public Class AttributeCleanupResult
    Inherits AttributeCleanupSet

    Protected _NumberFound As Integer
    Protected _NumberCleaned As Integer

    Public Sub New(ByVal BaseAttributeCleanupSet As AttributeCleanupSet)
        With BaseAttributeCleanupSet
            _AttributeName = .AttributeName
            _CurrentValue = .CurrentValue
            _NewValue = .NewValue
        End With
    End Sub

    Public Property NumberFound() As Integer
        Get
            Return _NumberFound
        End Get
        Set(ByVal value As Integer)
            _NumberFound = value
        End Set
    End Property

    Public Property NumberCleaned() As Integer
        Get
            Return _NumberCleaned
        End Get
        Set(ByVal value As Integer)
            _NumberCleaned = value
        End Set
    End Property

End Class
