Imports Xunit.Abstractions

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>
<Assembly: Xunit.TestCollectionOrderer("GARVONO.Tests.ByName", "GARVONO.Tests")>
<Assembly: Xunit.TestCaseOrderer("GARVONO.Tests.ByName", "GARVONO.Tests")>

''' <summary>
''' Runs the test classes, and the tests in each, in the order of their names, so that every run
''' meets the program's module-level state in the same order.
''' </summary>
Public Class ByName
    Implements Xunit.ITestCollectionOrderer, Xunit.Sdk.ITestCaseOrderer

    Public Function OrderTestCollections(ByVal collections As IEnumerable(Of ITestCollection)) As IEnumerable(Of ITestCollection) Implements Xunit.ITestCollectionOrderer.OrderTestCollections
        Return collections.OrderBy(Function(c) c.DisplayName, StringComparer.Ordinal)
    End Function

    Public Function OrderTestCases(Of T As ITestCase)(ByVal testCases As IEnumerable(Of T)) As IEnumerable(Of T) Implements Xunit.Sdk.ITestCaseOrderer.OrderTestCases
        Return testCases.OrderBy(Function(c) c.DisplayName, StringComparer.Ordinal)
    End Function
End Class
