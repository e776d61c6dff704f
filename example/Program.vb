''' <summary>
''' Demonstrates the doubly linked list: appends three strings, prints the count, walks forward from
''' Head along NextNode and back along PrevNode, then calls Clean and reports what it released on a
''' node kept from before.
''' </summary>
Module Program
    Sub Main()
        Dim oList As New clsMUGPDALinkedList
        For Each sValue In {"first", "second", "third"}
            oList.AddNode(sValue)
        Next
        Console.WriteLine("Size: " & oList.Size)

        ' oLast trails oNode, so the forward loop ends with it on the tail, where the backward
        ' walk starts.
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

        Dim oFirst = oList.Head
        oList.Clean()
        Console.WriteLine("After Clean: first item released: " & (oFirst.DataItem Is Nothing) &
                          ", first node's next link released: " & (oFirst.NextNode Is Nothing) &
                          ", Size: " & oList.Size & ", list empty: " & (oList.Head Is Nothing))
    End Sub
End Module
