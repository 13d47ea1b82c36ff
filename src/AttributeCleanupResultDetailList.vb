' Per-object cleanup outcomes, with a lookup that returns the outcomes belonging to one set.
Imports System.Collections.Generic

Public Class AttributeCleanupResultDetailList
    Inherits List(Of AttributeCleanupResultDetail)


    ''' <summary>
    ''' A detail matches when all three strings equal the set's, so two sets with identical strings
    ''' share the same details; an empty list comes back when nothing matches.
    ''' </summary>
    Public Function FindAll(ByVal SourceAttributeCleanupSet As AttributeCleanupSet) As AttributeCleanupResultDetailList
        Dim res As AttributeCleanupResultDetailList

        res = New AttributeCleanupResultDetailList


        For Each dtl As AttributeCleanupResultDetail In Me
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
