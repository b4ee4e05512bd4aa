Imports System.Runtime

''' <summary>
''' Garbage-collection requests the forms make once they let go of a tab, a task or a form:
''' each one asks for a collection of the size its name gives.
''' </summary>
Public Module MyGCCollect

    ''' <summary>Collects the generation that still holds the object its caller has let go.</summary>
    Public Sub collectMe(obj As Object)
        If obj Is Nothing Then Return
        GC.Collect(GC.GetGeneration(obj), GCCollectionMode.Optimized)
    End Sub

    Public Sub smallObject()
        GC.Collect(0, GCCollectionMode.Optimized)
    End Sub

    Public Sub mediumObject()
        GC.Collect(1, GCCollectionMode.Optimized)
    End Sub

    Public Sub largeObject()
        GCSettings.LargeObjectHeapCompactionMode = GCLargeObjectHeapCompactionMode.CompactOnce
        GC.Collect()
    End Sub

    ''' <summary>A full collection after a tab was closed, finalizers included.</summary>
    Public Sub myGcc()
        GC.Collect()
        GC.WaitForPendingFinalizers()
        GC.Collect()
    End Sub

End Module
