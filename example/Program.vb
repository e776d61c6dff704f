Module Program
    Sub Main()
        Dim oList As New clsMUGPDALinkedList
        For Each sValue In {"first", "second", "third"}
            oList.AddNode(sValue)
        Next
        Console.WriteLine("Size: " & oList.Size)

        Dim oNode = oList.Head, oLast As clsNode = Nothing
        Console.Write("Forward:")
        Do Until oNode Is Nothing
            Console.Write(" " & oNode.DataItem)
            oLast = oNode
            oNode = oNode.NextNode
        Loop
        Console.WriteLine()
        Console.Write("Back:")
        Do Until oLast Is Nothing
            Console.Write(" " & oLast.DataItem)
            oLast = oLast.PrevNode
        Loop
        Console.WriteLine()

        oList.Clean()
        Console.WriteLine("After Clean: head item released: " & (oList.Head.DataItem Is Nothing) &
                          ", head's next link released: " & (oList.Head.NextNode Is Nothing))
    End Sub
End Module
