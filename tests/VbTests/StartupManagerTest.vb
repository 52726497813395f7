Imports Microsoft.Win32

Public Class StartupManagerTest
  <Fact>
  Public Sub OptionsDialogSavesItsFourCheckBoxesAndShowsThemAgain()
    ' The two patterns are complementary, so each of the four boxes is saved once checked and once
    ' unchecked.
    For Each pattern As Boolean() In New Boolean()() {New Boolean() {True, False, True, False}, New Boolean() {False, True, False, True}}
      Dim options As New OptionsForm()
      options.Show()
      Pump(100)
      Dim boxes As String() = {"_ChbxWinDirIsChecked", "_ChbxUsrDirIsChecked", "_ChbxRegusrrnIsChecked", "_ChbxRegmchrnIsChecked"}
      For i As Integer = 0 To 3
        Field(Of CheckBox)(options, boxes(i)).Checked = pattern(i)
      Next
      ' Each window that opens during the click is answered with OK; exactly one message box must
      ' appear, and the options form must then be disposed.
      Dim boxesShown As List(Of Form) = Answering(Sub() Field(Of Button)(options, "_BtnOk").PerformClick())
      Assert.Equal("#21799", Message(boxesShown.Single()))
      Assert.True(options.IsDisposed)

      ' A new form has to read the saved values back, so this checks that they outlived the closed
      ' instance.
      Dim reopened As New OptionsForm()
      reopened.Show()
      For i As Integer = 0 To 3
        Assert.Equal(pattern(i), Field(Of CheckBox)(reopened, boxes(i)).Checked)
      Next
      reopened.Close()
    Next
  End Sub

  <Fact>
  Public Sub EntryDialogRefusesEmptyNameThenPathThenCategory()
    Dim entry As New StartupManager.Properties.MainForm()
    entry.Show()
    Pump(100)
    ' Calling the timer handler directly avoids waiting for the timer; the name and category
    ' defaults asserted below must be set by then.
    Invoke(entry, "_EventTimerTick", Nothing, EventArgs.Empty)
    Dim name As TextBox = Field(Of TextBox)(entry, "_TextName")
    Dim path As TextBox = Field(Of TextBox)(entry, "_TextPath")
    Dim category As ComboBox = Field(Of ComboBox)(entry, "_ComboCategory")
    Assert.Equal("#20565", name.Text)
    Assert.Equal("#14036", category.Text)
    ' Typing the path of an .ico file shows that icon in place of the blank one.
    Dim iconPath As String = IO.Path.Combine(IO.Path.GetTempPath(), "entry-test.ico")
    Using file As IO.Stream = IO.File.Create(iconPath)
      IconProvider.ProgramIcon().Save(file)
    End Using
    Dim picture As PictureBox = Field(Of PictureBox)(entry, "_PictureIcon")
    ' The blank image is kept first, so that NotSame proves that typing the path replaced it.
    Dim blank As Image = picture.Image
    path.Text = iconPath
    Assert.NotSame(blank, picture.Image)

    name.Text = String.Empty
    path.Text = "/bin/true"
    ' Each OK click must show one message box and leave the dialog open. After the first refusal
    ' the name is filled and the path emptied; after later ones the path is restored and the
    ' category cleared. This way each box answers a single missing field, checked in the order
    ' name, path, category.
    For Each expected As String In New String() {"#20389", "#20622", "#20593"}
      Dim boxes As List(Of Form) = Answering(Sub() Field(Of Button)(entry, "_BtnOk").PerformClick())
      Assert.Equal(expected, Message(boxes.Single()))
      Assert.Equal("#20333", boxes.Single().Text)
      Assert.False(entry.IsDisposed)
      If expected = "#20389" Then
        name.Text = "Entry"
        path.Text = String.Empty
      Else
        path.Text = "/bin/true"
        category.SelectedIndex = -1
      End If
    Next
    entry.Close()
  End Sub

  <Fact>
  Public Sub OnlyTheFirstInstanceIsFirstAlsoAfterACollection()
    ' Asked on a thread that then ends, so that no stack still holds what the check made.
    Dim first As Boolean
    Dim asking As New Threading.Thread(Sub() first = AssemblyInfo.IsFirstInstance())
    asking.Start()
    asking.Join()
    Assert.True(first)
    ' Collecting and running finalizers before asking again shows that the answer does not rest on
    ' anything a collection can free.
    GC.Collect()
    GC.WaitForPendingFinalizers()
    Assert.False(AssemblyInfo.IsFirstInstance())
  End Sub

  <Fact>
  Public Sub AboutWindowOpensWithItsIcon()
    Dim about As New AboutForm()
    about.Show()
    Assert.Equal("#23013", about.Text)
    Assert.Equal(32, about.Icon.Width)
    about.Close()
  End Sub

  <Fact>
  Public Sub LicenceRefusesKeysNotDerivedFromTheNameAndStoredWrongKeys()
    ' keyPath is private and shared, so it is read by reflection. Passing False to
    ' DeleteSubKeyTree keeps it from throwing when the key is absent.
    Dim keyPath As String = CStr(GetType(LicenseChecker).GetField("keyPath", Reflection.BindingFlags.Static Or Reflection.BindingFlags.NonPublic).GetValue(Nothing))
    Registry.LocalMachine.DeleteSubKeyTree(keyPath, False)
    Assert.False(LicenseChecker.IsLicensed())
    Assert.Equal(String.Empty, LicenseChecker.GetStoredKey())

    Assert.False(LicenseChecker.ValidateKey("Someone", "ABCDEFGHIJKL"))
    Assert.False(LicenseChecker.ValidateKeyAlt("Someone", "ABCDEFGHIJKL"))
    ' A key derived from another name is refused too.
    Assert.False(LicenseChecker.ValidateKey("Someone", LicenseChecker.DeriveCodeSalted("Another")))
    Assert.False(LicenseChecker.ValidateKeyAlt("Someone", LicenseChecker.DeriveCodeForward("Another")))

    ' The stored name is read back, yet a wrong key still leaves the program unlicensed.
    LicenseChecker.StoreRegistration("Someone", "ABCDEFGHIJKL")
    Assert.Equal("Someone", LicenseChecker.GetStoredKey())
    Assert.False(LicenseChecker.IsLicensed())
    Registry.LocalMachine.DeleteSubKeyTree(keyPath, False)
  End Sub
End Class
