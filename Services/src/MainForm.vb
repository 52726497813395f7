''' <summary>
''' Main window listing services or applications, depending on ServiceManager.ListMode. It holds the
''' toolbar and context-menu actions for the selected row.
''' </summary>
Public NotInheritable Class MainForm

	''' <summary>
	''' Created once in EseguiOperazioniPostInit and reused by every LoadServiceList call. It must
	''' exist before the Load event, because servicesForm_Load calls LoadServiceList, which calls
	''' listLoader.Fill.
	''' </summary>
	Private listLoader As ServiceListLoader

#Region "Costruttore"
	Public Sub New()
		InitializeComponent()
		' Runs after InitializeComponent so the designer-built controls exist before the title,
		' icon and loader are assigned.
		EseguiOperazioniPostInit()
	End Sub

	Private Sub EseguiOperazioniPostInit()
		Me.Text = AssemblyInfo.ProductName()
		Icon = IconProvider.ProgramIcon()
		listLoader = New ServiceListLoader()
	End Sub
#End Region

#Region "App events"
	''' <summary>
	''' The End statement stops the whole program at once, not just this window, so nothing still
	''' pending, including a running slctBackgndWrkr walk, continues after the main window closes.
	''' </summary>
	Private Sub servicesForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs)
		End
	End Sub

	Private Sub servicesForm_Load(ByVal sender As Object, ByVal e As EventArgs)
		' Lets slctBackgndWrkr_DoWork walk the list's items from its worker thread. Without this, the
		' debugger raises InvalidOperationException on the first cross-thread access.
		CheckForIllegalCrossThreadCalls = False
		' The list is filled before the timer is armed, because selectTmr_Tick searches the loaded
		' rows for the startup argument.
		LoadServiceList()

		' With an empty startup argument the timer stays off, so no row is picked by name and the
		' row selected by LoadServiceList stays selected.
		If AppSettings.StartupArgument <> String.Empty Then
			selectTmr.Enabled = True
		End If
	End Sub

	Private Sub servicesForm_Resize(ByVal sender As Object, ByVal e As EventArgs)
		' Columns are resized only when maximized. A width of -2 makes a ListView column fit its
		' header or content. The loop stops at Count - 3, so the last two columns keep their
		' width; with 9 columns, indices 0 to 6 are resized and 7 and 8 are not.
		If WindowState = System.Windows.Forms.FormWindowState.Maximized Then
			For a As Byte = 0 To CByte(section2SlcVw.Columns.Count - 3)
				section2SlcVw.Columns(a).Width = -2
			Next
		End If
	End Sub
#End Region

#Region "Slct background worker"
	Private Sub slctBackgndWrkr_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs)
		' Only the walk runs here; each row is changed and repainted on the UI thread.
		For Each chItm As ListViewItem In section2SlcVw.Items
			' Invoke blocks the worker until the UI thread has run this block, so rows are
			' processed one at a time in list order. DoEvents lets each row repaint before the
			' next one is handled.
			Invoke(New MethodInvoker(Sub()
				chItm.EnsureVisible()
				CheckProgramFile(chItm)
				System.Windows.Forms.Application.DoEvents()
			End Sub))
		Next
	End Sub

	''' <summary>
	''' BackgroundWorker raises this on the thread that started it, so the two controls that
	''' RefreshList disabled can be re-enabled directly here.
	''' </summary>
	Private Sub slctBackgndWrkr_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs)
		section1ScndContainerSpltcntnr.Panel1.Enabled = True
		section2SlcVw.Enabled = True
	End Sub
#End Region

#Region "Tool Strip"
	''' <summary>
	''' Only the first selected row is read. Its cells decide the enabled state of each per-row
	''' action: column 4 for the pause pair, columns 1 and 2 for start and stop, and column 2 alone
	''' for the three start-type buttons.
	''' </summary>
	Private Sub servicesSelectedItem()
		If section2SlcVw.SelectedItems.Count > 0 Then
			SetOpenEnabled(True)
			SetOpenFolderEnabled(True)
			SetPropertiesEnabled(True)
			SetDeleteEnabled(True)
			' Uses the same test OpenUrl repeats before acting. A column 4 of "Stopped" enables
			' the pause pair; any other text disables it.
			If section2SlcVw.SelectedItems(0).SubItems(4).Text = "Stopped" Then
				SetOpenUrlEnabled(True)
			Else
				SetOpenUrlEnabled(False)
			End If
			' Worked cases: column 1 "Running" enables only stop. Not running with column 2
			' "Disabled" enables neither start nor stop. Anything else enables only start.
			If section2SlcVw.SelectedItems(0).SubItems(1).Text = "Running" Then
				SetStartEnabled(False)
				SetStopEnabled(True)
			Else
				If section2SlcVw.SelectedItems(0).SubItems(2).Text = "Disabled" Then
					SetStartEnabled(False)
					SetStopEnabled(False)
				Else
					SetStartEnabled(True)
					SetStopEnabled(False)
				End If
			End If
			' A disabled row offers both Automatic and Manual, but not Disabled again.
			If section2SlcVw.SelectedItems(0).SubItems(2).Text = "Disabled" Then
				SetAutomaticEnabled(True)
				SetManualEnabled(True)
				SetDisabledEnabled(False)
			Else
				' "Manua&l" and "&Auto" must match exactly the strings that Manual and Automatic
				' write into column 2. Any other text there leaves all three start-type buttons
				' disabled.
				If section2SlcVw.SelectedItems(0).SubItems(2).Text = "Manua&l" Then
					SetAutomaticEnabled(True)
					SetManualEnabled(False)
					SetDisabledEnabled(True)
				Else
					If section2SlcVw.SelectedItems(0).SubItems(2).Text = "&Auto" Then
						SetAutomaticEnabled(False)
						SetManualEnabled(True)
						SetDisabledEnabled(True)
					Else
						SetAutomaticEnabled(False)
						SetManualEnabled(False)
						SetDisabledEnabled(False)
					End If
				End If
			End If
		Else
			' With no selection these ten pairs are switched off. The Refresh, Reload, Tools,
			' ApplyAll, ApplySelected and Exit pairs are not touched here and keep their previous
			' state.
			SetOpenEnabled(False)
			SetPropertiesEnabled(False)
			SetOpenFolderEnabled(False)
			SetDeleteEnabled(False)
			SetOpenUrlEnabled(False)
			SetStartEnabled(False)
			SetStopEnabled(False)
			SetAutomaticEnabled(False)
			SetManualEnabled(False)
			SetDisabledEnabled(False)
		End If
	End Sub

	''' <summary>
	''' Each Is/Set pair writes the same value to a toolbar or menu control and its context-menu
	''' twin, so both entry points to one action stay in step; the getter reads only the first
	''' control.
	''' </summary>
	Public Function IsOpenEnabled() As Boolean
		Return infoSelectSrvcTsmnui.Enabled
	End Function

	Public Sub SetOpenEnabled(ByVal e As Boolean)
		infoSelectSrvcTsmnui.Enabled = e
		srvcSstndInfoTsmni.Enabled = e
	End Sub

	Public Function IsRefreshEnabled() As Boolean
		Return quitSelectSrvcTsmnui.Enabled
	End Function

	''' <summary>
	''' quitSelectSrvcTsmnui and srvcSstndQuitQttmi both call RefreshList when clicked, so this pair
	''' gates the background walk.
	''' </summary>
	Public Sub SetRefreshEnabled(ByVal e As Boolean)
		quitSelectSrvcTsmnui.Enabled = e
		srvcSstndQuitQttmi.Enabled = e
	End Sub

	Public Function IsReloadEnabled() As Boolean
		Return startSelectSrvcTsbtn.Enabled
	End Function

	''' <summary>
	''' startSelectSrvcTsbtn and startSslcTttmi both call ReloadList, so this pair gates a full
	''' reload.
	''' </summary>
	Public Sub SetReloadEnabled(ByVal e As Boolean)
		startSelectSrvcTsbtn.Enabled = e
		startSslcTttmi.Enabled = e
	End Sub

	Public Function IsPropertiesEnabled() As Boolean
		Return stopSelectSrvcTsbtn.Enabled
	End Function

	''' <summary>
	''' stopSelectSrvcTsbtn and stopSslcTttmi both call ShowProperties.
	''' </summary>
	Public Sub SetPropertiesEnabled(ByVal e As Boolean)
		stopSelectSrvcTsbtn.Enabled = e
		stopSslcTttmi.Enabled = e
	End Sub

	Public Function IsOpenUrlEnabled() As Boolean
		Return pauseSelectSrvcTsbtn.Enabled
	End Function

	''' <summary>
	''' pauseSelectSrvcTsbtn and pauseSslcTttmi both call OpenUrl.
	''' </summary>
	Public Sub SetOpenUrlEnabled(ByVal e As Boolean)
		pauseSelectSrvcTsbtn.Enabled = e
		pauseSslcTttmi.Enabled = e
	End Sub

	Public Function IsOpenFolderEnabled() As Boolean
		Return restartSelectSrvcTsbtn.Enabled
	End Function

	''' <summary>
	''' restartSelectSrvcTsbtn and restartSslcTttmi both call OpenFolder.
	''' </summary>
	Public Sub SetOpenFolderEnabled(ByVal e As Boolean)
		restartSelectSrvcTsbtn.Enabled = e
		restartSslcTttmi.Enabled = e
	End Sub

	Public Function IsStartEnabled() As Boolean
		Return refreshSelectSrvcTsbtn.Enabled
	End Function

	''' <summary>
	''' refreshSelectSrvcTsbtn and slcRfrshTami both call StartService.
	''' </summary>
	Public Sub SetStartEnabled(ByVal e As Boolean)
		refreshSelectSrvcTsbtn.Enabled = e
		slcRfrshTami.Enabled = e
	End Sub

	Public Function IsStopEnabled() As Boolean
		Return findSelectSrvcTsbtn.Enabled
	End Function

	''' <summary>
	''' findSelectSrvcTsbtn and slcFndtsmi both call StopService.
	''' </summary>
	Public Sub SetStopEnabled(ByVal e As Boolean)
		findSelectSrvcTsbtn.Enabled = e
		slcFndtsmi.Enabled = e
	End Sub

	Public Function IsAutomaticEnabled() As Boolean
		Return automaticTsbtn.Enabled
	End Function

	Public Sub SetAutomaticEnabled(ByVal e As Boolean)
		automaticTsbtn.Enabled = e
		automaticSlcCntxtmnu.Enabled = e
	End Sub

	Public Function IsManualEnabled() As Boolean
		Return manualTsbtn.Enabled
	End Function

	Public Sub SetManualEnabled(ByVal e As Boolean)
		manualTsbtn.Enabled = e
		manualSlcCntxtmnu.Enabled = e
	End Sub

	Public Function IsDisabledEnabled() As Boolean
		Return disabledTsbtn.Enabled
	End Function

	Public Sub SetDisabledEnabled(ByVal e As Boolean)
		disabledTsbtn.Enabled = e
		disabledSlcCntxtmnu.Enabled = e
	End Sub

	Public Function IsToolsEnabled() As Boolean
		Return openTsddbtn.Enabled
	End Function

	''' <summary>
	''' section2SlcVw_SelectedIndexChanged turns this pair on only in "All Services" mode and off in
	''' the other mode.
	''' </summary>
	Public Sub SetToolsEnabled(ByVal e As Boolean)
		openTsddbtn.Enabled = e
		openTsddbtn1.Enabled = e
	End Sub

	Public Function IsApplyAllEnabled() As Boolean
		Return servicesItemTsmnui.Enabled
	End Function

	Public Sub SetApplyAllEnabled(ByVal e As Boolean)
		servicesItemTsmnui.Enabled = e
		servicesItemToolStripMenuItem2.Enabled = e
	End Sub

	Public Function IsApplySelectedEnabled() As Boolean
		Return serviceskeyitemTsmnui.Enabled
	End Function

	Public Sub SetApplySelectedEnabled(ByVal e As Boolean)
		serviceskeyitemTsmnui.Enabled = e
		servicesKeySlcCntxtmnu.Enabled = e
	End Sub

	Public Function IsDeleteEnabled() As Boolean
		Return propetiesTsbtn.Enabled
	End Function

	''' <summary>
	''' propetiesTsbtn and propertiesSlcCntxtmnu both call DeleteSelected.
	''' </summary>
	Public Sub SetDeleteEnabled(ByVal e As Boolean)
		propetiesTsbtn.Enabled = e
		propertiesSlcCntxtmnu.Enabled = e
	End Sub

	Public Function IsExitEnabled() As Boolean
		Return deleteTsbtn.Enabled
	End Function

	''' <summary>
	''' deleteTsbtn and deleteSlcCntxtmnu both call CloseForm.
	''' </summary>
	Public Sub SetExitEnabled(ByVal e As Boolean)
		deleteTsbtn.Enabled = e
		deleteSlcCntxtmnu.Enabled = e
	End Sub
