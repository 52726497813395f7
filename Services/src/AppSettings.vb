''' <summary>
''' The services window's start, and the startup argument that selectTmr selects by.
''' </summary>
Public Module AppSettings
	Public StartupArgument As String = String.Empty

	<STAThread()>
	Public Sub Main(ByVal args As String())
		Application.EnableVisualStyles()
		' As in the startup manager: a single non-empty argument, its first character dropped.
		If args.Length = 1 AndAlso args(0) <> String.Empty Then
			StartupArgument = args(0).Remove(0, 1)
		End If
		Application.Run(New MainForm())
	End Sub
End Module
