' Compare returns 0 for every pair, so it ranks all rows as equal.
Imports System.Collections

Public Class FriendRowComparer
	Implements IComparer
	Private intSortType As Integer = 8

	Public Function Compare(x As Object, y As Object) As Integer Implements IComparer.Compare
		Return 0
	End Function
End Class
