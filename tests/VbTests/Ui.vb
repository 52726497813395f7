Imports System.Reflection

''' <summary>
''' Drives the forms as a person would: private controls and handlers by name, and every window
''' that opens meanwhile handed to a responder, which answers or closes it.
''' </summary>
Public Module Ui
  Public Function Field(Of T)(ByVal target As Object, ByVal name As String) As T
    Return CType(target.GetType().GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(target), T)
  End Function

  Public Sub Invoke(ByVal target As Object, ByVal name As String, ParamArray args As Object())
    target.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(target, args)
  End Sub

  ''' <summary>
  ''' The text of a message box.
  ''' </summary>
  Public Function Message(ByVal box As Form) As String
    Return Field(Of String)(box, "msgbox_text")
  End Function

  ''' <summary>
  ''' Runs the action; each window that opens meanwhile goes once to respond. Returns them.
  ''' </summary>
  Public Function WithWindows(ByVal action As Action, ByVal respond As Action(Of Form)) As List(Of Form)
    Dim known As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
    Dim opened As New List(Of Form)
    Dim timer As New Timer()
    timer.Interval = 1
    AddHandler timer.Tick, Sub()
                             For Each window As Form In Application.OpenForms.Cast(Of Form)().ToList()
                               If known.Contains(window) OrElse Not window.Visible Then Continue For
                               known.Add(window)
                               opened.Add(window)
                               respond(window)
                             Next
                           End Sub
    timer.Start()
    Try
      action()
      Application.DoEvents()
    Finally
      timer.Dispose()
    End Try
    Return opened
  End Function

  ''' <summary>
  ''' Answers every message box with the result and closes every other window that opens.
  ''' </summary>
  Public Function Answering(ByVal action As Action, Optional ByVal result As DialogResult = DialogResult.OK) As List(Of Form)
    Return WithWindows(action, Sub(window) window.DialogResult = result)
  End Function

  Public Sub Pump(Optional ByVal milliseconds As Integer = 300)
    Dim until As Date = Date.Now.AddMilliseconds(milliseconds)
    Do While Date.Now < until
      Application.DoEvents()
      System.Threading.Thread.Sleep(10)
    Loop
  End Sub
End Module
