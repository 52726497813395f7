''' <summary>
''' Machine-identifying texts for LicenseChecker.GetMachineCode, each "" where it can't be read.
''' </summary>
Friend NotInheritable Class l
  ' The physical address of the first network adapter that has one.
  Public Shared Function hz() As String
    Try
      For Each adapter As System.Net.NetworkInformation.NetworkInterface In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
        Dim address As String = adapter.GetPhysicalAddress().ToString()
        If address.Trim("0"c) <> String.Empty Then Return address
      Next
    Catch
    End Try
    Return String.Empty
  End Function

  Public Shared Function hy() As String
    Return Environment.MachineName
  End Function

  Public Shared Function hx() As String
    Return Environment.UserName
  End Function

  Public Shared Function ia() As String
    Return Environment.OSVersion.VersionString
  End Function
End Class