#End Region

#Region "Entry Point of tool bar"
	''' <summary>
	''' Each toolbar handler forwards to one public action method, and the context-menu handlers
	''' further down forward to the same methods. Behaviour therefore changes in the action methods,
	''' not in the handlers.
	''' </summary>
	Private Sub infoSelectSrvcTsmnui_Click(ByVal sender As Object, ByVal e As EventArgs)
		OpenItem()
	End Sub

	Private Sub quitSelectSrvcTsmnui_Click(ByVal sender As Object, ByVal e As EventArgs)
		RefreshList()
	End Sub

	Private Sub startSelectSrvcTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		ReloadList()
	End Sub

	Private Sub stpSelectSrvcTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		ShowProperties()
	End Sub

	Private Sub psSelectSrvcTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		OpenUrl()
	End Sub

	Private Sub rsSelectSrvcTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		OpenFolder()
	End Sub

	Private Sub refreshSelectSrvcTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		StartService()
	End Sub

	Private Sub findSelectSrvcTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		StopService()
	End Sub

	Private Sub automaticTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		SetAutomaticStart()
	End Sub

	Private Sub manualTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		SetManualStart()
	End Sub

	Private Sub disabledTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		SetDisabledStart()
	End Sub

	Private Sub servicesItemTsmnui_Click(ByVal sender As Object, ByVal e As EventArgs)
		ApplyAllStartTypes()
	End Sub

	Private Sub servicesKeyItemTsmnui_Click(ByVal sender As Object, ByVal e As EventArgs)
		ApplySelectedStartType()
	End Sub

	Private Sub propertiesTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		DeleteSelected()
	End Sub

	Private Sub deleteTsbtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		CloseForm()
	End Sub
#End Region

#Region "Effettive istruzioni per analizzare la lista dei servizi"
	''' <summary>
	''' Assumes a selected row, which servicesSelectedItem guarantees by enabling this action only
	''' while one exists. The closing call to section2SlcVw_SelectedIndexChanged re-reads the row,
	''' so the description, icon and button states reflect any cell the action changed; every action
	''' method ends the same way.
	''' </summary>
	Public Sub OpenItem()
		CheckProgramFile(section2SlcVw.SelectedItems(0))
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub RefreshList()
		' The side panel and the list are disabled before the worker starts, so no selection or
		' action can change rows mid-walk. slctBackgndWrkr_RunWorkerCompleted re-enables them.
		section1ScndContainerSpltcntnr.Panel1.Enabled = False
		section2SlcVw.Enabled = False
		slctBackgndWrkr.RunWorkerAsync()
		' Runs as soon as RunWorkerAsync returns, not after the walk, so it reflects the row
		' before CheckProgramFile has updated it.
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub ReloadList()
		' LoadServiceList rebuilds the list and selects row 0, so the previous selection is not
		' kept.
		LoadServiceList()
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub ShowProperties()
		Try
			' The text in column 7 is handed here, to PathResolver.ExecutablePath in
			' CheckProgramFile, and to ImageLoader.LoadIcon. Any failure is shown as a message box
			' and the refresh still runs.
			NativeMethods.SHELLEXECUTEINFO.ShowPropertiesDialog(section2SlcVw.SelectedItems(0).SubItems(7).Text)
		Catch errExc As Exception
			MessageBox.Show(errExc.Message)
		End Try
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub OpenUrl()
		' Repeats the "Stopped" check that enables this action. Exceptions from Process.Start are
		' ignored.
		If section2SlcVw.SelectedItems(0).SubItems(4).Text = "Stopped" Then
			Try
				System.Diagnostics.Process.Start("Services.Msc", "/Showmenu " & section2SlcVw.SelectedItems(0).SubItems(7).Text)
			Catch errExc As Exception

			End Try
		End If
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub OpenFolder()
		' Worked cases: in "All Services" mode, row text "Foo" gives "Foo.exe" and an empty row
		' text stays empty. In the other mode, column 3 "C:\x\app" gives "app.exe", and an empty
		' column 3 falls back to row text plus ".exe".
		Dim lookupName As String
		If ServiceManager.ListMode = "All Services" Then
			lookupName = section2SlcVw.SelectedItems(0).Text
			If lookupName <> String.Empty Then
				lookupName &= ".exe"
			End If
		Else
			lookupName = section2SlcVw.SelectedItems(0).SubItems(3).Text
			If lookupName <> String.Empty Then
				lookupName = System.IO.Path.GetFileName(lookupName) & ".exe"
			Else
				lookupName = section2SlcVw.SelectedItems(0).Text & ".exe"
			End If
		End If
		Try
			' The culture name is placed between the fixed prefix and "/settings". For example,
			' "en-US" with "Foo.exe" gives
			' "ms-settings:activationgroupen-US/settings/updateHistory?service=Foo.exe".
			Dim cultureName As String = System.Threading.Thread.CurrentThread.CurrentCulture.Name
			System.Diagnostics.Process.Start("ms-settings:activationgroup" & cultureName & "/settings/updateHistory?service=" & lookupName & "")
		Catch errExc As Exception

		End Try
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub StartService()
		Try
			Cursor = Cursors.WaitCursor
			' RunAction returns "ok" on success and a message otherwise. The status cell is updated in
			' place only on "ok", without reloading the list. Exceptions are swallowed, and
			' Finally always restores the cursor.
			Dim rtrndStrng As String = ServiceManager.RunAction(ServiceManager.ListMode, CStr(section2SlcVw.SelectedItems(0).Tag), ServiceAction.Running, StartType.Boot)
			If rtrndStrng = "ok" Then
				' Only column 1 changes, so the refresh below then disables start and enables stop
				' for this row.
				section2SlcVw.SelectedItems(0).SubItems(1).Text = "Running"
			Else
				MessageBox.Show(rtrndStrng)
			End If
		Catch errExc As Exception

		Finally
			Cursor = Cursors.Default
		End Try

		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub StopService()
		Try
			Cursor = Cursors.WaitCursor
			Dim rtrndStrng As String = ServiceManager.RunAction(ServiceManager.ListMode, CStr(section2SlcVw.SelectedItems(0).Tag), ServiceAction.Stop, StartType.Boot)
			If rtrndStrng = "ok" Then
				' servicesSelectedItem tests column 1 only for "Running", so after this write the
				' row offers start unless column 2 reads "Disabled".
				section2SlcVw.SelectedItems(0).SubItems(1).Text = "Stopped"
			Else
				MessageBox.Show(rtrndStrng)
			End If
		Catch errExc As Exception

		Finally
			Cursor = Cursors.Default
		End Try

		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	''' <summary>
	''' Automatic already refreshes on success. This extra call also refreshes the form when the
	''' change failed.
	''' </summary>
	Public Sub SetAutomaticStart()
		Automatic(section2SlcVw.SelectedItems(0))
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub SetManualStart()
		Manual(section2SlcVw.SelectedItems(0))
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub SetDisabledStart()
		Disabled(section2SlcVw.SelectedItems(0))
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	''' <summary>
	''' After confirmation, every row is walked in order on the UI thread. A row is painted red
	''' while its start type is changed and white afterwards, with DoEvents so each colour shows.
	''' allRestored starts True and is cleared by any failed change or exception; skipped rows leave
	''' it unchanged, and it alone picks the final message.
	''' </summary>
	Public Sub ApplyAllStartTypes()
		If MessageBox.Show("Do you want to restore the saved startup type of all services?", "Restore all", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
			Cursor = Cursors.WaitCursor
			Dim allRestored As Boolean = True
			For Each chItm As ListViewItem In section2SlcVw.Items
				Try
					chItm.EnsureVisible()
					' SavedStartType returns the saved start type for the service name held
					' in Tag.
					Dim savedType As StartType = ServiceManager.SavedStartType(CStr(chItm.Tag))
					' Rows with no saved start type are left alone. So are rows whose current column
					' 2 text, without its "&", already appears in the saved type's name.
					If Not (savedType = StartType.Boot OrElse HasStartType(chItm, savedType)) Then
						chItm.BackColor = Color.Red
						System.Windows.Forms.Application.DoEvents()
						' A saved type other than these three makes no call. allRestored then
						' depends only on whether column 2 already matches that type.
						Select Case savedType
							Case StartType.Automatic
								Automatic(chItm)
							Case StartType.Manual
								Manual(chItm)
							Case StartType.Disabled
								Disabled(chItm)
						End Select
						' A change that failed leaves column 2 as it was.
						allRestored = allRestored AndAlso HasStartType(chItm, savedType)
						chItm.BackColor = Color.White
						System.Windows.Forms.Application.DoEvents()
					End If
				Catch errExc As Exception
					allRestored = False
				End Try
				System.Windows.Forms.Application.DoEvents()
			Next
			Cursor = Cursors.Default
			If allRestored Then
				MessageBox.Show("All services have been restored.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				MessageBox.Show("Some services could not be restored.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
			End If
		End If
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub ApplySelectedStartType()
		Try
			' Exit Sub on the next branch leaves before the refresh at the end of the method, so
			' the buttons keep their current state.
			Dim savedType As StartType = ServiceManager.SavedStartType(CStr(section2SlcVw.SelectedItems(0).Tag))
			If savedType = StartType.Boot Then
				MessageBox.Show("No saved startup type for this service.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
				Exit Sub
			End If
			' The current type is compared through HasStartType, so a row already showing the
			' saved type gets a message and no RunAction call.
			If HasStartType(section2SlcVw.SelectedItems(0), savedType) Then
				MessageBox.Show(section2SlcVw.SelectedItems(0).Text & " already has the saved startup type.", "Restore", MessageBoxButtons.OK, MessageBoxIcon.Information)
			Else
				If MessageBox.Show("Set """ & section2SlcVw.SelectedItems(0).Text & """ to " & savedType.ToString() & "?", "Confirm", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.Yes Then
					If savedType = StartType.Automatic Then
						Automatic(section2SlcVw.SelectedItems(0))
					Else
						If savedType = StartType.Manual Then
							Manual(section2SlcVw.SelectedItems(0))
						Else
							If savedType = StartType.Disabled Then
								Disabled(section2SlcVw.SelectedItems(0))
							End If
						End If
					End If
					MessageBox.Show("Service has been restored.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
				End If
			End If
		Catch errExc As Exception

		End Try
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub DeleteSelected()
		' The index is saved before deletion so the row that slides into its place can be
		' selected. With rows 0 to 4, deleting index 2 leaves four rows and selects the former row
		' 3; deleting index 4 leaves a count equal to 4, so row 0 is selected.
		Dim idxOfSelectedItm As Short = CShort(section2SlcVw.SelectedItems(0).Index)
		Try
			' Whichever prompt is shown, answering No exits before RunAction, skipping the
			' reselection and the refresh.
			If section2SlcVw.SelectedItems(0).SubItems(4).Text <> "Stopped" Then
				If MessageBox.Show(section2SlcVw.SelectedItems(0).Text & " isn't stopped. Break clear?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
					Exit Sub
				End If
			Else
				If MessageBox.Show("Do you really want to remove """ & section2SlcVw.SelectedItems(0).Text & """?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.No Then
					Exit Sub
				End If
			End If
			Dim rtrndStrng As String = ServiceManager.RunAction(ServiceManager.ListMode, CStr(section2SlcVw.SelectedItems(0).Tag), ServiceAction.Delete, StartType.Boot)
			If rtrndStrng = "ok" Then
				' The row leaves the list only on "ok"; any other returned text is shown instead.
				ListHelper.RemoveSelectedEntries(section2SlcVw)
			Else
				MessageBox.Show(rtrndStrng & " have been removed.", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Information)
			End If

		Catch errExc As Exception

		End Try
		' With an empty list nothing is selected, and the refresh below then does nothing because
		' no row is selected.
		If section2SlcVw.Items.Count > 0 Then
			If idxOfSelectedItm <> section2SlcVw.Items.Count Then
				section2SlcVw.Items(idxOfSelectedItm).Selected = True
			Else
				section2SlcVw.Items(0).Selected = True
			End If
		End If
		section2SlcVw.Focus()
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub

	Public Sub CloseForm()
		' Close raises FormClosed. A handler that calls End, as servicesForm_FormClosed does,
		' stops the program before the next line runs.
		Close()
		section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
	End Sub
#End Region

#Region "Button"
	Private Sub startRegeditBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		' startSelectSrvcBtn and the wait cursor stay in place for as long as the modal about box
		' is open. Using disposes the box before both are restored.
		startSelectSrvcBtn.Enabled = False
		Using about As New AboutForm()
			about.ShowDialog()
		End Using
		startSelectSrvcBtn.Enabled = True
		Me.Cursor = System.Windows.Forms.Cursors.Default
	End Sub

	Private Sub allRadBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		' Reloads only on a real mode change, so clicking the active option keeps the current list
		' and selection. ListMode is compared elsewhere against these exact strings.
		If ServiceManager.ListMode <> "All Services" Then
			ServiceManager.ListMode = "All Services"
			LoadServiceList()
		End If
	End Sub

	Private Sub appRadBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		If ServiceManager.ListMode <> "Applications and Processes" Then
			ServiceManager.ListMode = "Applications and Processes"

			MessageBox.Show("Applications and Processes show the Apps and Process that are running as installation." & System.Environment.NewLine & "You can see the process and close them from here.", "Delete", MessageBoxButtons.OK, MessageBoxIcon.Warning)

			LoadServiceList()
		End If
	End Sub

	Private Sub section2SlcVw_ColumnClick(ByVal sender As Object, ByVal e As ColumnClickEventArgs)
		' The clicked column arrives in e, and ColumnSorter.SortBy reorders section2SlcVw by it.
		ColumnSorter.SortBy(section2SlcVw, e)
	End Sub

	''' <summary>
	''' Also called directly with Nothing arguments by every action method. It does nothing without
	''' a selection, so the label, icon and buttons keep their previous values. Both branches read
	''' column 8 for the description; they differ only in the Tools pair.
	''' </summary>
	Private Sub section2SlcVw_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs)
		If section2SlcVw.SelectedItems.Count > 0 Then
			Try
				If ServiceManager.ListMode = "All Services" Then
					desciptionSectorLbl.Text = section2SlcVw.SelectedItems(0).SubItems(8).Text
					SetToolsEnabled(True)
				Else
					desciptionSectorLbl.Text = section2SlcVw.SelectedItems(0).SubItems(8).Text
					SetToolsEnabled(False)
				End If
				' The icon is loaded before servicesSelectedItem inside the same Try. If the icon
				' load throws, the buttons keep their previous state silently.
				serviceSlcPctrbxl.Image = ImageLoader.LoadIcon(section2SlcVw.SelectedItems(0).SubItems(7).Text, ImageSourceKind.Service, String.Empty).ToBitmap()
				servicesSelectedItem()
			Catch errExc As Exception

			End Try
		End If
	End Sub
