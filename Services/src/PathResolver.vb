''' <summary>
''' The existing executable that a service's command line names.
''' </summary>
Public NotInheritable Class PathResolver
	''' <summary>
	''' Environment variables are expanded, quotes and arguments stripped; "" when no file exists.
	''' </summary>
	Public Shared Function ExecutablePath(ByVal text As String) As String
		text = Environment.ExpandEnvironmentVariables(text).Trim()
		If text.StartsWith("""") Then text = text.Split(""""c)(1)
		Dim candidate As String = String.Empty
		For Each part As String In text.Split(" "c)
			candidate = (candidate & " " & part).TrimStart()
			If System.IO.File.Exists(candidate) Then Return candidate
		Next
		Return String.Empty
	End Function
End Class
