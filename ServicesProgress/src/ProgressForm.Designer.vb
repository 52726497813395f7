<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ProgressForm
    Inherits System.Windows.Forms.Form

#Region "Form Declarations"

    Private lblStatus As System.Windows.Forms.Label
    Private components As System.ComponentModel.IContainer = Nothing

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private Sub InitializeComponent()
        Me.lblStatus = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblStatus
        '
        Me.lblStatus.AutoSize = True
        Me.lblStatus.Location = New System.Drawing.Point(103, 28)
        Me.lblStatus.Name = TextLookup.GetText(&H76B15114)
        Me.lblStatus.Size = New System.Drawing.Size(210, 13)
        Me.lblStatus.TabIndex = 0
        Me.lblStatus.Text = TextLookup.GetText(&H76B17020)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(428, 68)
        Me.Controls.Add(Me.lblStatus)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = TextLookup.GetText(&H76B17073)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = TextLookup.GetText(&H76B17073)
        AddHandler Me.Load, AddressOf Me.ProgressForm_Load
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

#End Region

End Class
