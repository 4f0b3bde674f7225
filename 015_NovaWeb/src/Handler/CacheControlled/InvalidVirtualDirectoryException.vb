' Raises an HTTP exception for a rejected virtual directory, with status 403 and a message that
' embeds the directory name, and keeps the raw name for callers to read.
Namespace Handler.CacheControlled
Public Class InvalidVirtualDirectoryException
    Inherits System.Web.HttpException

#Region " Declarations "
    ''' <summary>
    ''' Set only by the constructor; if Nothing is passed, the message shows empty brackets.
    ''' </summary>
    Private mstrVirtualDirectory As String
#End Region

#Region " Constructors "
    Public Sub New(strVirtualDirectory As String)
        ' Status 403 answers a rejected directory as forbidden, and VirtualDirectory keeps the
        ' value.
        MyBase.New(403, String.Format("Invalid directory [{0}]", strVirtualDirectory))
        Me.mstrVirtualDirectory = strVirtualDirectory
    End Sub
#End Region

#Region " Properties "
    Public ReadOnly Property VirtualDirectory As String
        Get
            Return mstrVirtualDirectory
        End Get
    End Property
#End Region

End Class
End Namespace
