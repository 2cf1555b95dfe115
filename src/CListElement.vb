''' <summary>
''' Node of a singly linked list: holds one tElement and a link to the following node, which stays
''' Nothing until setNextElement is called.
''' </summary>
Friend Class CListElement
	
	Private nextElement As CListElement
	Private e As tElement
	
	
	Friend Function getElement() As tElement
		getElement = e
	End Function
	
	Friend Sub setElement(ByRef element As tElement)
		e = element
	End Sub
	
	Public Sub Class_Initialize_Renamed()
		
		nextElement = Nothing
		' Key and value start at -1 until setElement replaces the whole element.
		e.key = -1
		e.value = -1
		
	End Sub
	
	Public Sub New()
		Class_Initialize_Renamed()
	End Sub
	
	Public Function getNextElement() As CListElement
		
		getNextElement = nextElement
	End Function
	
	
	Public Sub setNextElement(ByRef newElement As CListElement)
		
		nextElement = newElement
	End Sub
End Class
