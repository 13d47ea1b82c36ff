' Ordered replacement sets that AttributeCleanup.ProcessCleans processes in sequence.
Imports System.Collections.Generic

Public Class AttributeCleanupList
    Inherits List(Of AttributeCleanupSet)

End Class
