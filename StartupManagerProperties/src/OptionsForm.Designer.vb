Partial Public NotInheritable Class OptionsForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(OptionsForm))
        Me._LabelSoftwareVersion = New System.Windows.Forms.Label()
        Me._ChbxWinDirIsChecked = New System.Windows.Forms.CheckBox()
        Me._ChbxUsrDirIsChecked = New System.Windows.Forms.CheckBox()
        Me._ChbxRegusrrnIsChecked = New System.Windows.Forms.CheckBox()
        Me._ChbxRegmchrnIsChecked = New System.Windows.Forms.CheckBox()
        Me._BtnOk = New System.Windows.Forms.Button()
        Me._BtnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'LabelSoftwareVersion
        '
        Me._LabelSoftwareVersion.Location = New System.Drawing.Point(12, 9)
        Me._LabelSoftwareVersion.Name = StringResolver.ResolveString(497107369)
        Me._LabelSoftwareVersion.Size = New System.Drawing.Size(507, 101)
        Me._LabelSoftwareVersion.TabIndex = 0
        Me._LabelSoftwareVersion.Text = resources.GetString(StringResolver.ResolveString(497121301))
        '
        'ChbxWinDirIsChecked
        '
        Me._ChbxWinDirIsChecked.AutoSize = True
        Me._ChbxWinDirIsChecked.Location = New System.Drawing.Point(38, 124)
        Me._ChbxWinDirIsChecked.Name = StringResolver.ResolveString(497121511)
        Me._ChbxWinDirIsChecked.Size = New System.Drawing.Size(309, 17)
        Me._ChbxWinDirIsChecked.TabIndex = 1
        Me._ChbxWinDirIsChecked.Text = StringResolver.ResolveString(497121479)
        Me._ChbxWinDirIsChecked.UseVisualStyleBackColor = True
        '
        'ChbxUsrDirIsChecked
        '
        Me._ChbxUsrDirIsChecked.AutoSize = True
        Me._ChbxUsrDirIsChecked.Location = New System.Drawing.Point(38, 157)
        Me._ChbxUsrDirIsChecked.Name = StringResolver.ResolveString(497121419)
        Me._ChbxUsrDirIsChecked.Size = New System.Drawing.Size(332, 17)
        Me._ChbxUsrDirIsChecked.TabIndex = 2
        Me._ChbxUsrDirIsChecked.Text = StringResolver.ResolveString(497121642)
        Me._ChbxUsrDirIsChecked.UseVisualStyleBackColor = True
        '
        'ChbxRegusrrnIsChecked
        '
        Me._ChbxRegusrrnIsChecked.AutoSize = True
        Me._ChbxRegusrrnIsChecked.Location = New System.Drawing.Point(38, 190)
        Me._ChbxRegusrrnIsChecked.Name = StringResolver.ResolveString(497121586)
        Me._ChbxRegusrrnIsChecked.Size = New System.Drawing.Size(335, 17)
        Me._ChbxRegusrrnIsChecked.TabIndex = 3
        Me._ChbxRegusrrnIsChecked.Text = StringResolver.ResolveString(497121558)
        Me._ChbxRegusrrnIsChecked.UseVisualStyleBackColor = True
        '
        'ChbxRegmchrnIsChecked
        '
        Me._ChbxRegmchrnIsChecked.AutoSize = True
        Me._ChbxRegmchrnIsChecked.Location = New System.Drawing.Point(38, 222)
        Me._ChbxRegmchrnIsChecked.Name = StringResolver.ResolveString(497121758)
        Me._ChbxRegmchrnIsChecked.Size = New System.Drawing.Size(358, 17)
        Me._ChbxRegmchrnIsChecked.TabIndex = 4
        Me._ChbxRegmchrnIsChecked.Text = StringResolver.ResolveString(497121665)
        Me._ChbxRegmchrnIsChecked.UseVisualStyleBackColor = True
        '
        'BtnOk
        '
        Me._BtnOk.Location = New System.Drawing.Point(364, 268)
        Me._BtnOk.Name = StringResolver.ResolveString(497121869)
        Me._BtnOk.Size = New System.Drawing.Size(75, 23)
        Me._BtnOk.TabIndex = 5
        Me._BtnOk.Text = StringResolver.ResolveString(497121881)
        Me._BtnOk.UseVisualStyleBackColor = True
        AddHandler Me._BtnOk.Click, New System.EventHandler(AddressOf Me._EventBtnOk)
        '
        'BtnCancel
        '
        Me._BtnCancel.Location = New System.Drawing.Point(456, 268)
        Me._BtnCancel.Name = StringResolver.ResolveString(497121828)
        Me._BtnCancel.Size = New System.Drawing.Size(75, 23)
        Me._BtnCancel.TabIndex = 6
        Me._BtnCancel.Text = StringResolver.ResolveString(497112576)
        Me._BtnCancel.UseVisualStyleBackColor = True
        AddHandler Me._BtnCancel.Click, New System.EventHandler(AddressOf Me._EventBtnCancel)
        '
        'OptionsForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(543, 298)
        Me.Controls.Add(Me._BtnCancel)
        Me.Controls.Add(Me._BtnOk)
        Me.Controls.Add(Me._ChbxRegmchrnIsChecked)
        Me.Controls.Add(Me._ChbxRegusrrnIsChecked)
        Me.Controls.Add(Me._ChbxUsrDirIsChecked)
        Me.Controls.Add(Me._ChbxWinDirIsChecked)
        Me.Controls.Add(Me._LabelSoftwareVersion)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResolver.ResolveString(497121842)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringResolver.ResolveString(497121842)
        AddHandler Me.Load, New System.EventHandler(AddressOf Me._EventLoadForm)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

  Private _LabelSoftwareVersion As System.Windows.Forms.Label
  Private _ChbxWinDirIsChecked As System.Windows.Forms.CheckBox
  Private _ChbxUsrDirIsChecked As System.Windows.Forms.CheckBox
  Private _ChbxRegusrrnIsChecked As System.Windows.Forms.CheckBox
  Private _ChbxRegmchrnIsChecked As System.Windows.Forms.CheckBox
  Private _BtnOk As System.Windows.Forms.Button
  Private _BtnCancel As System.Windows.Forms.Button
  Private components As System.ComponentModel.IContainer
End Class
