Namespace Mime

#Region " Class: Contact "

''' <summary>
''' One address, either "Name" &lt;user@host&gt; or bare user@host. Input that is Nothing or has no
''' @ leaves all fields Nothing, so Address returns @ and ToString returns &lt;@&gt;.
''' </summary>
Public Class Contact

    Private mstrUser As String
    Private mstrDomain As String
    Private mstrAlias As String

    Sub New(ByVal pstrContact As String)

        '--------------------------------------------------
        '-- Handles @ in displayed name:
        '--------------------------------------------------
        '-- No semi-colon separated lists check  !!
        '-- No account without a domain check  !!
        '-- Need a proper email address before proceeding:
        '--------------------------------------------------
        Try
            If pstrContact Is Nothing Then Exit Sub
            If pstrContact.IndexOf("@") = -1 Then Exit Sub

            '---- Extract the 'display name' if any:
            Dim intPos As Integer = pstrContact.IndexOf("<")
            ' A display name is taken only when < is not the first character. Surrounding
            ' spaces and quotes are removed, and an @ in the display name is skipped
            ' because the address is read after <.
            If intPos > 0 Then
                mstrAlias = pstrContact.Substring(0, intPos).Trim
                mstrAlias = mstrAlias.Replace("""", "")
            End If

            '---- Capture the address.
            Dim strMeat As String = pstrContact.Substring(intPos + 1).Replace(">", "")

            If strMeat.Length > 0 Then

                ' Splits at the first @; any later @ stays in Domain.
                intPos = strMeat.IndexOf("@")
                mstrUser = strMeat.Substring(0, intPos)
                mstrDomain = strMeat.Substring(intPos + 1)
            End If

        Catch ex As Exception

            '---- Add the method name of the exception and throw it back:
            ex.Source = Me.GetType.FullName & ".Fill" : Throw

        End Try

    End Sub

#Region " Properties: "

    Public Property User() As String
        Get
            Return mstrUser
        End Get
        Set(ByVal Value As String)
            mstrUser = Value
        End Set
    End Property

    Public Property Domain() As String
        Get
            Return mstrDomain
        End Get
        Set(ByVal Value As String)
            mstrDomain = Value
        End Set
    End Property

    Public Property [Alias]() As String
        Get
            Return mstrAlias
        End Get
        Set(ByVal Value As String)
            mstrAlias = Value
        End Set
    End Property

#End Region

    Public Function Address() As String
        Address = Me.User & "@" & Me.Domain
    End Function

    Public Function IsValid() As Boolean
        IsValid = Tools.IsValidEMailAddress(Me.Address, False)
    End Function

    ''' <summary>
    ''' Shadows, not Overrides, so through an Object reference Object.ToString runs instead.
    ''' </summary>
    Public Shadows Function ToString() As String
        Return (Me.Alias & " <" & Me.Address & ">").Trim
    End Function

End Class

#End Region

End Namespace
