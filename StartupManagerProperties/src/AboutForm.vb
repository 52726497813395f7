' Builds the about window, setting its title from a resolved string and its icon from
' IconProvider.
Partial Public NotInheritable Class AboutForm
    Inherits System.Windows.Forms.Form

#Region " Constructor "
  Public Sub New()
    InitializeComponent()

    Me._InitializeForm()
  End Sub
#End Region

#Region " Methods -- Private "
  Private Sub _InitializeForm()
    Me.Text = StringResolver.ResolveString(497123013)

    Me.Icon = IconProvider.ProgramIcon()
  End Sub
#End Region

End Class
