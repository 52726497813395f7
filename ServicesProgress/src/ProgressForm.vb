''' <summary>
''' A window that builds its designed controls and then takes its title from a numeric text lookup
''' and its icon from the shared program icon.
''' </summary>
Public NotInheritable Class ProgressForm
#Region "Declarations"

    Public Shared Current As AppState

#End Region

#Region "Constructor"

    Sub New()
        InitializeComponent()
        ' This runs after InitializeComponent, so it overrides any designer title and icon.
        ApplyFormSettings()
    End Sub

#End Region

#Region "Event Handlers"

    Private Sub ApplyFormSettings()
        With Me
            .Text = TextLookup.GetText(&H76B1700B)
        End With
        Icon = IconProvider.ProgramIcon()
    End Sub

    Private Sub ProgressForm_Load(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#End Region

End Class
