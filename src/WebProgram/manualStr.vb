Namespace WebProgram
	<Serializable()> _
	Class manualRadio
		Public name As String
		Public url As String
		Public isSelect As Boolean
		Public [Next] As manualRadio
	End Class

	<Serializable()> _
	Class manualStr
		Private size As Integer = 0 'Number of items in the List
		Public Head As manualRadio = Nothing
		Public ReadOnly Property Count() As Integer
			Get
				Return size
			End Get
		End Property

		''' <summary>
		''' The new item becomes Head, so earlier items move one position back.
		''' </summary>
		Public Function Add(ByVal NewItem As manualRadio) As Integer
			NewItem.Next = Head
			Head = NewItem
			size += 1
			Return 0
		End Function 'Adds the given item to the front of the List
		''' <summary>
		''' 抓出該位置物件
		''' </summary>
		Public Function Retrieve(ByVal Position As Integer) As manualRadio
			' Positions are zero-based from Head. A negative position returns Head, and one past
			' the end returns Nothing.
			Dim current As manualRadio = Head
			Dim y As Integer
			For y = 0 To Position - 1 Step 1
				If current Is Nothing Then
					Exit For
				End If
				current = current.Next
			Next
			Return current
		End Function
		''' <summary>
		''' 刪除第一個
		''' </summary>
		Public Function Delete() As Boolean
			If Head Is Nothing Then
				Console.WriteLine("The list is empty")
				Return False
			End If

			Head = Head.Next
			size -= 1
			Return True
		End Function
		Public Function Delete(ByVal Position As Integer) As Boolean
			If Retrieve(Position) Is Nothing Then
				Return False
			End If

			If Position = 0 Then
				Head = Head.Next
			Else
				' Retrieve(Position + 1) is Nothing when deleting the last item, which ends the
				' list there.
				Retrieve(Position - 1).Next = Retrieve(Position + 1)
			End If

			size -= 1
			Return True
		End Function 'Deletes the item at the given position(zero-based)
	End Class
End Namespace
