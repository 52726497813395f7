Imports Microsoft.Win32

Public NotInheritable Class LicenseChecker
    ''' <summary>
    ''' Registry subkey under HKEY_LOCAL_MACHINE, built from resolved strings plus the file major
    ''' and minor version, so a registration is looked up per major.minor version.
    ''' </summary>
    Private Shared keyPath As String = StringResolver.ResolveString(497120726) & AssemblyInfo.FileMajorVersion() & StringResolver.ResolveString(497108577) & AssemblyInfo.FileMinorVersion()
    Private Shared alphabet As String = StringResolver.ResolveString(497120640)
    ''' <summary>
    ''' Length of every derived code; input strings are also truncated or repeated to this length
    ''' before derivation.
    ''' </summary>
    Private Shared codeLength As Integer = 12

#Region "Crypting Methods"
    ''' <summary>
    ''' Turns a non-empty string into a 12-character code. The input is cut or cycled to 12
    ''' characters, then a running total of each character code plus 22 picks each output character
    ''' from alphabet, wrapping modulo its length, so every output character depends on all earlier
    ''' input characters.
    ''' </summary>
    Public Shared Function DeriveCodeForward(ByVal value As String) As String
        Dim padded As String = String.Empty
        Dim index As Integer

        If (Not value.Length = 12) Then
            If (value.Length > 12) Then
                padded = value.Remove(12)
            Else
                index = 0
                ' Shorter input repeats from its start, e.g. "abcde" becomes "abcdeabcdeab"; value
                ' must have at least one character, since value(index) is read before any length
                ' check.
                Do While (Not padded.Length = 12)
                    padded &= value(index)
                    index += 1
                    If (index = value.Length) Then
                        index = 0
                    End If
                Loop
            End If
        Else
            padded = value
        End If

        Dim result As String = String.Empty
        Dim position As Integer = 0
        index = 0

        Do While index < codeLength
            position += Convert.ToInt32(padded(index)) + 22
            ' Equivalent to position Mod alphabet.Length, keeping the running total a valid index
            ' for the next step.
            Do While position >= alphabet.Length
                position -= alphabet.Length
            Loop
            result &= alphabet(position)
            index += 1
        Loop

        DeriveCodeForward = result
    End Function

    ''' <summary>
    ''' Same derivation as DeriveCodeForward but adding 57 per character instead of 22; this is the
    ''' variant IsLicensed and ValidateKey check against.
    ''' </summary>
    Public Shared Function DeriveCodeSalted(ByVal value As String) As String
        Dim padded As String = String.Empty
        Dim index As Integer

        If (Not value.Length = 12) Then
            If (value.Length > 12) Then
                padded = value.Remove(12)
            Else
                index = 0
                Do While (Not padded.Length = 12)
                    padded &= value(index)
                    index += 1
                    If (index = value.Length) Then
                        index = 0
                    End If
                Loop
            End If
        Else
            padded = value
        End If

        Dim result As String = String.Empty
        Dim position As Integer = 0
        index = 0

        Do While index < codeLength
            position += Convert.ToInt32(padded(index)) + 57
            Do While position >= alphabet.Length
                position -= alphabet.Length
            Loop
            result &= alphabet(position)
            index += 1
        Loop

        DeriveCodeSalted = result
    End Function
#End Region

