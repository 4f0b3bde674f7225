' Queries a licence activation service over HTTP and turns its JSON answers into a licence state
' or an activation key. Both getters go through ExecuteWebRequest, which prefixes each path with
' serviceUrl and "/activation/", applies the given proxy credentials and hands back the raw
' response. The getters read that response as UTF-8 and deserialize it with Json.NET.
Imports System.IO
Imports System.Net
Imports System.Text
Imports NORROVIO.Lib.KeyGeneration
Imports NORROVIO.Lib.ServiceResults.Activation
Imports Newtonsoft.Json

Public Class Lizenzierung

  Public Shared Function GetAktivierungsStatus(serviceUrl As String, produktcode As String,
                                               proxyCredentials As NetworkCredential) As LicenseState
    ' GetResponse inside ExecuteWebRequest throws a WebException on an error status, so the reader
    ' is only reached with a response to read.
    Dim resp As HttpWebResponse = ExecuteWebRequest(serviceUrl, $"state?productCode={produktcode}", "GET", Nothing, Nothing, proxyCredentials)
    Using reader As StreamReader = New StreamReader(resp.GetResponseStream(), Encoding.UTF8)
      Return JsonConvert.DeserializeObject(Of State)(reader.ReadToEnd()).LicenseState
    End Using
  End Function

  ''' <summary>
  ''' Same request shape as above, returning the ActivationKey field of the answer.
  ''' </summary>
  Public Shared Function GetAktivierungsSchlüssel(serviceUrl As String, produktcode As String,
                                                  proxyCredentials As NetworkCredential) As String
    Dim resp As HttpWebResponse = ExecuteWebRequest(serviceUrl, $"activationKey?productCode={produktcode}", "GET", Nothing, Nothing, proxyCredentials)
    Using reader As StreamReader = New StreamReader(resp.GetResponseStream(), Encoding.UTF8)
      Return JsonConvert.DeserializeObject(Of ActivationKey)(reader.ReadToEnd()).ActivationKey
    End Using
  End Function

  Public Shared Function ExecuteWebRequest(serviceUrl As String, url As String, method As String,
                                           data As Byte(), contentType As String, proxyCredentials As NetworkCredential) As HttpWebResponse
    Dim request As HttpWebRequest = WebRequest.Create($"{serviceUrl}/activation/{url}")
    request.Method = method
    request.Proxy.Credentials = proxyCredentials
    ' A body is written only when data is given, and ContentType is set only then; the body must
    ' be fully written and its stream closed before GetResponse sends the request.
    If data IsNot Nothing Then
      request.ContentType = contentType
      Using dataStream As Stream = request.GetRequestStream()
        dataStream.Write(data, 0, data.Length)
      End Using
    End If
    Dim resp As HttpWebResponse = request.GetResponse()
    Return resp
  End Function

End Class
