''' <summary>
''' The type of ProgressForm.Current.
''' </summary>
Public NotInheritable Class AppState
End Class
