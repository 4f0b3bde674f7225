''' <summary>
''' Wraps a culture for display. ToString looks up the resource "CultureName" followed by the LCID,
''' for example "CultureName1031", to give the localized name.
''' </summary>
Public Class NorrovioLanguage
    Private mCulture As Globalization.CultureInfo

    Public Sub New(ByVal pCulture As Globalization.CultureInfo)
        mCulture = pCulture
    End Sub

    Public ReadOnly Property Culture() As Globalization.CultureInfo
        Get
            Return mCulture
        End Get
    End Property

    Public Overrides Function ToString() As String
        Return WizardApplication.Resources().GetString("CultureName" & mCulture.LCID)
    End Function
End Class
