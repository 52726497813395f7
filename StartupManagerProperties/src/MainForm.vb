' Adds or edits one entry of the main window's list through an EntryRepository. The form's title
' picks the mode: when it equals the resolved string tested in the OK and tick handlers, the
' selected row of MainWindow.EntryList is edited, otherwise a new entry is made. Loading only
' starts a timer whose tick fills the fields, and OK validates them, writes the entry and
' refreshes the main list. Both handlers read the shared MainWindow field, so it must hold the
' open main window before this form loads.
Partial Public NotInheritable Class MainForm
    Inherits System.Windows.Forms.Form

#Region " Fields "
  ''' <summary>
  ''' Shared across instances; the tick and OK handlers reach the main list through it.
  ''' </summary>
  Public Shared MainWindow As MainWindow
  Private _Repository As EntryRepository
  ''' <summary>
  ''' Icon source read from column 5 of the edited row, used only to draw the preview.
  ''' </summary>
  Private _IconPath As String

#End Region

#Region " Constructor "
  Public Sub New()
    Me.InitializeComponent()

    Me._InitializeForm()
  End Sub
#End Region

#Region " Methods -- Private "
  Private Sub _InitializeForm()
    Me.Text = AssemblyInfo.ProductName()

    Me.Icon = IconProvider.ProgramIcon()

    Me._Repository = New EntryRepository()
  End Sub

  Private Sub _EventLoadForm(ByVal sender As Object, ByVal e As EventArgs)
    ' Filling is deferred to the timer tick, so the form shows before the row data and icon are
    ' loaded.
    Me._TimerLoad.Enabled = True
  End Sub

  Private Sub _EventBtnCancel(ByVal sender As Object, ByVal e As EventArgs)
    Me.Close()
  End Sub

  Private Sub _EventBtnBrowse(ByVal sender As Object, ByVal e As EventArgs)
    Dim path As String = Me._TextPath.Text

    If path.StartsWith(StringResolver.ResolveString(497109175)) AndAlso path.EndsWith(StringResolver.ResolveString(497109175)) Then
      ' Splitting on the double-quote character makes element 1 the text between the first two
      ' quotes, so "C:\a b\x.exe" /s gives C:\a b\x.exe.
      path = path.Split(New Char() {""""c})(1)
    End If

    ' When the typed file exists, it is preselected. Otherwise the dialog starts in Program Files.
    If System.IO.File.Exists(path) Then
      Try
        Me._OpenFileDialog.FileName = path
      Catch ex As Exception
        Me._OpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
      End Try
    Else
      Me._OpenFileDialog.InitialDirectory = Environment.GetFolderPath(Environment.SpecialFolder.ProgramFiles)
    End If

    If Me._OpenFileDialog.ShowDialog() = DialogResult.OK Then
      Me._TextPath.Text = Me._OpenFileDialog.FileName
    End If
  End Sub

  Private Sub _EventBtnOk(ByVal sender As Object, ByVal e As EventArgs)
    Dim isChecked As Boolean
    Dim oldRow As ListViewItem = Nothing

    Try
      ' Each empty field shows an error and returns; the Return also skips the Close at the end,
      ' so the form stays open for correction.
      If Me._TextName.Text = String.Empty Then
        MessageBox.Show(StringResolver.ResolveString(497120389), Program.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return
      End If

      If Me._TextPath.Text = String.Empty Then
        MessageBox.Show(StringResolver.ResolveString(497120622), Program.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return
      End If

      If Me._ComboCategory.Text = String.Empty Then
        MessageBox.Show(StringResolver.ResolveString(497120593), Program.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Return
      End If

      If Me.Text = StringResolver.ResolveString(497112480) Then
        ' Edit mode: the row and its check state are kept before the entry leaves the repository
        ' and the list, so the rewrite keeps the checked state and a failure can put the old row
        ' back.
        oldRow = MainForm.MainWindow.EntryList.SelectedItems(0)
        isChecked = MainForm.MainWindow.EntryList.SelectedItems(0).Checked
        Me._Repository.RemoveEntry(MainForm.MainWindow.EntryList.SelectedItems(0))
        ListHelper.RemoveSelectedEntries(MainForm.MainWindow.EntryList)
      Else
        ' A new entry is always placed as checked.
        isChecked = True
      End If

      ' PlaceOf turns the category and check state into the place that WriteEntry takes first,
      ' followed by name and path.
      Me._Repository.WriteEntry(Me._Repository.PlaceOf(Me._ComboCategory.Text, isChecked), Me._TextName.Text, Me._TextPath.Text)
      MainForm.MainWindow.ListEntries()
      Application.DoEvents()
    Catch ex As Exception
      ' An edited entry that already left the list and its place is written back there.
      If oldRow IsNot Nothing AndAlso oldRow.ListView Is Nothing Then
        ' Columns 2, 0 and 1 of the old row give place, name and path in WriteEntry's argument
        ' order.
        Me._Repository.WriteEntry(oldRow.SubItems(2).Text, oldRow.Text, oldRow.SubItems(1).Text)
        MainForm.MainWindow.ListEntries()
      End If
      MessageBox.Show(ex.Message, Program.MessageCaption, MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try

    ' Any exception above is shown, and the form still closes.
    Me.Close()
  End Sub

  Private Sub _EventTimerTick(ByVal sender As Object, ByVal e As EventArgs)
    ' Disabled first, so the timer fires only once per load.
    Me._TimerLoad.Enabled = False

    If Me.Text = StringResolver.ResolveString(497112480) Then
      ' Columns of the selected row: 0 is the name, 1 the path, 5 the icon source and 3 the
      ' category.
      Me._TextName.Text = MainForm.MainWindow.EntryList.SelectedItems(0).SubItems(0).Text
      Me._TextPath.Text = MainForm.MainWindow.EntryList.SelectedItems(0).SubItems(1).Text
      Me._IconPath = MainForm.MainWindow.EntryList.SelectedItems(0).SubItems(5).Text
      Application.DoEvents()

      ' LoadImage is tried first; when it yields Nothing, the icon taken from the file is drawn as
      ' a bitmap instead.
      Me._PictureIcon.Image = ImageLoader.LoadImage(Me._IconPath, 0)
      If Me._PictureIcon.Image Is Nothing Then
        Me._PictureIcon.Image = ImageLoader.LoadIcon(Me._IconPath, ImageSourceKind.File, String.Empty).ToBitmap()
      End If

      Me._ComboCategory.Text = MainForm.MainWindow.EntryList.SelectedItems(0).SubItems(3).Text
    Else
      ' New entry: default name and category come from resolved strings, with an empty path and
      ' the icon LoadIcon gives for an empty path.
      Me._TextName.Text = StringResolver.ResolveString(497120565)
      Me._TextPath.Text = String.Empty
      Me._PictureIcon.Image = ImageLoader.LoadIcon(String.Empty, ImageSourceKind.File, String.Empty).ToBitmap()
      Me._ComboCategory.Text = StringResolver.ResolveString(497114036)
    End If
  End Sub

  Private Sub _EventTextPathChanged(ByVal sender As Object, ByVal e As EventArgs)
    ' Runs on each change of the path text; any exception while loading a preview from a partial
    ' or invalid path is caught and dropped, so typing raises no error.
    Try
      Me._PictureIcon.Image = ImageLoader.LoadImage(Me._TextPath.Text, 0)

      If Me._PictureIcon.Image Is Nothing Then
        Me._PictureIcon.Image = ImageLoader.LoadIcon(Me._TextPath.Text, ImageSourceKind.File, String.Empty).ToBitmap()
      End If
    Catch ex As Exception
    End Try
  End Sub
#End Region

End Class
