Partial Public NotInheritable Class MainForm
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
        Me.components = New System.ComponentModel.Container()
        Me._BtnCancel = New System.Windows.Forms.Button()
        Me._BtnOk = New System.Windows.Forms.Button()
        Me._LabelCategory = New System.Windows.Forms.Label()
        Me._LabelPath = New System.Windows.Forms.Label()
        Me._PictureIcon = New System.Windows.Forms.PictureBox()
        Me._TimerLoad = New System.Windows.Forms.Timer(Me.components)
        Me._TextName = New System.Windows.Forms.TextBox()
        Me._TextPath = New System.Windows.Forms.TextBox()
        Me._ComboCategory = New System.Windows.Forms.ComboBox()
        Me._BtnBrowse = New System.Windows.Forms.Button()
        Me._OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        CType(Me._PictureIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'BtnCancel
        '
        Me._BtnCancel.Location = New System.Drawing.Point(278, 178)
        Me._BtnCancel.Name = StringResolver.ResolveString(497120291)
        Me._BtnCancel.Size = New System.Drawing.Size(75, 21)
        Me._BtnCancel.TabIndex = 0
        Me._BtnCancel.Text = StringResolver.ResolveString(497107936)
        Me._BtnCancel.UseVisualStyleBackColor = True
        AddHandler Me._BtnCancel.Click, New System.EventHandler(AddressOf Me._EventBtnCancel)
        '
        'BtnOk
        '
        Me._BtnOk.Location = New System.Drawing.Point(197, 178)
        Me._BtnOk.Name = StringResolver.ResolveString(497120307)
        Me._BtnOk.Size = New System.Drawing.Size(75, 21)
        Me._BtnOk.TabIndex = 1
        Me._BtnOk.Text = StringResolver.ResolveString(497121881)
        Me._BtnOk.UseVisualStyleBackColor = True
        AddHandler Me._BtnOk.Click, New System.EventHandler(AddressOf Me._EventBtnOk)
        '
        'LabelCategory
        '
        Me._LabelCategory.AutoSize = True
        Me._LabelCategory.Location = New System.Drawing.Point(5, 139)
        Me._LabelCategory.Name = StringResolver.ResolveString(497107369)
        Me._LabelCategory.Size = New System.Drawing.Size(46, 13)
        Me._LabelCategory.TabIndex = 2
        Me._LabelCategory.Text = StringResolver.ResolveString(497120319)
        '
        'LabelPath
        '
        Me._LabelPath.AutoSize = True
        Me._LabelPath.Location = New System.Drawing.Point(10, 70)
        Me._LabelPath.Name = StringResolver.ResolveString(497107789)
        Me._LabelPath.Size = New System.Drawing.Size(41, 13)
        Me._LabelPath.TabIndex = 3
        Me._LabelPath.Text = StringResolver.ResolveString(497120270)
        '
        'PictureIcon
        '
        Me._PictureIcon.Location = New System.Drawing.Point(13, 15)
        Me._PictureIcon.Name = StringResolver.ResolveString(497120284)
        Me._PictureIcon.Size = New System.Drawing.Size(32, 32)
        Me._PictureIcon.TabIndex = 4
        Me._PictureIcon.TabStop = False
        '
        'TimerLoad
        '
        AddHandler Me._TimerLoad.Tick, New System.EventHandler(AddressOf Me._EventTimerTick)
        '
        'TextName
        '
        Me._TextName.Location = New System.Drawing.Point(72, 15)
        Me._TextName.Name = StringResolver.ResolveString(497120491)
        Me._TextName.Size = New System.Drawing.Size(281, 20)
        Me._TextName.TabIndex = 5
        '
        'TextPath
        '
        Me._TextPath.Location = New System.Drawing.Point(72, 67)
        Me._TextPath.Name = StringResolver.ResolveString(497120505)
        Me._TextPath.Size = New System.Drawing.Size(281, 20)
        Me._TextPath.TabIndex = 6
        AddHandler Me._TextPath.TextChanged, New System.EventHandler(AddressOf Me._EventTextPathChanged)
        '
        'ComboCategory
        '
        Me._ComboCategory.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me._ComboCategory.FormattingEnabled = True
        Me._ComboCategory.Items.AddRange(New Object() {StringResolver.ResolveString(497114036), StringResolver.ResolveString(497112174), StringResolver.ResolveString(497112107), StringResolver.ResolveString(497112299), StringResolver.ResolveString(497109715), StringResolver.ResolveString(497109682)})
        Me._ComboCategory.Location = New System.Drawing.Point(72, 136)
        Me._ComboCategory.Name = StringResolver.ResolveString(497120457)
        Me._ComboCategory.Size = New System.Drawing.Size(281, 21)
        Me._ComboCategory.TabIndex = 7
        '
        'BtnBrowse
        '
        Me._BtnBrowse.Location = New System.Drawing.Point(72, 93)
        Me._BtnBrowse.Name = StringResolver.ResolveString(497120474)
        Me._BtnBrowse.Size = New System.Drawing.Size(75, 23)
        Me._BtnBrowse.TabIndex = 8
        Me._BtnBrowse.Text = StringResolver.ResolveString(497120424)
        Me._BtnBrowse.UseVisualStyleBackColor = True
        AddHandler Me._BtnBrowse.Click, New System.EventHandler(AddressOf Me._EventBtnBrowse)
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(367, 213)
        Me.Controls.Add(Me._BtnBrowse)
        Me.Controls.Add(Me._ComboCategory)
        Me.Controls.Add(Me._TextPath)
        Me.Controls.Add(Me._TextName)
        Me.Controls.Add(Me._PictureIcon)
        Me.Controls.Add(Me._LabelPath)
        Me.Controls.Add(Me._LabelCategory)
        Me.Controls.Add(Me._BtnOk)
        Me.Controls.Add(Me._BtnCancel)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = StringResolver.ResolveString(497120435)
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = StringResolver.ResolveString(497120435)
        AddHandler Me.Load, New System.EventHandler(AddressOf Me._EventLoadForm)
        CType(Me._PictureIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region

  Private _BtnCancel As System.Windows.Forms.Button
  Private _BtnOk As System.Windows.Forms.Button
  Private _LabelCategory As System.Windows.Forms.Label
  Private _LabelPath As System.Windows.Forms.Label
  Private _PictureIcon As System.Windows.Forms.PictureBox
  Private _TimerLoad As System.Windows.Forms.Timer
  Private _TextName As System.Windows.Forms.TextBox
  Private _TextPath As System.Windows.Forms.TextBox
  Private _ComboCategory As System.Windows.Forms.ComboBox
  Private _BtnBrowse As System.Windows.Forms.Button
  Private _OpenFileDialog As System.Windows.Forms.OpenFileDialog
  Private components As System.ComponentModel.IContainer
End Class
