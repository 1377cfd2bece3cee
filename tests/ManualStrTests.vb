Imports WebProgram

Public Class ManualStrTests
    ''' <summary>
    ''' Adds the names in the order given; since Add puts each new station first,
    ''' ListOf("a","b","c") reads back c, b, a.
    ''' </summary>
    Private Function ListOf(ParamArray names As String()) As manualStr
        Dim list As New manualStr()
        For Each name As String In names
            list.Add(New manualRadio With {.name = name})
        Next
        Return list
    End Function

    Private Function Names(ByVal list As manualStr) As String()
        Return Enumerable.Range(0, list.Count).Select(Function(i) list.Retrieve(i).name).ToArray()
    End Function

    <Fact>
    Public Sub AddPutsTheNewStationFirst()
        Assert.Equal({"c", "b", "a"}, Names(ListOf("a", "b", "c")))
    End Sub

    <Fact>
    Public Sub DeleteFirstMiddleAndLastKeepsTheRestInOrder()
        ' The list reads a,b,c,d,e. Delete(0) leaves b,c,d,e, Delete(1) leaves b,d,e and Delete(2)
        ' leaves b,d, so index 2 is now past the end and Retrieve gives Nothing.
        Dim list As manualStr = ListOf("e", "d", "c", "b", "a")
        Assert.True(list.Delete(0))
        Assert.True(list.Delete(1))
        Assert.True(list.Delete(2))
        Assert.Equal({"b", "d"}, Names(list))
        Assert.Null(list.Retrieve(2))
    End Sub

    <Fact>
    Public Sub DeleteOutOfRangeChangesNothing()
        ' The list reads a,b, so index 2 is out of range; Delete with no index on an empty list
        ' also returns False.
        Dim list As manualStr = ListOf("b", "a")
        Assert.False(list.Delete(2))
        Assert.False(New manualStr().Delete())
        Assert.Equal({"a", "b"}, Names(list))
    End Sub
End Class
