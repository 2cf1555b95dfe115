' Keeps a singly linked list of CListElement nodes sorted ascending by value and uses it as a
' priority queue. insertValue splices each element in before the first node with a larger value,
' and getMin and removeMin read or pop the head. getElementByKey scans the nodes in order. When
' the list is empty or no key matches, these calls return key -1 and value -1.
Option Strict Off
Option Explicit On

Friend Class CInsertList
	Private firstElement As CListElement
	
	''' <summary>
	''' New calls this, so a fresh instance starts with no nodes.
	''' </summary>
	Public Sub Class_Initialize_Renamed()
		firstElement = Nothing
	End Sub
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	
	Friend Function getMin() As basDeclaration.tElement
		If firstElement IsNot Nothing Then
			' The head holds the smallest value because insertValue keeps the nodes in ascending
			' order.
			getMin = firstElement.getElement
		Else
            With getMin
                .key = -1
                .value = -1
            End With
        End If
    End Function
	
	Friend Function getElementByKey(ByRef key As Integer) As basDeclaration.tElement
		Dim index As CListElement
		
        If firstElement IsNot Nothing Then
            index = firstElement
            While index IsNot Nothing
                ' The first match wins, so among nodes sharing a key this returns the one with the
                ' smallest value.
                If index.getElement.key = key Then
                    getElementByKey = index.getElement
                    Exit Function
                End If
                index = index.getNextElement
            End While
        End If

        ' Reached when the list is empty or no node has the key.
        With getElementByKey
            .key = -1
            .value = -1
        End With
    End Function
	
	Friend Function removeMin() As basDeclaration.tElement
		If firstElement IsNot Nothing Then
			removeMin = firstElement.getElement
			Dim tempElement As CListElement
			tempElement = firstElement
			firstElement = Nothing
			' The head moves to the second node, and the old head is dropped, so the popped
			' element survives only in the return value.
			firstElement = tempElement.getNextElement
			tempElement = Nothing
        Else
            Dim ret As basDeclaration.tElement
            With ret
                .key = -1
                .value = -1
            End With
            removeMin = ret
        End If

    End Function
	
	Friend Sub insertValue(ByRef e As basDeclaration.tElement)
		Dim last As CListElement
		Dim index As CListElement
		
        If firstElement Is Nothing Then
            firstElement = New CListElement
            firstElement.setElement(e)
        Else
            last = Nothing
            index = firstElement
            While index IsNot Nothing
                ' Stopping only at a strictly larger value puts new elements after equal ones:
                ' inserting 5 into 3,5,8 lands between the old 5 and 8.
                If index.getElement.value > e.value Then Exit While
                last = index
                index = index.getNextElement
            End While
            ' Every node's value is at most e.value, so last is the tail, and it is set because
            ' the list is non-empty.
            If index Is Nothing Then
                index = New CListElement
                index.setElement(e)
                last.setNextElement(index)
            ElseIf last Is Nothing Then
                last = New CListElement
                last.setElement(e)
                last.setNextElement(index)
                firstElement = last
            Else
                Dim newElement As New CListElement
                newElement.setElement(e)
                last.setNextElement(newElement)
                newElement.setNextElement(index)
            End If
        End If
    End Sub
End Class
