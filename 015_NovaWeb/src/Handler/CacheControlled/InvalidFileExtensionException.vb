Namespace Handler.CacheControlled
''' ----------------------------------------------------------------------------------------------------
''' <summary>
''' Diese exception wird geworfen, wenn eine Dateierweiterung übergeben wird, die nicht in der web.config Konfiguriert ist.
''' </summary>
''' ----------------------------------------------------------------------------------------------------
Public Class InvalidFileExtensionException
    Inherits System.Web.HttpException

#Region " Declarations "
    Private mstrFileExtension As String
#End Region

#Region " Constructors "
    Public Sub New(strFileExtension As String)
        ' Status 403 answers an extension missing from web.config as forbidden. The extension
        ' stays readable through FileExtension.
        MyBase.New(403, String.Format("Invalid file extension [{0}]", strFileExtension))
        Me.mstrFileExtension = strFileExtension
    End Sub
#End Region

#Region " Properties "
    Public ReadOnly Property FileExtension As String
        Get
            Return mstrFileExtension
        End Get
    End Property
#End Region

End Class
End Namespace
