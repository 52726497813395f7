Imports Microsoft.Win32

''' <summary>
''' Fills the main list for ServiceManager.ListMode. Row layout: Tag the name that
''' ServiceManager.RunAction acts on; 1 status; 2 start type as the start-type buttons write it;
''' 3 path and file name; 4 status as loaded; 5 start type; 6 log-in account; 7 the executable's
''' full path; 8 description.
''' </summary>
Public NotInheritable Class ServiceListLoader

	Public Sub Fill(ByVal list As ListView, ByVal images As ImageList)
		list.Items.Clear()
		images.Images.Clear()
		list.SmallImageList = images
		If ServiceManager.ListMode = "All Services" Then
			Dim services As RegistryKey = Registry.LocalMachine.CreateSubKey("SYSTEM\CurrentControlSet\Services")
			For Each name As String In services.GetSubKeyNames()
				' Each key is closed after reading, so that the next listing reads what sc changed.
				Dim service As RegistryKey = services.OpenSubKey(name)
				Dim imagePath As String = CStr(service.GetValue("ImagePath"))
				Dim start As StartType = CType(CInt(service.GetValue("Start", StartType.Manual)), StartType)
				Dim logIn As String = CStr(service.GetValue("ObjectName", String.Empty))
				Dim description As String = CStr(service.GetValue("Description", String.Empty))
				service.Close()
				If imagePath Is Nothing Then Continue For
				' The first listing of a service saves its start type.
				If ServiceManager.SavedStartType(name) = StartType.Boot Then IniFile.WriteValue(ServiceManager.IniPath, "StartTypes", name, CStr(CInt(start)))
				Dim query As String = Nothing
				ServiceManager.Sc("query " & name, query)
				Dim status As String = If(query.Contains("RUNNING"), "Running", "Stopped")
				Dim fullPath As String = PathResolver.ExecutablePath(imagePath)
				If fullPath = String.Empty Then fullPath = imagePath
				AddRow(list, images, name, name, status, StartTypeText(start), imagePath, logIn, fullPath, description)
			Next
			services.Close()
		Else
			For Each prcss As Process In Process.GetProcesses()
				Dim fullPath As String = String.Empty
				Dim name, title As String
				Try
					fullPath = prcss.MainModule.FileName
				Catch errExc As Exception
				End Try
				' A process that has ended since the listing can no longer be read; it is left out.
				Try
					name = prcss.ProcessName
					title = prcss.MainWindowTitle
				Catch errExc As Exception
					Continue For
				End Try
				AddRow(list, images, CStr(prcss.Id), name, "Running", String.Empty, fullPath, String.Empty, fullPath, title)
			Next
		End If
	End Sub

	''' <summary>
	''' Automatic, Manual and Disabled as MainForm's Automatic, Manual and Disabled write them.
	''' </summary>
	Private Shared Function StartTypeText(ByVal start As StartType) As String
		Select Case start
			Case StartType.Automatic
				Return "&Auto"
			Case StartType.Manual
				Return "Manua&l"
			Case Else
				Return start.ToString()
		End Select
	End Function

	Private Shared Sub AddRow(ByVal list As ListView, ByVal images As ImageList, ByVal tag As String, ByVal text As String, ByVal status As String, ByVal startText As String, ByVal pathText As String, ByVal logIn As String, ByVal fullPath As String, ByVal description As String)
		images.Images.Add(ImageLoader.LoadIcon(fullPath, ImageSourceKind.Service, String.Empty))
		Dim item As New ListViewItem(New String() {text, status, startText, pathText, status, startText, logIn, fullPath, description}, images.Images.Count - 1)
		item.Tag = tag
		list.Items.Add(item)
	End Sub
End Class
