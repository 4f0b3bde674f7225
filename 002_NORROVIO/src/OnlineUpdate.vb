' Builds the updater for online updates. It takes the current culture's LCID and copies the
' configured update URL into the context through an HttpConnection. It then sets the zip password
' and the proxy.
Imports System.Net

Public Class OnlineUpdate

    Public Shared Function GetUpdater() As Nova.ApplicationUpdate.InternetUpdate
        Dim Up = New Nova.ApplicationUpdate.InternetUpdate(False)
        Up.Context.LCID = Tools.GetCurrentCultureInfo.LCID

        'The properties required from NORROVIO
        Dim connection As New Nova.Utility.HttpConnection With {.Url = gApp.Environment.Config.UpdateUrl}
        connection.CopyTo(Up.Context)

        Dim proxy As WebProxy = Tools.GetProxy()
        Up.Context.ZipPassword = "<UPDATE_ZIP_PASSWORD>"
        Up.Context.Proxy = proxy
        ' Without a proxy, the context's credentials are left as created.
        If proxy IsNot Nothing Then
            Up.Context.Credentials.Domain = CType(proxy.Credentials, NetworkCredential).Domain
            Up.Context.Credentials.UserName = CType(proxy.Credentials, NetworkCredential).UserName
            Up.Context.Credentials.Password = CType(proxy.Credentials, NetworkCredential).Password
        End If

        Return Up
    End Function

End Class
