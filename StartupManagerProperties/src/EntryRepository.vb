Imports Microsoft.Win32

''' <summary>
''' Where startup entries live. Each category of the entry dialog names one Run-type registry key;
''' a disabled entry lives in the sibling key of the same name ending in "Disabled", which nothing
''' runs. A place is the full name of such a key.
''' </summary>
Public NotInheritable Class EntryRepository

#Region " Fields "
  Private Const _RunKeys As String = "\Software\Microsoft\Windows\CurrentVersion\"

  ''' <summary>
  ''' The categories in the order of MainForm's combo box, and the key that each one names.
  ''' </summary>
  Public Shared ReadOnly Categories As String() = {StringResolver.ResolveString(497114036), StringResolver.ResolveString(497112174), StringResolver.ResolveString(497112107), StringResolver.ResolveString(497112299), StringResolver.ResolveString(497109715), StringResolver.ResolveString(497109682)}
  Private Shared ReadOnly _Places As String() = {"HKEY_CURRENT_USER" & _RunKeys & "Run", "HKEY_LOCAL_MACHINE" & _RunKeys & "Run", "HKEY_CURRENT_USER" & _RunKeys & "RunOnce", "HKEY_LOCAL_MACHINE" & _RunKeys & "RunOnce", "HKEY_LOCAL_MACHINE" & _RunKeys & "RunServices", "HKEY_LOCAL_MACHINE" & _RunKeys & "RunServicesOnce"}

#End Region

#Region " Methods "
  ''' <summary>
  ''' The place of a category's entries, enabled or disabled.
  ''' </summary>
  Public Function PlaceOf(ByVal category As String, ByVal isChecked As Boolean) As String
    Dim place As String = EntryRepository._Places(Array.IndexOf(EntryRepository.Categories, category))
    If isChecked Then Return place
    Return place & "Disabled"
  End Function

  ''' <summary>
  ''' Writes the entry at the place.
  ''' </summary>
  Public Sub WriteEntry(ByVal place As String, ByVal name As String, ByVal path As String)
    Me._OpenPlace(place).SetValue(name, path)
  End Sub

  ''' <summary>
  ''' Removes the entry that a row of the main window shows: column 0 the name, column 3 the
  ''' category, the check box the state.
  ''' </summary>
  Public Sub RemoveEntry(ByVal row As ListViewItem)
    Me._OpenPlace(Me.PlaceOf(row.SubItems(3).Text, row.Checked)).DeleteValue(row.SubItems(0).Text, False)
  End Sub

  ''' <summary>
  ''' The entries at a place, name and command.
  ''' </summary>
  Public Function Entries(ByVal place As String) As Dictionary(Of String, String)
    Dim result As New Dictionary(Of String, String)
    Dim key As RegistryKey = Me._OpenPlace(place)
    For Each name As String In key.GetValueNames()
      result.Add(name, CStr(key.GetValue(name)))
    Next
    Return result
  End Function

  Private Function _OpenPlace(ByVal place As String) As RegistryKey
    Dim root As RegistryKey = Registry.LocalMachine
    If place.StartsWith("HKEY_CURRENT_USER") Then root = Registry.CurrentUser
    Return root.CreateSubKey(place.Substring(place.IndexOf("\"c) + 1))
  End Function
#End Region

End Class
