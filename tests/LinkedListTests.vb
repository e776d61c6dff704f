''' <summary>
''' Exercises the list only through its public members, with Filled building lists by appending
''' values in order; the tests check counts and links after appends, after setting Size directly, on
''' a forward-then-backward walk, and after Clean on full and empty lists.
''' </summary>
Public Class LinkedListTests
    ''' <summary>
    ''' Nodes end up in argument order, since each AddNode links the new node after the current
    ''' tail.
    ''' </summary>
    Private Shared Function Filled(ParamArray values() As Object) As clsMUGPDALinkedList
        Dim oList As New clsMUGPDALinkedList
        For Each value In values
            oList.AddNode(value)
        Next
        Return oList
    End Function

    <Fact>
    Public Sub AddNodeLinksEachNewNodeAfterTheTailAndCountsIt()
        Dim oList As New clsMUGPDALinkedList
        oList.AddNode("a")
        Assert.Equal(1L, oList.Size)
        Assert.Null(oList.Head.PrevNode)
        oList.AddNode("b")
        Dim oSecond = oList.Head.NextNode
        Assert.Equal(2L, oList.Size)
        Assert.Equal(Of Object)("b", oSecond.DataItem)
        Assert.Same(oList.Head, oSecond.PrevNode)
        Assert.Null(oSecond.NextNode)
    End Sub

    <Fact>
    Public Sub SettingSizeChangesOnlyTheCount()
        Dim oList = Filled("a", "b")
        ' Size acts only as a counter: setting it to 10 leaves the nodes untouched, and the next
        ' append counts on from there, giving 11.
        oList.Size = 10
        Assert.Equal(Of Object)("b", oList.Head.NextNode.DataItem)
        oList.AddNode("c")
        Assert.Equal(11L, oList.Size)
        Assert.Equal(Of Object)("c", oList.Head.NextNode.NextNode.DataItem)
    End Sub

    <Fact>
    Public Sub WalkGoesForwardFromHeadAndBack()
        Assert.Null(New clsMUGPDALinkedList().Head)
        Dim sWalk = ""
        Dim oNode = Filled(1, 2, 3).Head, oLast As clsNode = Nothing
        Do Until oNode Is Nothing
            sWalk &= oNode.DataItem
            oLast = oNode
            oNode = oNode.NextNode
        Loop
        ' oLast stopped on the tail, so following PrevNode from it yields 3, 2, 1, and the walk
        ' reads 123321.
        Do Until oLast Is Nothing
            sWalk &= oLast.DataItem
            oLast = oLast.PrevNode
        Loop
        Assert.Equal("123321", sWalk)
    End Sub

    <Fact>
    Public Sub CleanReleasesItemsAndForwardLinksAndEmptiesTheList()
        Dim oList = Filled("a", "b", "c")
        Dim oFirst = oList.Head, oSecond = oFirst.NextNode, oThird = oSecond.NextNode
        oList.Clean()
        For Each oNode In {oFirst, oSecond, oThird}
            Assert.Null(oNode.DataItem)
            Assert.Null(oNode.NextNode)
        Next
        ' Clean leaves back links in place, so the third node still points to the second.
        Assert.Same(oSecond, oThird.PrevNode)
        Assert.Null(oList.Head)
        Assert.Equal(0L, oList.Size)
        ' The next node starts a new list instead of hanging off the old tail.
        oList.AddNode("d")
        Assert.Equal(1L, oList.Size)
        Assert.Equal(Of Object)("d", oList.Head.DataItem)
        Assert.Null(oList.Head.PrevNode)
        ' The old tail's NextNode stays Nothing, so d was not linked after c.
        Assert.Null(oThird.NextNode)
    End Sub

    <Fact>
    Public Sub CleanOnAnEmptyListDoesNothing()
        Dim oList As New clsMUGPDALinkedList
        oList.Clean()
        Assert.Null(oList.Head)
        Assert.Equal(0L, oList.Size)
    End Sub
End Class
