Public Enum ImageSourceKind
  File
  Service
End Enum

''' <summary>
''' Icons for the files that the dialogs and the services list show.
''' </summary>
Public NotInheritable Class ImageLoader
  ''' <summary>
  ''' The icon held in the file itself (an .ico file), or Nothing where the file has none.
  ''' </summary>
  Public Shared Function LoadImage(ByVal path As String, ByVal index As Integer) As Image
    If path.ToLower().EndsWith(".ico") AndAlso System.IO.File.Exists(path) Then
      Return New Icon(path).ToBitmap()
    End If
    Return Nothing
  End Function

  ''' <summary>
  ''' The icon associated with the file, or the blank program icon where the file doesn't exist.
  ''' </summary>
  Public Shared Function LoadIcon(ByVal path As String, ByVal kind As ImageSourceKind, ByVal name As String) As Icon
    If System.IO.File.Exists(path) Then
      Return Icon.ExtractAssociatedIcon(path)
    End If
    Return IconProvider.ProgramIcon()
  End Function
End Class
