Imports Microsoft.Win32

''' <summary>
''' Each test gets sample services and a services window of its own, started with an argument.
''' Closing the window ends the process, so it is only hidden.
''' </summary>
Public Class ServicesTest
  Implements IDisposable

  Private ReadOnly window As MainForm
  Private ReadOnly list As ListView
  ''' <summary>
  ''' Registered only while the window is being shown, so Seen records whether a ProgressForm was
  ''' open during the startup load.
  ''' </summary>
  Private ReadOnly progress As New ProgressWatch()

  ''' <summary>
  ''' Notes whether the progress window is open while the window's messages pass.
  ''' </summary>
  Private Class ProgressWatch
    Implements IMessageFilter
    Public Seen As Boolean

    Public Function PreFilterMessage(ByRef m As Message) As Boolean Implements IMessageFilter.PreFilterMessage
      ' Once true, Seen stays true; returning False passes every message on unchanged.
      Seen = Seen OrElse Application.OpenForms.OfType(Of ProgressForm)().Any()
      Return False
    End Function
  End Class

  Public Sub New()
    ' Services left from an earlier run are deleted first, so the creates below start from a known
    ' state.
    Dispose()
    ' The three services cover the start types: testalpha Automatic and running, testbeta
    ' Disabled, testgamma Manual with a program that doesn't exist.
    ServiceManager.Sc("create testalpha binPath= /bin/sleep start= auto")
    ServiceManager.Sc("description testalpha ""Alpha description""")
    ServiceManager.Sc("start testalpha")
    ServiceManager.Sc("create testbeta binPath= /bin/true start= disabled")
    ServiceManager.Sc("create testgamma binPath= ""/opt/missing/gamma.exe -run"" start= demand")
    ' With no INI file, SavedStartType returns Boot for every service, so the listing saves each
    ' service's current start type again.
    IO.File.Delete(ServiceManager.IniPath)
    ServiceManager.ListMode = "All Services"
    AppSettings.StartupArgument = "testbeta"
    window = New MainForm()
    Application.AddMessageFilter(progress)
    WithWindows(Sub() window.Show(), Sub(shown) Return)
    Application.RemoveMessageFilter(progress)
    Pump()
    list = Field(Of ListView)(window, "section2SlcVw")
  End Sub

  ''' <summary>
  ''' The constructor runs this too. Every sample name is deleted, including testdelta, which only
  ''' some tests create.
  ''' </summary>
  Public Sub Dispose() Implements IDisposable.Dispose
    If window IsNot Nothing Then window.Hide()
    For Each name As String In New String() {"testalpha", "testbeta", "testgamma", "testdelta"}
      ServiceManager.Sc("delete " & name)
    Next
  End Sub

  Private Function Row(ByVal name As String) As ListViewItem
    ' Rows are matched by Tag: the service name, or the process id in the process list. The result
    ' is Nothing when no row matches.
    Return list.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(item) CStr(item.Tag) = name)
  End Function

  Private Function SelectRow(ByVal name As String) As ListViewItem
    Dim item As ListViewItem = Row(name)
    ' DoEvents lets the selection events run, so the description label and toolbar are up to date
    ' before the caller checks them.
    item.Selected = True
    Application.DoEvents()
    Return item
  End Function

  Private Function Enabled(ByVal name As String) As Boolean
    Return Field(Of ToolStripItem)(window, name).Enabled
  End Function

  Private Function Click(ByVal name As String, Optional ByVal answer As DialogResult = DialogResult.OK) As List(Of Form)
    ' Returns the windows the click opened, each answered with the given result.
    Return Answering(Sub() Field(Of ToolStripItem)(window, name).PerformClick(), answer)
  End Function

  Private Function StartValue(ByVal name As String) As Integer
    Dim service As RegistryKey = Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\" & name)
    StartValue = CInt(service.GetValue("Start"))
    service.Close()
  End Function

  <Fact>
  Public Sub WindowStartsWithTheServicesBehindItsProgressWindowAndSelectsTheArgument()
    ' A progress window was open during the load but is closed once the main window is shown.
    Assert.True(progress.Seen)
    Assert.Empty(Application.OpenForms.OfType(Of ProgressForm)())
    Assert.Equal("All services", Field(Of ToolStripStatusLabel)(window, "stsPnlTstrpts").Text)
    Assert.Equal("Items: " & list.Items.Count, Field(Of ToolStripStatusLabel)(window, "srvcsNumberTstrpts").Text)
    Assert.Equal("testbeta", CStr(list.SelectedItems(0).Tag))
    Dim alpha As ListViewItem = Row("testalpha")
    ' Nine columns, in ServiceListLoader's row layout; status and start type each appear twice, at
    ' 1 and 4 and at 2 and 5.
    Assert.Equal(New String() {"testalpha", "Running", "&Auto", "/bin/sleep", "Running", "&Auto", "LocalSystem", "/bin/sleep", "Alpha description"}, alpha.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text).ToArray())
    ' testgamma's executable doesn't exist, so column 7 keeps the whole command, argument
    ' included.
    Assert.Equal("/opt/missing/gamma.exe -run", Row("testgamma").SubItems(7).Text)
  End Sub

  <Fact>
  Public Sub SelectingARowFillsTheDescriptionAndSetsTheToolbar()
    ' The start-type button for a row's current type is disabled: Disabled for beta, Automatic for
    ' alpha, Manual for gamma.
    SelectRow("testbeta")
    Assert.Equal(String.Empty, Field(Of Label)(window, "desciptionSectorLbl").Text)
    Assert.False(Enabled("refreshSelectSrvcTsbtn") OrElse Enabled("findSelectSrvcTsbtn") OrElse Enabled("disabledTsbtn"))
    Assert.True(Enabled("automaticTsbtn") AndAlso Enabled("manualTsbtn") AndAlso Enabled("openTsddbtn"))
    SelectRow("testalpha")
    Assert.Equal("Alpha description", Field(Of Label)(window, "desciptionSectorLbl").Text)
    Assert.False(Enabled("refreshSelectSrvcTsbtn") OrElse Enabled("automaticTsbtn"))
    Assert.True(Enabled("findSelectSrvcTsbtn") AndAlso Enabled("manualTsbtn") AndAlso Enabled("disabledTsbtn"))
    SelectRow("testgamma")
    Assert.True(Enabled("refreshSelectSrvcTsbtn") AndAlso Enabled("automaticTsbtn") AndAlso Enabled("disabledTsbtn"))
    Assert.False(Enabled("findSelectSrvcTsbtn") OrElse Enabled("manualTsbtn"))
  End Sub

  <Fact>
  Public Sub AColumnClickSortsAndASecondClickSortsTheOtherWay()
    ' The handler is invoked directly with the list as sender; a second call on the same column
    ' reverses the order.
    Invoke(window, "section2SlcVw_ColumnClick", list, New ColumnClickEventArgs(0))
    Dim names As String() = list.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray()
    Assert.Equal(names.OrderBy(Function(n) n, StringComparer.CurrentCulture).ToArray(), names)
    Invoke(window, "section2SlcVw_ColumnClick", list, New ColumnClickEventArgs(0))
    Assert.Equal(names.Reverse().ToArray(), list.Items.Cast(Of ListViewItem)().Select(Function(item) item.Text).ToArray())
  End Sub

  <Fact>
  Public Sub InfoAndQuitCheckTheProgramOfTheRowAndOfAllRows()
    SelectRow("testalpha")
    Click("infoSelectSrvcTsmnui")
    Assert.Equal("/bin/sleep", Row("testalpha").SubItems(6).Text)
    Assert.Equal(Color.DarkOrange, Row("testalpha").ForeColor)
    Assert.Equal("LocalSystem", Row("testgamma").SubItems(6).Text)
    ' The worker changes no row from its own thread: the cross-thread check stays quiet.
    Control.CheckForIllegalCrossThreadCalls = True
    Try
      Click("quitSelectSrvcTsmnui")
      ' The list is disabled while all rows are checked; the loop waits up to 100 rounds of
      ' Pump(50) for it to come back.
      For wait As Integer = 1 To 100
        If list.Enabled Then Exit For
        Pump(50)
      Next
    Finally
      Control.CheckForIllegalCrossThreadCalls = False
    End Try
    ' testgamma's program doesn't exist, so checking all rows marks it red; the info on alpha's
    ' existing program marked it dark orange.
    Assert.Equal("Impossible open file properties", Row("testgamma").SubItems(6).Text)
    Assert.Equal(Color.Red, Row("testgamma").ForeColor)
  End Sub

  <Fact>
  Public Sub StartButtonReloadsAndTheButtonsOpenTheirDialogs()
    ' This service is created outside the window, so it appears only after the start button
    ' reloads the list.
    ServiceManager.Sc("create testdelta binPath= /bin/true")
    Click("startSelectSrvcTsbtn")
    Assert.NotNull(Row("testdelta"))
    Assert.True(list.Items(0).Selected)
    Assert.IsType(Of HelpForm)(Click("tooltipBtn").Single())
    Assert.IsType(Of AboutForm)(Answering(Sub() Field(Of Button)(window, "startSelectSrvcBtn").PerformClick()).Single())
    Assert.True(Field(Of Button)(window, "startSelectSrvcBtn").Enabled)
  End Sub

  <Fact>
  Public Sub RefreshServicesListShowsTheProcessesAfterItsWarningAndCloseTheServices()
    ' A long-running process gives a row that stays listed until the window ends it.
    Dim sleeper As Process = Process.Start("sleep", "600")
    ' Short-lived processes come and go while the list loads; one that has ended is left out.
    Dim churn As Process = Process.Start("sh", "-c ""while :; do sleep 0.1; done""")
    Dim warning As Form
    Try
      ' The churn loop is killed in Finally, so it can't outlive a failed click.
      warning = Answering(Sub() Field(Of Button)(window, "refreshSrvcsLstsBtn").PerformClick()).First()
    Finally
      churn.Kill()
    End Try
    Assert.StartsWith("Applications and Processes show", Message(warning))
    Assert.Equal("Applications and processes", Field(Of ToolStripStatusLabel)(window, "stsPnlTstrpts").Text)
    ' Ending a process: Prop. on its row, answered Yes.
    SelectRow(CStr(sleeper.Id))
    ' The row's Tag is the process id; answering Yes leads to RunAction, which kills the process
    ' and waits for it to exit.
    Click("propetiesTsbtn", DialogResult.Yes)
    Assert.True(sleeper.HasExited)
    Assert.Null(Row(CStr(sleeper.Id)))
    Field(Of Button)(window, "closeBtn").PerformClick()
    Assert.Equal("All services", Field(Of ToolStripStatusLabel)(window, "stsPnlTstrpts").Text)
    Assert.NotNull(Row("testalpha"))
  End Sub

  <Fact>
  Public Sub StartStopAndStartTypesActOnTheService()
    Dim alpha As ListViewItem = SelectRow("testalpha")
    ' Stops the running service; both the row and sc's own query report it as stopped.
    Click("findSelectSrvcTsbtn")
    Assert.Equal("Stopped", alpha.SubItems(1).Text)
    Dim query As String = Nothing
    ServiceManager.Sc("query testalpha", query)
    Assert.DoesNotContain("RUNNING", query)
    Assert.True(Enabled("refreshSelectSrvcTsbtn"))
    Click("refreshSelectSrvcTsbtn")
    Assert.Equal("Running", alpha.SubItems(1).Text)
    ' Each tuple holds a button, the text it writes in column 2 and the registry Start value it
    ' sets, matching RunAction's auto, demand and disabled mapping. The pressed button is disabled
    ' afterwards.
    For Each change As Tuple(Of String, String, Integer) In {Tuple.Create("manualTsbtn", "Manua&l", 3), Tuple.Create("disabledTsbtn", "Disabled", 4), Tuple.Create("automaticTsbtn", "&Auto", 2)}
      Click(change.Item1)
      Assert.Equal(change.Item2, alpha.SubItems(2).Text)
      Assert.Equal(change.Item3, StartValue("testalpha"))
      Assert.False(Enabled(change.Item1))
    Next

    ' Starting a Disabled service shows sc's refusal and leaves the row.
    Dim beta As ListViewItem = SelectRow("testbeta")
    Dim refusal As Form = Answering(Sub() Invoke(window, "StartService")).Single()
    Assert.Contains("1058", Message(refusal))
    Assert.Equal("Stopped", beta.SubItems(1).Text)
  End Sub

  <Fact>
  Public Sub DeleteRemovesTheServiceAndSelectsTheNextRow()
    ServiceManager.Sc("create testdelta binPath= /bin/true")
    Click("startSelectSrvcTsbtn")
    ' A running service is asked about as not stopped; No keeps it.
    SelectRow("testalpha")
    Assert.Equal("testalpha isn't stopped. Break clear?", Message(Click("propetiesTsbtn", DialogResult.No).Single()))
    Assert.NotNull(Row("testalpha"))
    Dim index As Integer = SelectRow("testdelta").Index
    Dim question As Form = Click("propetiesTsbtn", DialogResult.Yes).Single()
    Assert.Equal("Delete", question.Text)
    Assert.Equal("Do you really want to remove ""testdelta""?", Message(question))
    Assert.Null(Row("testdelta"))
    Assert.Null(Registry.LocalMachine.OpenSubKey("SYSTEM\CurrentControlSet\Services\testdelta"))
    ' The selection moves to the row now at the deleted row's index, or to the first row when the
    ' deleted row was last.
    Assert.Equal(If(index = list.Items.Count, 0, index), list.SelectedItems(0).Index)
  End Sub

  <Fact>
  Public Sub SavedStartTypesAreRestoredForTheRowAndForAll()
    ' Each start type was saved at the first listing, so restoring an unchanged service only
    ' reports that it already matches.
    For Each name As String In New String() {"testbeta", "testalpha", "testgamma"}
      SelectRow(name)
      Assert.Equal(name & " already has the saved startup type.", Message(Click("serviceskeyitemTsmnui").Single()))
    Next
    Dim gamma As ListViewItem = SelectRow("testgamma")
    Click("disabledTsbtn")
    ' After a change, restoring asks first; Yes writes the saved Manual type back to the row and
    ' the registry.
    Dim boxes As List(Of Form) = Click("serviceskeyitemTsmnui", DialogResult.Yes)
    Assert.Equal("Set ""testgamma"" to Manual?", Message(boxes(0)))
    Assert.Equal("Manua&l", gamma.SubItems(2).Text)
    Assert.Equal(3, StartValue("testgamma"))

    ' Restoring all marks and sets only the changed row.
    Dim alpha As ListViewItem = SelectRow("testalpha")
    Click("disabledTsbtn")
    Click("servicesItemTsmnui", DialogResult.Yes)
    Assert.Equal("&Auto", alpha.SubItems(2).Text)
    Assert.Equal(2, StartValue("testalpha"))
    Assert.Equal(Color.White, alpha.BackColor)
    Assert.NotEqual(Color.White, gamma.BackColor)
  End Sub

  <Fact>
  Public Sub StopShowsTheFilePropertiesOfTheServicesProgram()
    ' The first Stop logs a properties request for alpha's program here; the second one, for
    ' gamma's missing program, leaves the log unchanged.
    Dim log As String = "/tmp/shell32-standin.log"
    IO.File.Delete(log)
    SelectRow("testalpha")
    Assert.Empty(Click("stopSelectSrvcTsbtn"))
    Assert.Equal("properties /bin/sleep", IO.File.ReadAllText(log).Trim())
    SelectRow("testgamma")
    Assert.NotEmpty(Message(Click("stopSelectSrvcTsbtn").Single()))
    Assert.Equal("properties /bin/sleep", IO.File.ReadAllText(log).Trim())

    ' Pause on a stopped service opens the services console (its stand-in logs the arguments).
    Dim console As String = "/tmp/services-msc-standin.log"
    IO.File.Delete(console)
    SelectRow("testbeta")
    Click("pauseSelectSrvcTsbtn")
    ' The console is opened without waiting, so the loop polls for its log for up to 100 rounds of
    ' Pump(50).
    For wait As Integer = 1 To 100
      If IO.File.Exists(console) Then Exit For
      Pump(50)
    Next
    Assert.Equal("/Showmenu /bin/true", IO.File.ReadAllText(console).Trim())
  End Sub
End Class