#End Region

	Private Sub LoadServiceList()
		' The progress window is shown without blocking, and DoEvents lets it and the "Loading..."
		' text paint before Fill runs on this same thread.
		Dim prgrsWndw As ProgressForm = New ProgressForm()
		prgrsWndw.Show()
		System.Windows.Forms.Application.DoEvents()
		Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
		stsPnlTstrpts.Text = "Loading..."
		System.Windows.Forms.Application.DoEvents()
		listLoader.Fill(section2SlcVw, dfltImgLst)
		If ServiceManager.ListMode = "All Services" Then
			stsPnlTstrpts.Text = "All services"
		Else
			stsPnlTstrpts.Text = "Applications and processes"
		End If
		' Counts the rows after Fill, so the number matches what the list shows.
		srvcsNumberTstrpts.Text = "Items: " & section2SlcVw.Items.Count
		prgrsWndw.Close()
		Me.Cursor = System.Windows.Forms.Cursors.Default
		' Requires at least one row after Fill; this selection gives the action buttons a row to
		' act on.
		section2SlcVw.Items(0).Selected = True
		section2SlcVw.Focus()
	End Sub

	''' <summary>
	''' Whether the row's column 2 text, without its "&amp;", already appears in the start type's name.
	''' </summary>
	Private Shared Function HasStartType(ByVal chItm As ListViewItem, ByVal start As StartType) As Boolean
		' Worked cases: "Manua&l" becomes "Manual", which is contained in "Manual". "&Auto"
		' becomes "Auto", which is contained in "Automatic". An empty column 2 becomes "", which
		' is contained in every name, so it counts as a match for any type.
		Return start.ToString().Contains(chItm.SubItems(2).Text.Replace("&", String.Empty))
	End Function

	''' <summary>
	''' Column 2 changes only when RunAction returns "ok". The text written here must match the check
	''' in servicesSelectedItem.
	''' </summary>
	Private Sub Automatic(ByVal chItm As ListViewItem)
		Try
			Cursor = Cursors.WaitCursor
			Dim rtrndStrng As String = ServiceManager.RunAction(ServiceManager.ListMode, CStr(chItm.Tag), ServiceAction.ChangeStartType, StartType.Automatic)
			If rtrndStrng = "ok" Then
				chItm.SubItems(2).Text = "&Auto"
				' The refresh reads the selected row, which is not always chItm when
				' ApplyAllStartTypes passes each row in turn.
				section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
			Else
				MessageBox.Show(rtrndStrng)
			End If
		Catch errExc As Exception

		Finally
			Cursor = Cursors.Default
		End Try
	End Sub

	''' <summary>
	''' Same rule as Automatic, with "Disabled" as the text written.
	''' </summary>
	Private Sub Disabled(ByVal chItm As ListViewItem)
		Try
			Cursor = Cursors.WaitCursor
			Dim rtrndStrng As String = ServiceManager.RunAction(ServiceManager.ListMode, CStr(chItm.Tag), ServiceAction.ChangeStartType, StartType.Disabled)
			If rtrndStrng = "ok" Then
				chItm.SubItems(2).Text = "Disabled"
				' "Disabled" is the exact text servicesSelectedItem and DeleteSelected's
				' neighbours test in column 2 to block start and offer Automatic and Manual.
				section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
			Else
				MessageBox.Show(rtrndStrng)
			End If
		Catch errExc As Exception

		Finally
			Cursor = Cursors.Default
		End Try
	End Sub

	''' <summary>
	''' Same rule as Automatic, with "Manua&amp;l" as the text written.
	''' </summary>
	Private Sub Manual(ByVal chItm As ListViewItem)
		Try
			Cursor = Cursors.WaitCursor
			Dim rtrndStrng As String = ServiceManager.RunAction(ServiceManager.ListMode, CStr(chItm.Tag), ServiceAction.ChangeStartType, StartType.Manual)
			If rtrndStrng = "ok" Then
				' The "&" is kept in the cell; HasStartType strips it before comparing with the
				' enum name.
				chItm.SubItems(2).Text = "Manua&l"
				section2SlcVw_SelectedIndexChanged(Nothing, Nothing)
			Else
				MessageBox.Show(rtrndStrng)
			End If
		Catch errExc As Exception

		Finally
			Cursor = Cursors.Default
		End Try
	End Sub

#Region "select tmr"
	Private Sub selectTmr_Tick(ByVal sender As Object, ByVal e As EventArgs)
		' The timer is disposed on its first tick, so the search runs only once.
		selectTmr.Dispose()
		For Each chItem As ListViewItem In section2SlcVw.Items

			' The comparison ignores case through ToLower, so argument "foo" matches row "Foo".
			' Every matching row is selected, not just the first one.
			If chItem.Text.ToLower = AppSettings.StartupArgument.ToLower Then
				chItem.EnsureVisible()
				chItem.Selected = True
				section2SlcVw.Focus()
			End If
		Next
	End Sub
#End Region

	''' <summary>
	''' Called from OpenItem and, through Invoke, from the background walk. The colour is reset to
	''' black first. A resolved path containing "svchost.exe" in any case gets fixed text and stays
	''' black; this test comes before the empty check. An empty path shows a message in red, and any
	''' other path is written in dark orange.
	''' </summary>
	Private Sub CheckProgramFile(ByVal chItm As ListViewItem)
		chItm.ForeColor = Color.Black

		Dim programPath As String = PathResolver.ExecutablePath(chItm.SubItems(7).Text)

		If programPath.ToLower.Contains("svchost.exe") Then
			chItm.SubItems(6).Text = "Publisher: Microsoft Corporation"
		Else
			If programPath = String.Empty Then
				chItm.SubItems(6).Text = "Impossible open file properties"
				chItm.ForeColor = Color.Red
			Else
				chItm.SubItems(6).Text = programPath

				chItm.ForeColor = Color.DarkOrange
			End If
		End If
		System.Windows.Forms.Application.DoEvents()
	End Sub

#Region "Cntxt Menu"
	''' <summary>
	''' The context-menu handlers mirror the toolbar handlers one for one, calling the same action
	''' methods.
	''' </summary>
	Private Sub srvcSstndInfoTsmni_Click(ByVal sender As Object, ByVal e As EventArgs)
		OpenItem()
	End Sub

	Private Sub srvcSstndQuitQttmi_Click(ByVal sender As Object, ByVal e As EventArgs)
		RefreshList()
	End Sub

	Private Sub startSslcTttmi_Click(ByVal sender As Object, ByVal e As EventArgs)
		ReloadList()
	End Sub

	Private Sub stopSslcTttmi_Click(ByVal sender As Object, ByVal e As EventArgs)
		ShowProperties()
	End Sub

	Private Sub pauseSslcTttmi_Click(ByVal sender As Object, ByVal e As EventArgs)
		OpenUrl()
	End Sub

	Private Sub restartSslcTttmi_Click(ByVal sender As Object, ByVal e As EventArgs)
		OpenFolder()
	End Sub

	Private Sub slcRfrshTami_Click(ByVal sender As Object, ByVal e As EventArgs)
		StartService()
	End Sub

	Private Sub slcFndtsmi_Click(ByVal sender As Object, ByVal e As EventArgs)
		StopService()
	End Sub

	Private Sub automaticSlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		SetAutomaticStart()
	End Sub

	Private Sub manualSlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		SetManualStart()
	End Sub

	Private Sub disabledSlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		SetDisabledStart()
	End Sub

	Private Sub servicesItemSlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		ApplyAllStartTypes()
	End Sub

	Private Sub servicesKeySlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		ApplySelectedStartType()
	End Sub

	Private Sub propertiesSlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		DeleteSelected()
	End Sub

	Private Sub deleteSlcCntxtmnu_Click(ByVal sender As Object, ByVal e As EventArgs)
		CloseForm()
	End Sub
#End Region

	Private Sub tooltipBtn_Click(ByVal sender As Object, ByVal e As EventArgs)
		' Shown modally with this form as owner, so the main window is blocked until the help
		' window closes.
		Dim shlTooltip As HelpForm = New HelpForm()
		shlTooltip.ShowDialog(Me)
	End Sub

End Class
