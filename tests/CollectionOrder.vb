Imports Xunit.Abstractions

' The classes run in one fixed order, by collection name: xUnit otherwise draws a new order each run, and the
' screens of one class (focus, open forms, message boxes of a child program) then meet a different neighbour.
<Assembly: TestCollectionOrderer("Tests.CollectionOrder", "Tests")>

Public Class CollectionOrder
    Implements ITestCollectionOrderer

    Public Function OrderTestCollections(collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) c.DisplayName, StringComparer.Ordinal)
    End Function
End Class
