' Shows four check boxes that mirror four Boolean values stored under one subkey of
' HKEY_CURRENT_USER, whose path and value names come from StringResolver. Loading reads each value
' into its box; OK writes all four back, shows a confirmation and closes, while Cancel closes
' without writing. Every Read and Write method first points the shared _Registry_HKEY_CURRENT_USER
' field at Registry.CurrentUser, because the nested RegistryStore works through that field and
' needs it set before its first use.
Imports Microsoft.Win32

Partial Public NotInheritable Class OptionsForm
    Inherits System.Windows.Forms.Form

#Region " Privates Fields "
  ''' <summary>
  ''' Root key used by RegistryStore; assigned by each option method just before its call.
  ''' </summary>
  Private Shared _Registry_HKEY_CURRENT_USER As RegistryKey
  Private Shared _Registry_HKEY_LOCAL_MACHINE As RegistryKey

#End Region

#Region " Constructor "
  Public Sub New()
    Me.InitializeComponent()

    Me._InitializeForm()
  End Sub
#End Region

#Region " Methods -- Private "
  Private Sub _InitializeForm()
    Me.Text = AssemblyInfo.ProductName()

    Me.Icon = IconProvider.ProgramIcon()
  End Sub

  Private Sub _EventBtnOk(ByVal sender As Object, ByVal e As EventArgs)
    'Save the values.
    Me.WriteFirstOption(Me._ChbxWinDirIsChecked.Checked)
    Me.WriteSecondOption(Me._ChbxUsrDirIsChecked.Checked)
    Me.WriteThirdOption(Me._ChbxRegusrrnIsChecked.Checked)
    Me.WriteFourthOption(Me._ChbxRegmchrnIsChecked.Checked)

    ' Shown only after all four writes return; a write that throws leaves the handler before this
    ' message and the Close.
    System.Windows.Forms.MessageBox.Show(StringResolver.ResolveString(497121799), StringResolver.ResolveString(497114769), MessageBoxButtons.OK, MessageBoxIcon.Information)

    'Close
    Me.Close()
  End Sub

  Private Sub _EventBtnCancel(ByVal sender As Object, ByVal e As System.EventArgs)
    Me.Close()
  End Sub

  Private Sub _EventLoadForm(ByVal sender As Object, ByVal e As EventArgs)
    'Call function to read the entries at startup set in keyvalue of checkbox
    Me._ChbxWinDirIsChecked.Checked = Me.ReadFirstOption()
    Me._ChbxUsrDirIsChecked.Checked = Me.ReadSecondOption()
    Me._ChbxRegusrrnIsChecked.Checked = Me.ReadThirdOption()
    Me._ChbxRegmchrnIsChecked.Checked = Me.ReadFourthOption()
  End Sub

#Region " Registry "

  ''' <summary>
  ''' The four options share one subkey and differ only in the value name passed to RegistryStore.
  ''' </summary>
  Public Function ReadSecondOption() As Boolean
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    Return RegistryStore.ReadOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497121921))
  End Function

  Public Sub WriteSecondOption(ByVal value As Boolean)
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    RegistryStore.WriteOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497121921), value)
  End Sub

  Public Function ReadFourthOption() As Boolean
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    Return RegistryStore.ReadOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497121949))
  End Function

  Public Sub WriteFourthOption(ByVal value As Boolean)
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    RegistryStore.WriteOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497121949), value)
  End Sub

  Public Function ReadFirstOption() As Boolean
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    Return RegistryStore.ReadOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497122173))
  End Function

  Public Sub WriteFirstOption(ByVal value As Boolean)
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    RegistryStore.WriteOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497122173), value)
  End Sub

  Public Function ReadThirdOption() As Boolean
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    Return RegistryStore.ReadOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497122138))
  End Function

  Public Sub WriteThirdOption(ByVal value As Boolean)
    OptionsForm._Registry_HKEY_CURRENT_USER = Registry.CurrentUser

    RegistryStore.WriteOption(StringResolver.ResolveString(497122047), StringResolver.ResolveString(497122138), value)
  End Sub

#End Region

#End Region

#Region " Nested Class "
  Public NotInheritable Class RegistryStore
    Public Sub New()
    End Sub

    ''' <summary>
    ''' Reads an option under HKEY_CURRENT_USER\key; a value never written reads False.
    ''' </summary>
    Public Shared Function ReadOption(ByVal key As String, ByVal name As String) As Boolean
      ' OpenSubKey opens the subkey read-only and returns Nothing when it is missing, which reads
      ' as False.
      Dim optionsKey As RegistryKey = OptionsForm._Registry_HKEY_CURRENT_USER.OpenSubKey(key)
      If optionsKey Is Nothing Then Return False
      ' SetValue stores a Boolean as the string True or False, and CBool turns that string back; a
      ' missing value takes the default False.
      Return CBool(optionsKey.GetValue(name, False))
    End Function

    Public Shared Sub WriteOption(ByVal key As String, ByVal name As String, ByVal value As Boolean)
      ' CreateSubKey opens the subkey for writing, creating it on the first save.
      OptionsForm._Registry_HKEY_CURRENT_USER.CreateSubKey(key).SetValue(name, value)
    End Sub
  End Class
#End Region

End Class
