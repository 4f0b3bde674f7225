''' <summary>
''' Shows the vendor's web address and e-mail address as links; a click opens them.
''' </summary>
Public Class AddressNova
   Inherits UserControl

   Private ReadOnly _linkLabel As New LinkLabel With {.AutoSize = True, .Dock = DockStyle.Top}
   Private ReadOnly _emailLabel As New LinkLabel With {.AutoSize = True, .Dock = DockStyle.Top}
   Private _link As String
   Private _email As String

   Public Sub New()
      Controls.Add(_emailLabel)
      Controls.Add(_linkLabel)
      AddHandler _linkLabel.LinkClicked, Sub() Open(_link)
      AddHandler _emailLabel.LinkClicked, Sub() Open(_email)
   End Sub

   ''' <summary>Web address, for example "http://www.example.com".</summary>
   Public Property Link As String
      Get
         Return _link
      End Get
      Set(value As String)
         _link = value
         _linkLabel.Text = If(value, "").Replace("http://", "").Replace("https://", "")
      End Set
   End Property

   ''' <summary>E-mail address as a mailto link, for example "mailto:info@example.com".</summary>
   Public Property Email As String
      Get
         Return _email
      End Get
      Set(value As String)
         _email = value
         _emailLabel.Text = If(value, "").Replace("mailto:", "")
      End Set
   End Property

   Private Shared Sub Open(target As String)
      If Not String.IsNullOrEmpty(target) Then Nova.Tools.StartLink(target)
   End Sub

End Class
