Imports System.Runtime.InteropServices

''' <summary>
''' The shell's file properties dialog, through shell32's ShellExecuteExW.
''' </summary>
Public NotInheritable Class NativeMethods

	''' <summary>
	''' SetLastError keeps the failure code so GetLastWin32Error can read it after the call returns.
	''' </summary>
	<DllImport("shell32", EntryPoint:="ShellExecuteExW", CharSet:=CharSet.Unicode, SetLastError:=True)>
	Private Shared Function ShellExecuteEx(ByRef info As SHELLEXECUTEINFO) As Boolean
	End Function

	''' <summary>
	''' Marshal.SizeOf measures this layout for cbSize, so the fields must stay in the native order
	''' and types.
	''' </summary>
	<StructLayout(LayoutKind.Sequential, CharSet:=CharSet.Unicode)>
	Public Structure SHELLEXECUTEINFO
		Public cbSize As Integer
		Public fMask As Integer
		Public hwnd As IntPtr
		Public lpVerb As String
		Public lpFile As String
		Public lpParameters As String
		Public lpDirectory As String
		Public nShow As Integer
		Public hInstApp As IntPtr
		Public lpIDList As IntPtr
		Public lpClass As String
		Public hkeyClass As IntPtr
		Public dwHotKey As Integer
		Public hIcon As IntPtr
		Public hProcess As IntPtr

		''' <summary>
		''' Opens the "properties" verb for the file; throws with the reason when the call fails.
		''' </summary>
		Public Shared Sub ShowPropertiesDialog(ByVal path As String)
			' SEE_MASK_INVOKEIDLIST lets the shell run the "properties" verb.
			Const SEE_MASK_INVOKEIDLIST As Integer = &HC
			Const SW_SHOW As Integer = 5
			Dim info As New SHELLEXECUTEINFO()
			info.cbSize = Marshal.SizeOf(info)
			info.fMask = SEE_MASK_INVOKEIDLIST
			info.lpVerb = "properties"
			info.lpFile = path
			info.nShow = SW_SHOW
			If Not ShellExecuteEx(info) Then
				' Win32Exception turns the code into a system message, which
				' MainForm.ShowProperties shows in a message box.
				Throw New System.ComponentModel.Win32Exception(Marshal.GetLastWin32Error())
			End If
		End Sub
	End Structure
End Class
