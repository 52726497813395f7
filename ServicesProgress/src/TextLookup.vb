''' <summary>
''' Placeholder lookup for the form's hidden strings: "#" and the id in hex.
''' </summary>
Public NotInheritable Class TextLookup
    Public Shared Function GetText(ByVal id As Integer) As String
        Return "#" & Hex(id)
    End Function
End Class
