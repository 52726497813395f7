' Wraps the Windows private profile API so callers can read, write and delete INI entries by file
' path. Every public method is shared and keeps no state, so each call names the file again.
' Writes and deletes go straight to WritePrivateProfileString, where a Nothing key or value means
' removal. All reads go through ReadRawValue, which passes a Nothing section or key to get a list
' of names instead of one value.
Imports System.Runtime.InteropServices

Public NotInheritable Class IniFile

#Region "Declarations"

    ''' <summary>
    ''' Declare Unicode with the W entry point keeps non-ASCII names and values intact. The inputs are
    ''' passed by value as wide strings, so Nothing reaches the function as a null pointer; only the
    ''' buffer is passed back.
    ''' </summary>
    Private Declare Unicode Function GetPrivateProfileString Lib "kernel32" _
            Alias "GetPrivateProfileStringW" (<MarshalAs(UnmanagedType.LPWStr)> ByVal lpApplicationName As String, _
            <MarshalAs(UnmanagedType.LPWStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpDefault As String, _
            ByVal lpReturnedString As String, ByVal nSize As Int32, _
            <MarshalAs(UnmanagedType.LPWStr)> ByVal lpFileName As String) As Int32

    ''' <summary>
    ''' Returns zero on failure, but every caller here discards the result, so failed writes and
    ''' deletes pass silently.
    ''' </summary>
    Private Declare Unicode Function WritePrivateProfileString Lib "kernel32" _
            Alias "WritePrivateProfileStringW" (<MarshalAs(UnmanagedType.LPWStr)> ByVal lpApplicationName As String, _
            <MarshalAs(UnmanagedType.LPWStr)> ByVal lpKeyName As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpString As String, <MarshalAs(UnmanagedType.LPWStr)> ByVal lpFileName As String) _
            As Int32

#End Region

#Region "Methods"

#Region "DeleteINI"

    Public Shared Sub DeleteSection(ByVal iniPath As String, ByVal section As String)
        Dim key As String = Nothing
        Dim value As String = Nothing
        ' A Nothing key makes the API remove the whole section with all of its keys.
        WritePrivateProfileString(section, key, value, iniPath)
    End Sub

    Public Shared Sub DeleteKey(ByVal iniPath As String, ByVal section As String, ByVal key As String)
        Dim value As String = Nothing
        ' A Nothing value removes only this key and leaves the rest of the section in place.
        WritePrivateProfileString(section, key, value, iniPath)
    End Sub

#End Region

#Region "ReadINI"

    Public Shared Function ReadSectionNames(ByVal iniPath As String) As String
        ' With no section the API lists every section name, each ending in a null character, so
        ' sections a and b come back as a, null, b, null.
        Return ReadRawValue(iniPath, Nothing, Nothing, String.Empty)
    End Function

    Public Shared Function ReadKeyNames(ByVal iniPath As String, ByVal section As String) As String
        Return ReadRawValue(iniPath, section, Nothing, String.Empty)
    End Function

    Public Shared Function ReadValue(ByVal iniPath As String, ByVal section As String, ByVal key As String) As String
        ' A missing key yields the empty default rather than Nothing.
        Return ReadRawValue(iniPath, section, key, String.Empty)
    End Function

#End Region

#Region "ReadINIRaw"

    Public Shared Function ReadRawValue(ByVal iniPath As String, ByVal section As String, _
                              ByVal key As String, ByVal defaultValue As String) As String
        ' Longer results are cut to fit this 2048-character buffer, because the API truncates and
        ' counts only what it copied.
        Dim buffer As String = Space(2048)
        Dim length As Integer = GetPrivateProfileString(section, key, defaultValue, buffer, buffer.Length, iniPath)
        Dim result As String
        ' The count excludes the final terminator, so Substring drops the padding spaces. Zero
        ' means nothing was found and the default was empty.
        If length > 0 Then result = buffer.Substring(0, length) Else result = String.Empty
        Return result
    End Function

#End Region

#Region "WriteINI"

    Public Shared Sub WriteValue(ByVal iniPath As String, ByVal section As String, _
           ByVal key As String, ByVal value As String)
        WritePrivateProfileString(section, key, value, iniPath)
    End Sub

#End Region

#End Region

End Class
