Public NotInheritable Class AssemblyInfo

#Region " Fields -- Private "
  Private Shared _VersionInfo As FileVersionInfo = FileVersionInfo.GetVersionInfo(System.Reflection.Assembly.GetEntryAssembly().Location)
  ' Held for the whole run, so that the mutex stays while this instance runs.
  Private Shared _AppMutex As System.Threading.Mutex

#End Region

#Region " Constructor "
  Public Sub New()
  End Sub

#End Region

#Region " Methods "
  Public Shared Function CompanyName() As String
    Return AssemblyInfo._VersionInfo.CompanyName
  End Function

  Public Shared Function ProductName() As String
    Return AssemblyInfo._VersionInfo.ProductName
  End Function

  Public Shared Function FileMajorVersion() As Integer
    Return AssemblyInfo._VersionInfo.FileMajorPart
  End Function

  Public Shared Function FileMinorVersion() As Integer
    Return AssemblyInfo._VersionInfo.FileMinorPart
  End Function

  Public Shared Function ProcessName() As String
    Return Diagnostics.Process.GetCurrentProcess().ProcessName
  End Function

  Public Shared Function IsFirstInstance() As Boolean
    'Esta función comprueba si el programa ya está en ejecución.
    Dim _AppInstance As Boolean
    _AppMutex = New System.Threading.Mutex(False, StringResolver.ResolveString(497122107) & AssemblyInfo.ProcessName(), _AppInstance)

    If _AppInstance = True Then
      Return True
    Else
      Return False
    End If
  End Function

#End Region

End Class
