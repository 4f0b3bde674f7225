' A proxy authentication settings control whose properties read and write its text boxes and radio
' buttons directly, so callers never hold a separate copy of the values. Choosing the custom
' option enables the user, password and domain boxes, and choosing none disables them. On load it
' sets translated captions and placeholder texts, except in the designer.
Imports System.ComponentModel
Imports NORROVIO.Lib.Enums
Imports PELNOVAN.Tools
Imports Telerik.WinControls.UI

Namespace UI.Controls
Public Class ProxyEinstellungen


  Private _isInDesignMode As Boolean

  Public Sub New()
    InitializeComponent()
    ' DesignMode is still False while the constructor runs, so the LicenseManager check also
    ' catches designer hosting. The flag keeps SetTranslations from calling Main.gApp there.
    _isInDesignMode = Me.DesignMode OrElse LicenseManager.UsageMode = LicenseUsageMode.Designtime
  End Sub


  Public Property Benutzer As String
    Get
      Return BenutzerTextBox.Text
    End Get
    Set(value As String)
      BenutzerTextBox.Text = value
    End Set
  End Property

  Public Property Passwort As String
    Get
      Return PasswortTextBox.Text
    End Get
    Set(value As String)
      PasswortTextBox.Text = value
    End Set
  End Property

  Public Property Domäne As String
    Get
      Return DomäneTextBox.Text
    End Get
    Set(value As String)
      DomäneTextBox.Text = value
    End Set
  End Property

  Public Property Authentifizierung As ProxyAuthentifizierung
    Get
      ' Any state other than Keine being checked, including neither button checked, reads as
      ' Benutzerdefiniert.
      If KeineRadioButton.IsChecked
        Return ProxyAuthentifizierung.Keine
      Else
        Return ProxyAuthentifizierung.Benutzerdefiniert
      End If
    End Get
    Set(value As ProxyAuthentifizierung)
      Select Case value
        Case ProxyAuthentifizierung.Keine
          KeineRadioButton.IsChecked = True
        Case ProxyAuthentifizierung.Benutzerdefiniert
          BenutzerdefiniertRadioButton.IsChecked = True
        Case Else
          ' An undefined enum value throws rather than silently keeping the previous selection.
          Throw New UnhandledEnumValueException(value)
      End Select
    End Set
  End Property


  Private Sub RadioButtons_CheckStateChanged(sender As Object, e As EventArgs) Handles KeineRadioButton.CheckStateChanged, BenutzerdefiniertRadioButton.CheckStateChanged
    ' Both buttons fire on each switch, one unchecking and one checking, so only the newly checked
    ' sender updates the boxes.
    If DirectCast(sender, RadRadioButton).IsChecked
      'alle Textboxen De-/Aktivieren
      Dim enable = BenutzerdefiniertRadioButton.IsChecked

      BenutzerTextBox.Enabled = enable
      PasswortTextBox.Enabled = enable
      DomäneTextBox.Enabled = enable
    End If

  End Sub

  Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
    Cursor.Current = Cursors.WaitCursor
    SetTranslations()
  End Sub

  Private Sub SetTranslations()
    If Not _isInDesignMode Then
      TitelLabel.Text = Main.gApp.Language.Text("norrovio_grpProxyAuth")
      KeineRadioButton.Text = Main.gApp.Language.Text("Einstellungen_Keine")
      BenutzerdefiniertRadioButton.Text = Main.gApp.Language.Text("norrovio_optProxy3")
      BenutzerTextBox.NullText=Main.gApp.Language.Text("norrovio_Benutzer")
      PasswortTextBox.NullText=Main.gApp.Language.Text("norrovio_lblProxyPassword")
      DomäneTextBox.NullText=Main.gApp.Language.Text("norrovio_lblProxyDomain")
    End If
  End Sub


End Class
End Namespace
