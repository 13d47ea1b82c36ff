' Per-set cleanup summaries, with a lookup by the set's three strings.
Imports System.Collections.Generic

Public Class AttributeCleanupResultList
    Inherits List(Of AttributeCleanupResult)


    ''' <summary>
    ''' Returns a plain List, not this list type. Several entries come back if the same set was
    ''' processed more than once, and an empty list if none match.
    ''' </summary>
    Public Function FindAll(ByVal SourceAttributeCleanupSet As AttributeCleanupSet) As List(Of AttributeCleanupResult)
        Dim res As List(Of AttributeCleanupResult)

        res = New List(Of AttributeCleanupResult)

        For Each dtl As AttributeCleanupResult In Me
            With SourceAttributeCleanupSet
                If dtl.AttributeName = .AttributeName And _
                    dtl.CurrentValue = .CurrentValue And _
                    dtl.NewValue = .NewValue Then
                    res.Add(dtl)
                End If
            End With
        Next

        Return res

    End Function
End Class
