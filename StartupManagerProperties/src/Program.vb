''' <summary>
''' Holds the shared label and caption strings the forms use, and the entry point that records an
''' optional argument and runs the main window.
''' </summary>
Friend Module Program

#Region " Settings : Keys "
  Public FirstLabel As String = StringResolver.ResolveString(497122056)
  Public SecondLabel As String = StringResolver.ResolveString(497122251)
  Public ThirdLabel As String = StringResolver.ResolveString(497122056)
  Public FourthLabel As String = StringResolver.ResolveString(497122198)
  Public FifthLabel As String = StringResolver.ResolveString(497120371)
  Public MessageCaption As String = StringResolver.ResolveString(497120333)
  Public StartupArgument As String = String.Empty
#End Region

#Region " Startup "
  <STAThread()>
  Public Sub Main(ByVal args As String())
    Try
      Application.EnableVisualStyles()

      ' Only exactly one nonempty argument is kept, with its first character dropped, so /x
      ' becomes x.
      If args.Length = 1 AndAlso args(0) <> String.Empty Then
        'Parameterized startup.
        Program.StartupArgument = args(0).Remove(0, 1)
      End If

      Dim formStartup As New MainWindow
      formStartup.Show()

      ' Run without a form keeps the message loop alive until the application exits, not when one
      ' form closes.
      Application.Run()
    Catch ex As System.Exception
      MessageBox.Show(ex.ToString, StringResolver.ResolveString(497110127), MessageBoxButtons.OK, MessageBoxIcon.Error)
    End Try
  End Sub
#End Region

End Module
