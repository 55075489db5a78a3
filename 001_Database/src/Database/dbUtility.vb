Namespace Database
Public Class dbUtility
	Public Shared Function NullToZero(ByVal o As Object) As Double

		Dim IsThisNull As Boolean = False

		If o Is Nothing Then
			IsThisNull = True
		End If

		If Convert.IsDBNull(o) Then
			IsThisNull = True
		End If

		' IsNumeric also rejects text such as "abc", so that input gives 0 too, while "12.5"
		' converts to 12.5.
		If Not IsNumeric(o) Then
			IsThisNull = True
		End If

		If IsThisNull Then
			Return 0
		Else
			Return Convert.ToDouble(o)
		End If

	End Function

	Public Shared Function NullToString(ByVal o As Object) As String

		Dim IsThisNull As Boolean = False

		If o Is Nothing Then
			IsThisNull = True
		End If

		If Convert.IsDBNull(o) Then
			IsThisNull = True
		End If

		If IsThisNull Then
			Return ""
		Else
			Return Convert.ToString(o)
		End If

	End Function

	Public Shared Function NullToDate(ByVal o As Object) As DateTime

		Dim IsThisNull As Boolean = False

		If o Is Nothing Then
			IsThisNull = True
		End If

		If Convert.IsDBNull(o) Then
			IsThisNull = True
		End If

		' Text that IsDate rejects gets the same fixed fallback DateTime as Nothing or DBNull, so
		' callers cannot tell these cases apart.
		If Not IsDate(o) Then
			IsThisNull = True
		End If

		If IsThisNull Then
			Return New DateTime(1918, 1, 1)
		Else
			Return Convert.ToDateTime(o)
		End If

	End Function

	Public Shared Function NullToBool(ByVal o As Object) As Boolean

		Dim IsThisNull As Boolean = False

		If o Is Nothing Then
			IsThisNull = True
		End If

		If Convert.IsDBNull(o) Then
			IsThisNull = True
		End If

		' Unlike the numeric and date helpers, there is no format check here, so a string like
		' "yes" reaches Convert.ToBoolean and throws FormatException. "True" or a nonzero number
		' gives True.
		If IsThisNull Then
			Return False
		Else
			Return Convert.ToBoolean(o)
		End If

	End Function

	Public Shared Function NullToGuid(ByVal o As Object) As Guid

		Dim IsThisNull As Boolean = False

		If o Is Nothing Then
			IsThisNull = True
		End If

		If Convert.IsDBNull(o) Then
			IsThisNull = True
		End If

		If IsThisNull Then
			' Each null gives Guid.Empty. A non-Guid value such as
			' a string throws InvalidCastException in CType.
			Return Guid.Empty
		Else
			Return CType(o, Guid)
		End If

	End Function
End Class
End Namespace
