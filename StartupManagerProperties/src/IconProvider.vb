''' <summary>
''' The program's icon: a blank placeholder (Blank.ico, embedded).
''' </summary>
Public NotInheritable Class IconProvider
  Public Shared Function ProgramIcon() As Icon
    Return New Icon(GetType(IconProvider).Assembly.GetManifestResourceStream("Blank.ico"))
  End Function
End Class
