Public Enum StartType
	Boot = 0
	Automatic = 2
	Manual = 3
	Disabled = 4
End Enum

Public Enum ServiceAction
	Running
	[Stop]
	ChangeStartType
	Delete
End Enum

''' <summary>
''' Acts on services through the sc command, and on processes, for the mode in ListMode.
''' </summary>
Public Module ServiceManager
	Public ListMode As String = "All Services"

	''' <summary>
	''' The INI file beside the program that holds each service's saved start type.
	''' </summary>
	Public ReadOnly IniPath As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "services.ini")

	''' <summary>
	''' "ok" on success, otherwise the message to show.
	''' </summary>
	Public Function RunAction(ByVal mode As String, ByVal name As String, ByVal action As ServiceAction, ByVal start As StartType) As String
		If mode = "All Services" Then
			Select Case action
				Case ServiceAction.Running
					Return Sc("start " & name)
				Case ServiceAction.Stop
					Return Sc("stop " & name)
				Case ServiceAction.ChangeStartType
					Return Sc("config " & name & " start= " & New String() {"", "", "auto", "demand", "disabled"}(start))
				Case Else
					Return Sc("delete " & name)
			End Select
		End If
		' In the process list the name is a process id; Stop and Delete end the process.
		If action = ServiceAction.Stop OrElse action = ServiceAction.Delete Then
			Try
				Dim prcss As Process = Process.GetProcessById(CInt(name))
				prcss.Kill()
				prcss.WaitForExit(5000)
				Return "ok"
			Catch errExc As Exception
				Return errExc.Message
			End Try
		End If
		Return "A process can only be ended."
	End Function

	''' <summary>
	''' The start type saved for the service, StartType.Boot where none is saved.
	''' </summary>
	Public Function SavedStartType(ByVal name As String) As StartType
		Dim saved As String = IniFile.ReadValue(IniPath, "StartTypes", name)
		If saved = String.Empty Then Return StartType.Boot
		Return CType(CInt(saved), StartType)
	End Function

	''' <summary>
	''' Runs sc with the arguments: "ok" on exit code 0, else what sc printed.
	''' </summary>
	Public Function Sc(ByVal arguments As String) As String
		Dim output As String = Nothing
		If Sc(arguments, output) = 0 Then Return "ok"
		Return output.Trim()
	End Function

	''' <summary>
	''' Runs sc with the arguments; returns its exit code and what it printed.
	''' </summary>
	Public Function Sc(ByVal arguments As String, ByRef output As String) As Integer
		Dim info As New ProcessStartInfo("sc", arguments)
		info.UseShellExecute = False
		info.CreateNoWindow = True
		info.RedirectStandardOutput = True
		Dim prcss As Process = Process.Start(info)
		output = prcss.StandardOutput.ReadToEnd()
		prcss.WaitForExit()
		Return prcss.ExitCode
	End Function
End Module
