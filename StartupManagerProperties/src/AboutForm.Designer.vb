Partial Public NotInheritable Class AboutForm
#Region " Disposed "
    ''' <summary>
    ''' Limpiar los recursos que se estén usando.
    ''' </summary>
    ''' <param name="disposing">true si los recursos administrados se deben desechar; false en caso contrario.</param>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso (Me.components IsNot Nothing) Then
            Me.components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
#End Region

#Region " Windows Form Designer generated code "
    ''' <summary>
    ''' Método necesario para admitir el Diseñador. No se puede modificar
    ''' el contenido del método con el editor de código.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._LabelIsBeingCopied = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'LabelIsBeingCopied
        '
        Me._LabelIsBeingCopied.AutoSize = True
        Me._LabelIsBeingCopied.Location = New System.Drawing.Point(119, 34)
        Me._LabelIsBeingCopied.Name = StringResolver.ResolveString(497107369)
        Me._LabelIsBeingCopied.Size = New System.Drawing.Size(205, 13)
        Me._LabelIsBeingCopied.TabIndex = 0
        Me._LabelIsBeingCopied.Text = StringResolver.ResolveString(497123034)
        '
        'AboutForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(477, 86)
        Me.Controls.Add(Me._LabelIsBeingCopied)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResolver.ResolveString(497122958)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = StringResolver.ResolveString(497122958)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

  Private _LabelIsBeingCopied As System.Windows.Forms.Label
  Private components As System.ComponentModel.IContainer
End Class
