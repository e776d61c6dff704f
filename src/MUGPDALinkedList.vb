Option Strict On
Option Explicit On 

Imports System

''' <summary>
''' Keeping the tail lets AddNode append without walking the list.
''' </summary>
Public Class clsMUGPDALinkedList
    Private m_oHeadNode As clsNode
    Private m_oTailNode As clsNode
    Private m_lListSize As Long = 0

    '***************************************************************************

    Public Property Size() As Long
        Get
            Size = m_lListSize
        End Get
        Set(ByVal value As Long)
            ' Setting Size changes only the count, not the nodes, so it can differ from how
            ' many nodes are linked.
            m_lListSize = value
        End Set
    End Property


    '***************************************************************************

    Public Sub AddNode(ByVal vNewValue As Object)

        ' Any error ends the call silently, with no exception reaching the caller.
        On Error GoTo FatalError

        Dim clsNewNode As New clsNode
        clsNewNode.DataItem = vNewValue
        ' An empty head means an empty list, so the first node becomes both ends.
        If m_oHeadNode Is Nothing Then
            'set the new node to both the Head and Tail because it is both
            m_oHeadNode = clsNewNode
            m_oTailNode = clsNewNode
        Else
            'set the tail node's NextNode to the new node
            m_oTailNode.NextNode = clsNewNode
            ' The back link lets callers walk from any node toward the head.
            clsNewNode.PrevNode = m_oTailNode
            'set the new node as the new Tail node
            m_oTailNode = clsNewNode
        End If

        ' The count grows only after linking; an error above jumps to FatalError and skips
        ' this line, leaving Size unchanged.
        m_lListSize = m_lListSize + 1
        Exit Sub

FatalError:

    End Sub

    '***************************************************************************
    'returns the head node of the linked list
    Public Function Head() As clsNode
        ' Nothing when no node has been added.
        Head = m_oHeadNode
    End Function

    '***************************************************************************
    'removes all references to the nodes data items in the link list
    Public Sub Clean()

        Dim oCurrentNode As clsNode
        Dim oNextNode As clsNode

        On Error GoTo FatalError

        oCurrentNode = m_oHeadNode

        ' An empty list skips the loop.
        Do Until oCurrentNode Is Nothing
            ' Read the forward link before clearing it, or the walk would stop after the first
            ' node.
            oNextNode = oCurrentNode.NextNode
            oCurrentNode.DataItem = Nothing
            oCurrentNode.NextNode = Nothing
            oCurrentNode = oNextNode
        Loop

        ' The cleaned nodes are no longer the list, so the next AddNode starts a new head.
        m_oHeadNode = Nothing
        m_oTailNode = Nothing
        m_lListSize = 0
        Exit Sub

FatalError:

    End Sub

End Class

Public Class clsNode
    Private m_oDataItem As Object
    Private m_oNextNode As clsNode
    Private m_oPrevNode As clsNode

    '***************************************************************************

    Public Property DataItem() As Object
        Get
            DataItem = m_oDataItem
        End Get
        Set(ByVal value As Object)
            m_oDataItem = value
        End Set
    End Property

    '***************************************************************************

    Public Property NextNode() As clsNode
        Get
            NextNode = m_oNextNode
        End Get
        Set(ByVal value As clsNode)
            m_oNextNode = value
        End Set
    End Property

    '***************************************************************************

    Public Property PrevNode() As clsNode
        Get
            PrevNode = m_oPrevNode
        End Get
        Set(ByVal value As clsNode)
            m_oPrevNode = value
        End Set
    End Property
End Class
