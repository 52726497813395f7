Imports Microsoft.Win32

Public Class MainWindowTest
  Private Const RunKey As String = "Software\Microsoft\Windows\CurrentVersion\Run"

  ' Fills the entry dialog once its own load tick has run, then presses OK.
  Private Shared Sub Enter(ByVal window As Form, ByVal name As String, ByVal path As String)
    ' Any window that isn't the entry dialog, such as a message box, is left alone. The load tick
    ' is run directly, and before the typing, so that the defaults it fills in don't overwrite the
    ' name and path typed here.
    If Not TypeOf window Is StartupManager.Properties.MainForm Then Return
    Invoke(window, "_EventTimerTick", Nothing, EventArgs.Empty)
    Field(Of TextBox)(window, "_TextName").Text = name
    Field(Of TextBox)(window, "_TextPath").Text = path
    ' Pressed from the message loop, so that a message box it shows can be answered.
    window.BeginInvoke(New MethodInvoker(AddressOf Field(Of Button)(window, "_BtnOk").PerformClick))
  End Sub

  ''' <summary>
  ''' CreateSubKey opens the key or creates it empty, so a missing key or value gives Nothing
  ''' instead of an exception.
  ''' </summary>
  Private Shared Function Value(ByVal key As String, ByVal name As String) As Object
    Dim place As RegistryKey = Registry.CurrentUser.CreateSubKey(key)
    Value = place.GetValue(name)
    place.Close()
  End Function

  <Fact>
  Public Sub EntriesAreAddedEditedMovedAndDeletedThroughTheMainWindow()
    ' Both test names are removed from the enabled and the disabled Run keys, so that entries left
    ' from an earlier run can't break the Single lookups below.
    For Each name As String In New String() {"TestEntry", "TestEntry2"}
      Registry.CurrentUser.CreateSubKey(RunKey).DeleteValue(name, False)
      Registry.CurrentUser.CreateSubKey(RunKey & "Disabled").DeleteValue(name, False)
    Next
    Dim options As New OptionsForm()
    ' Without the third option, ListEntries skips the current user's Run category, and the new
    ' entry would never be listed.
    options.WriteThirdOption(True)
    Dim window As New MainWindow()
    window.Show()
    Application.DoEvents()
    Dim commands As ToolStripItemCollection = Field(Of MenuStrip)(window, "_Menu").Items

    WithWindows(Sub() commands(0).PerformClick(), Sub(shown) Enter(shown, "TestEntry", "/bin/true"))
    Dim row As ListViewItem = window.EntryList.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "TestEntry")
    Assert.True(row.Checked)
    Assert.Equal("/bin/true", Value(RunKey, "TestEntry"))

    ' Started with an argument, the window selects that entry.
    Dim argument As Reflection.FieldInfo = GetType(MainWindow).Assembly.GetType("StartupManager.Properties.Program").GetField("StartupArgument")
    argument.SetValue(Nothing, "TestEntry")
    Dim second As New MainWindow()
    second.Show()
    Assert.Equal("TestEntry", second.EntryList.SelectedItems(0).Text)
    second.Hide()
    argument.SetValue(Nothing, String.Empty)
    ' Building the second window pointed MainForm.MainWindow at it; it is set back to the first
    ' window, whose list the later edits read.
    StartupManager.Properties.MainForm.MainWindow = window

    row.Selected = True
    WithWindows(Sub() commands(1).PerformClick(), Sub(shown) Enter(shown, "TestEntry2", "/bin/false"))
    Assert.Null(Value(RunKey, "TestEntry"))
    Assert.Equal("/bin/false", Value(RunKey, "TestEntry2"))
    row = window.EntryList.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "TestEntry2")
    Assert.True(row.Checked)

    ' An edit that can't be written (a name too long for the registry) shows why and keeps the entry.
    row.Selected = True
    ' The entry dialog gets a 256-character name, and the error box that follows is answered OK,
    ' so refused(1) is that box.
    Dim refused As List(Of Form) = WithWindows(Sub() commands(1).PerformClick(), Sub(opened)
                                                                               If TypeOf opened Is StartupManager.Properties.MainForm Then Enter(opened, New String("x"c, 256), "/bin/true") Else opened.DialogResult = DialogResult.OK
                                                                             End Sub)
    Assert.Contains("255", Message(refused(1)))
    Assert.Equal("/bin/false", Value(RunKey, "TestEntry2"))
    row = window.EntryList.Items.Cast(Of ListViewItem)().Single(Function(item) item.Text = "TestEntry2")

    ' Unchecking raises ItemCheck, which moves the value into the Disabled sibling key; checking
    ' it again moves the value back.
    row.Checked = False
    Assert.Null(Value(RunKey, "TestEntry2"))
    Assert.Equal("/bin/false", Value(RunKey & "Disabled", "TestEntry2"))
    row.Checked = True
    Assert.Equal("/bin/false", Value(RunKey, "TestEntry2"))
    Assert.Null(Value(RunKey & "Disabled", "TestEntry2"))

    row.Selected = True
    commands(2).PerformClick()
    Assert.DoesNotContain(row, window.EntryList.Items.Cast(Of ListViewItem)())
    Assert.Null(Value(RunKey, "TestEntry2"))

    ' The Options and About items each open exactly one dialog.
    Assert.IsType(Of OptionsForm)(Answering(Sub() commands(3).PerformClick()).Single())
    Assert.IsType(Of AboutForm)(Answering(Sub() commands(4).PerformClick()).Single())

    ' Closing the main window ends the program: Application.Exit closes every window.
    Dim other As New AboutForm()
    other.Show()
    window.Close()
    Assert.True(other.IsDisposed)
  End Sub
End Class
