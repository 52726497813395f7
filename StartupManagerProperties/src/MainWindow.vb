''' <summary>
''' The startup manager's main window: one row per startup entry, checked when the entry is
''' enabled. Columns: 0 name, 1 command, 2 place, 3 category, 4 state, 5 icon file.
''' </summary>
Public NotInheritable Class MainWindow
  Inherits System.Windows.Forms.Form

#Region " Fields "
  Public EntryList As ListView
  Private _Menu As MenuStrip
  Private _Repository As New EntryRepository()
  Private _Listing As Boolean

#End Region

#Region " Constructor "
  Public Sub New()
    Me.EntryList = New ListView()
    Me.EntryList.Dock = DockStyle.Fill
    Me.EntryList.View = View.Details
    Me.EntryList.CheckBoxes = True
    Me.EntryList.FullRowSelect = True
    Me.EntryList.MultiSelect = False
    For Each header As String In New String() {"Name", "Command", "Place", "Category", "State", "Icon file"}
      Me.EntryList.Columns.Add(header, 120)
    Next
    AddHandler Me.EntryList.ItemCheck, New ItemCheckEventHandler(AddressOf Me._EventItemCheck)

    Me._Menu = New MenuStrip()
    Me._Menu.Items.Add("&Add", Nothing, New EventHandler(AddressOf Me._EventAdd))
    Me._Menu.Items.Add("&Edit", Nothing, New EventHandler(AddressOf Me._EventEdit))
    Me._Menu.Items.Add("&Delete", Nothing, New EventHandler(AddressOf Me._EventDelete))
    Me._Menu.Items.Add("&Options", Nothing, New EventHandler(AddressOf Me._EventOptions))
    Me._Menu.Items.Add("A&bout", Nothing, New EventHandler(AddressOf Me._EventAbout))

    Me.ClientSize = New System.Drawing.Size(720, 360)
    Me.Controls.Add(Me.EntryList)
    Me.Controls.Add(Me._Menu)
    Me.MainMenuStrip = Me._Menu
    Me.StartPosition = FormStartPosition.CenterScreen
    Me.Text = AssemblyInfo.ProductName()
    Me.Icon = IconProvider.ProgramIcon()
    AddHandler Me.Load, New EventHandler(AddressOf Me._EventLoadForm)
    AddHandler Me.FormClosed, New FormClosedEventHandler(AddressOf Me._EventFormClosed)

    MainForm.MainWindow = Me
  End Sub
#End Region

#Region " Methods "
  ''' <summary>
  ''' Lists the entries again. The current user's and the machine's Run places are listed only when
  ''' the third and fourth options are on.
  ''' </summary>
  Public Sub ListEntries()
    Dim options As New OptionsForm()
    Me._Listing = True
    Me.EntryList.Items.Clear()
    For Each category As String In EntryRepository.Categories
      If category = EntryRepository.Categories(0) AndAlso Not options.ReadThirdOption() Then Continue For
      If category = EntryRepository.Categories(1) AndAlso Not options.ReadFourthOption() Then Continue For

      For Each isChecked As Boolean In New Boolean() {True, False}
        Dim place As String = Me._Repository.PlaceOf(category, isChecked)
        For Each entry As KeyValuePair(Of String, String) In Me._Repository.Entries(place)
          ' The icon file is the command's first part, its quotes stripped ("" for an empty command).
          Dim iconFile As String = (entry.Value.Split(""""c).FirstOrDefault(Function(part) part.Trim() <> String.Empty) & String.Empty).Trim()
          Dim row As ListViewItem = Me.EntryList.Items.Add(New ListViewItem(New String() {entry.Key, entry.Value, place, category, If(isChecked, "Enabled", "Disabled"), iconFile}))
          row.Checked = isChecked
        Next
      Next
    Next
    options.Dispose()
    Me._Listing = False
  End Sub
#End Region

#Region " Methods -- Private "
  Private Sub _EventLoadForm(ByVal sender As Object, ByVal e As EventArgs)
    Me.ListEntries()
    For Each row As ListViewItem In Me.EntryList.Items
      If row.Text = Program.StartupArgument Then
        row.Selected = True
        row.EnsureVisible()
      End If
    Next
  End Sub

  ''' <summary>
  ''' Program.Main runs the message loop without a main form, so closing this window ends it here.
  ''' </summary>
  Private Sub _EventFormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
    Application.Exit()
  End Sub

  ''' <summary>
  ''' Moves the entry between its enabled and disabled place; the row still shows the old state.
  ''' </summary>
  Private Sub _EventItemCheck(ByVal sender As Object, ByVal e As ItemCheckEventArgs)
    If Me._Listing Then Return
    Dim row As ListViewItem = Me.EntryList.Items(e.Index)
    Dim isChecked As Boolean = (e.NewValue = CheckState.Checked)
    Me._Repository.RemoveEntry(row)
    row.SubItems(2).Text = Me._Repository.PlaceOf(row.SubItems(3).Text, isChecked)
    row.SubItems(4).Text = If(isChecked, "Enabled", "Disabled")
    Me._Repository.WriteEntry(row.SubItems(2).Text, row.Text, row.SubItems(1).Text)
  End Sub

  Private Sub _EventAdd(ByVal sender As Object, ByVal e As EventArgs)
    Call New MainForm().ShowDialog(Me)
  End Sub

  Private Sub _EventEdit(ByVal sender As Object, ByVal e As EventArgs)
    If Me.EntryList.SelectedItems.Count = 0 Then Return
    Dim entryForm As New MainForm()
    entryForm.Text = StringResolver.ResolveString(497112480)
    entryForm.ShowDialog(Me)
  End Sub

  Private Sub _EventDelete(ByVal sender As Object, ByVal e As EventArgs)
    If Me.EntryList.SelectedItems.Count = 0 Then Return
    Me._Repository.RemoveEntry(Me.EntryList.SelectedItems(0))
    ListHelper.RemoveSelectedEntries(Me.EntryList)
  End Sub

  Private Sub _EventOptions(ByVal sender As Object, ByVal e As EventArgs)
    Using options As New OptionsForm()
      options.ShowDialog(Me)
    End Using
    Me.ListEntries()
  End Sub

  Private Sub _EventAbout(ByVal sender As Object, ByVal e As EventArgs)
    Using about As New AboutForm()
      about.ShowDialog(Me)
    End Using
  End Sub
#End Region

End Class
