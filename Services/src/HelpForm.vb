''' <summary>
''' The dialog that the Tooltip button opens: what the toolbar commands do.
''' </summary>
Public NotInheritable Class HelpForm
	Inherits System.Windows.Forms.Form

	Public Sub New()
		Dim helpLbl As New Label()
		helpLbl.Dock = DockStyle.Fill
		helpLbl.Padding = New Padding(10)
		' Each line pairs a toolbar label with what MainForm's click handler for it does. "Pause"
		' calls OpenUrl and "Refresh" calls StartService, for example, so this text must change
		' whenever a handler is rewired.
		helpLbl.Text = "Service > Info / Quit: check the program file of the selected service / of all services." & Environment.NewLine &
			"Start: reload the list.    Stop: file properties of the service's program." & Environment.NewLine &
			"Pause: open the services console for a stopped service.    Restart: its update history." & Environment.NewLine &
			"Refresh: start the service.    Find...: stop the service." & Environment.NewLine &
			"Auto / Manual / Disable: set the startup type." & Environment.NewLine &
			"Open regedit to > Services / Services Key: restore the saved startup type of all services / of the selected one." & Environment.NewLine &
			"Prop.: delete the service, or end the process.    Del: close the window."
		Controls.Add(helpLbl)
		' The fixed dialog size has to fit all seven lines, since FixedDialog stops the user from
		' resizing.
		ClientSize = New Size(620, 150)
		FormBorderStyle = FormBorderStyle.FixedDialog
		' Centring works because tooltipBtn_Click passes Me to ShowDialog.
		StartPosition = FormStartPosition.CenterParent
		Text = "Tooltip"
		Icon = IconProvider.ProgramIcon()
	End Sub
End Class
