''' <summary>
''' Exercises IniFile against a temporary file in one pass, so each step depends on the state left
''' by the ones before it. Values are written, overwritten and read back, section and key names are
''' listed, a key and then a section are deleted, and non-ASCII text is round-tripped. Name lists
''' come back with a null character after each name. After the deletions the raw file text is
''' compared exactly: only the second section is left, with its lines ending in bare line feeds.
''' </summary>
Public Class IniFileTest
  <Fact>
  Public Sub WritesReadsListsAndDeletes()
    Dim path As String = IO.Path.GetTempFileName()
    IniFile.WriteValue(path, "First", "one", "1")
    IniFile.WriteValue(path, "First", "two", "2")
    IniFile.WriteValue(path, "Second", "three", "3")
    IniFile.WriteValue(path, "First", "one", "uno")
    Assert.Equal("uno", IniFile.ReadValue(path, "First", "one"))
    Assert.Equal("fallback", IniFile.ReadRawValue(path, "First", "none", "fallback"))
    Assert.Equal("First" & vbNullChar & "Second" & vbNullChar, IniFile.ReadSectionNames(path))
    Assert.Equal("one" & vbNullChar & "two" & vbNullChar, IniFile.ReadKeyNames(path, "First"))

    IniFile.DeleteKey(path, "First", "one")
    Assert.Equal(String.Empty, IniFile.ReadValue(path, "First", "one"))
    Assert.Equal("2", IniFile.ReadValue(path, "First", "two"))
    IniFile.DeleteSection(path, "First")
    Assert.Equal("Second" & vbNullChar, IniFile.ReadSectionNames(path))
    Assert.Equal("[Second]" & vbLf & "three=3" & vbLf, IO.File.ReadAllText(path))

    ' Non-ASCII names and values come back exactly.
    IniFile.WriteValue(path, "Straße", "schlüssel", "Grüße €")
    Assert.Equal("Grüße €", IniFile.ReadValue(path, "Straße", "schlüssel"))
    Assert.Equal("Second" & vbNullChar & "Straße" & vbNullChar, IniFile.ReadSectionNames(path))
    Assert.Equal("schlüssel" & vbNullChar, IniFile.ReadKeyNames(path, "Straße"))
    IO.File.Delete(path)
  End Sub
End Class
