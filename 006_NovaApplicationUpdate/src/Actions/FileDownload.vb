Imports System.ComponentModel
Imports System.Net
Imports System.IO
Imports Nova.ApplicationUpdate.Model

Namespace Actions

  ''' <summary>
  ''' Kapselung zum Laden der Datei vom Server.
  ''' </summary>
  Public Class FileDownload
    Inherits Actions.Base.FileAction
    Implements IDisposable

#Region "Privat"

    'Wenn die Datei beim laden nur halb so gross ist, nur ein mal einen erneuten Versuch starten
    Private _bRetry As Boolean = True

#End Region

    Public Delegate Sub DownloadStartEventHandler(fileName As String)
    Public Event DownloadStart As DownloadStartEventHandler

    Public Delegate Sub DownloadFinishedEventHandler(filename As String)
    Public Event DownloadFinished As DownloadFinishedEventHandler

    Friend Sub New(ByVal pFile As Model.File)
      MyBase.New(pFile)
    End Sub

    Private WithEvents mWebClient As WebClient


    Public Sub Dispose() Implements IDisposable.Dispose
      If Not mWebClient Is Nothing Then
        mWebClient.Dispose()
        mWebClient = Nothing
      End If
      GC.SuppressFinalize(Me)
    End Sub


    Public Overrides Sub Execute()

      Try
        'Prüfen ob die Datei auf der Festplatte implementiert werden kann
        If model.FileState.Get(File).Equals(model.FileState.Downloaded) Then
          Finish()
          Return
        End If

        'Ziel kontrollieren ob der Pfad Existiert, ansonsten erstellen
        Dim strTempPath As String = System.IO.Path.GetDirectoryName(File.TemporaryCopyName)
        If Not System.IO.Directory.Exists(strTempPath) Then
          System.IO.Directory.CreateDirectory(strTempPath)
        End If

        If System.IO.File.Exists(File.TemporaryCopyName) Then
          System.IO.File.SetAttributes(File.TemporaryCopyName, IO.FileAttributes.Normal)
          model.File.TryExecuteIoOperation(
            Sub()
              System.IO.File.Delete(File.TemporaryCopyName)
            End Sub)
        End If

        If Not mWebClient Is Nothing Then
          mWebClient.Dispose()
        End If
        mWebClient = New WebClient
        mWebClient.Credentials = Application.Current.Context.Credentials
        mWebClient.Proxy = Application.Current.Context.Proxy


        mWebClient.Headers.Add("TimeCompare", "UTC")
        mWebClient.Headers.Add("FileTransport", "ZIP")
        mWebClient.Headers.Add("FireEvents", "1")

        Try
          RaiseEvent DownloadStart(File.Name)
          mWebClient.DownloadFileAsync(File.Url, File.TemporaryCopyName)
        Catch ex As WebException
          Dim httpResponse = TryCast(ex.Response, HttpWebResponse)
          If httpResponse Is Nothing Then Throw
          If httpResponse.StatusCode = HttpStatusCode.Unauthorized _
            AndAlso Application.Current.Context.Proxy IsNot Nothing Then
            mWebClient.Credentials = Application.Current.Context.Proxy.Credentials
            mWebClient.DownloadFileAsync(File.Url, File.TemporaryCopyName)
          Else
            Throw
          End If
        Catch ex As Exception
          Throw
        End Try

      Catch ex As Exception
        Throw
      End Try

    End Sub

    Private Sub mWebClient_DownloadFileCompleted(sender As Object, e As System.ComponentModel.AsyncCompletedEventArgs) Handles mWebClient.DownloadFileCompleted
      If Not e.Error Is Nothing Then
        Dim webEx = TryCast(e.Error, WebException)
        Dim httpResponse As HttpWebResponse = Nothing
        If webEx IsNot Nothing Then
          httpResponse = TryCast(webEx.Response, HttpWebResponse)
        End If
        If httpResponse IsNot Nothing _
          AndAlso httpResponse.StatusCode = HttpStatusCode.Unauthorized _
          AndAlso Application.Current.Context.Proxy IsNot Nothing _
          AndAlso mWebClient.Credentials IsNot Application.Current.Context.Proxy.Credentials Then
          mWebClient.Credentials = Application.Current.Context.Proxy.Credentials
          mWebClient.DownloadFileAsync(File.Url, File.TemporaryCopyName)
          Return
        End If
        Throw e.Error
      End If

      '12 KB grösse Vergleich, prüfen ob die Datei vollständig vorliegt. Gleich gross würde vollständige Datei 
      'bedeuten, evtl. würde der Apacheserver die Datei noch zippen und daher intern die Datei Temporär wieder entzippen.
      ' Solange in den Settings FileTransport auf Zip steht, wird die Datei gleich Gross bleiben.
      Dim objFileInfo As New IO.FileInfo(File.TemporaryCopyName)
      If (objFileInfo.Length < File.Size And _bRetry = True) Then
        _bRetry = False
        Me.mintPercentage = 0
        Execute()
        Return
      Else
        RaiseEvent DownloadFinished(File.Name)
      End If


      'Datum auf die Datei übertragen
      model.File.TryExecuteIoOperation(
        Sub()
          System.IO.File.SetLastWriteTimeUtc(File.TemporaryCopyName, File.LastWrite.ToUniversalTime)
        End Sub)
      Finish()
    End Sub

    Private Sub mWebClient_DownloadProgressChanged(sender As Object, e As System.Net.DownloadProgressChangedEventArgs) Handles mWebClient.DownloadProgressChanged
      mintPercentage = CInt(e.BytesReceived / File.Size * 100)
      If mintPercentage > 100 Then
        mintPercentage = 100
      End If
      PercentageChange()
    End Sub
  End Class
End Namespace