#Region "Registry Methods"
    ''' <summary>
    ''' Reads the registered name and code from keyPath. The code, uppercased, is accepted if it
    ''' equals the salted code of the stored name or the uppercased salted code of this machine's
    ''' code. A missing key gives False, and so does any exception, including a missing value whose
    ''' GetValue result is Nothing.
    ''' </summary>
    Public Shared Function IsLicensed() As Boolean
        Try
            Dim machine As RegistryKey = Registry.LocalMachine
            Dim settingsKey As RegistryKey = machine.OpenSubKey(keyPath)
            If (Not settingsKey Is Nothing) Then
                Dim storedName As String = settingsKey.GetValue(StringResolver.ResolveString(497120523)).ToString
                Dim storedCode As String = settingsKey.GetValue(StringResolver.ResolveString(497120538)).ToString.ToUpper
                Dim expected As String = DeriveCodeSalted(storedName)
                Dim machineCode As String = GetMachineCode()
                If (Not storedCode = expected) Then
                    If (Not storedCode = DeriveCodeSalted(machineCode).ToUpper) Then
                        IsLicensed = False
                    Else
                        IsLicensed = True
                    End If
                Else
                    IsLicensed = True
                End If
            Else
                IsLicensed = False
            End If
        Catch
            IsLicensed = False
        End Try
    End Function

    ''' <summary>
    ''' Passes if the uppercased key equals the salted code of name, or if the key as given, without
    ''' uppercasing, equals the uppercased salted machine code.
    ''' </summary>
    Public Shared Function ValidateKey(ByVal name As String, ByVal key As String) As Boolean
        Dim derived As String = DeriveCodeSalted(name)
        Dim machineCode As String = GetMachineCode()
        Dim machineDerived As String = DeriveCodeSalted(machineCode).ToUpper()
        If (Not derived = key.ToUpper()) Then
            If (Not key = machineDerived) Then
                ValidateKey = False
            Else
                ValidateKey = True
            End If
        Else
            ValidateKey = True
        End If
    End Function

    ''' <summary>
    ''' Same test as ValidateKey, but both codes come from DeriveCodeForward.
    ''' </summary>
    Public Shared Function ValidateKeyAlt(ByVal name As String, ByVal key As String) As Boolean
        Dim derived As String = DeriveCodeForward(name)
        Dim machineCode As String = GetMachineCode()
        Dim machineDerived As String = DeriveCodeForward(machineCode).ToUpper()
        If (Not derived = key.ToUpper()) Then
            If (Not key = machineDerived) Then
                ValidateKeyAlt = False
            Else
                ValidateKeyAlt = True
            End If
        Else
            ValidateKeyAlt = True
        End If
    End Function

    ''' <summary>
    ''' Returns the stored name value, the same one IsLicensed derives from, not the code. It
    ''' returns an empty string when the key is absent or reading fails.
    ''' </summary>
    Public Shared Function GetStoredKey() As String
        Try
            Dim machine As RegistryKey = Registry.LocalMachine
            Dim settingsKey As RegistryKey = machine.OpenSubKey(keyPath)
            If (Not settingsKey Is Nothing) Then
                GetStoredKey = settingsKey.GetValue(StringResolver.ResolveString(497120523)).ToString
            Else
                GetStoredKey = String.Empty
            End If
        Catch
            GetStoredKey = String.Empty
        End Try
    End Function

    ''' <summary>
    ''' Creates or opens keyPath and writes name and code under the value names IsLicensed reads.
    ''' Failures, such as lacking rights to write HKEY_LOCAL_MACHINE, are swallowed, so callers can
    ''' only confirm the result through IsLicensed.
    ''' </summary>
    Public Shared Sub StoreRegistration(ByVal name As String, ByVal key As String)
        Try
            Dim machine As RegistryKey = Registry.LocalMachine
            Dim settingsKey As RegistryKey = machine.CreateSubKey(keyPath)
            settingsKey.SetValue(StringResolver.ResolveString(497120523), name)
            settingsKey.SetValue(StringResolver.ResolveString(497120538), key)
        Catch
        End Try
    End Sub

    ''' <summary>
    ''' Builds a 12-character code for this machine from the first non-empty string among l.hz,
    ''' l.hy, l.hx and l.ia, falling back to a resolved constant. It then applies the same
    ''' pad-and-running-total scheme as the derive functions, with offset 13 and its own alphabet.
    ''' </summary>
    Public Shared Function GetMachineCode() As String
        Dim source As String = l.hz()
        If source.Length = 0 Then
            source = l.hy()
        End If
        If source.Length = 0 Then
            source = l.hx()
        End If
        If source.Length = 0 Then
            source = l.ia()
        End If
        If source.Length = 0 Then
            source = StringResolver.ResolveString(497120744)
        End If

        Dim codeAlphabet As String = StringResolver.ResolveString(497120709)
        Dim length As Integer = 12
        Dim padded As String = String.Empty
        Dim index As Integer

        If (Not source.Length = 12) Then
            If (source.Length > 12) Then
                padded = source.Remove(12)
            Else
                index = 0
                Do While (Not padded.Length = 12)
                    padded &= source(index)
                    index += 1
                    If (index = source.Length) Then
                        index = 0
                    End If
                Loop
            End If
        Else
            padded = source
        End If

        Dim result As String = String.Empty
        Dim position As Integer = 0
        index = 0

        Do While index < length
            position += Convert.ToInt32(padded(index)) + 13
            Do While position >= codeAlphabet.Length
                position -= codeAlphabet.Length
            Loop
            result &= codeAlphabet(position)
            index += 1
        Loop

        GetMachineCode = result
    End Function
#End Region

End Class
