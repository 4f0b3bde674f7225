' Fetches the file list from the update server through Context.Execute. It then stores two
' response headers in the Context as flags, parses and localizes the list, and keeps only files
' not yet OK unless Complete is set. FileList stays Nothing until Read has run.
Option Explicit On
Option Strict On

Imports System.Net

Namespace Model
	Public Class FileListWebReader

		Friend Sub New(ByVal pContext As Context)
			mContext = pContext
		End Sub

		Private mContext As Context
		Private mFileList As FileList

		Public ReadOnly Property Context() As Context
			Get
				Return mContext
			End Get
		End Property
		Public ReadOnly Property FileList() As FileList
			Get
				Return mFileList
			End Get
		End Property

		'''<summary>
		''' Liest die filelist vom Server und stellt die aktuellen Status dazu fest
		'''</summary>
		Public Function Read() As FileList
            Tools.WriteLogInfo("Read filelist Url: " & Me.mContext.UrlStringKomplett)
            Dim Response As HttpWebResponse = mContext.Execute(mContext.UrlStringKomplett)
			' Any status other than 200 throws a WebException that carries the status code and the
			' response body.
			If Not (Response.StatusCode = HttpStatusCode.OK) Then
                Throw New WebException("StatusCode: " & CInt(Response.StatusCode).ToString & vbNewLine & "StatusDescription: " & Application.ReadResponseString(Response))
			End If

            Dim pstrResponse As String = Application.ReadResponseString(Response)

            ' TimeCompare is matched case-insensitively, so "utc" also counts. A missing header
            ' means the listed times are treated as local.
            If Response.Headers.Get("TimeCompare") Is Nothing Then
                mContext.FileTimesInUtc = False
            Else
                mContext.FileTimesInUtc = (Response.Headers.Get("TimeCompare").ToUpper() = "UTC")
            End If


            If Response.Headers.Get("FileTransport") Is Nothing Then
                mContext.FileResponseAsZip = False
            Else
                mContext.FileResponseAsZip = (Response.Headers.Get("FileTransport").ToUpper() = "ZIP")
            End If

            ' Both flags must be stored in the Context before this parsing and Localize, because
            ' Localize reads them.
            mFileList = FileList.FromString(pstrResponse)
            mFileList = mFileList.Localize(Me.Context)
            If Not (mContext.Complete) Then
                mFileList = mFileList.Obsolete()
            End If
            Tools.WriteLogInfo("mFileList: " & mFileList.Count.ToString)
            Return mFileList

		End Function

	End Class
End Namespace
