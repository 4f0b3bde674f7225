' Builds the file list from the entries of a local, password-protected zip archive opened with
' C1Zip, instead of from a server response. Each entry is turned into a list line and then
' localized and filtered exactly as the web reader does.
Imports System.IO
Imports C1.C1Zip

Namespace Model
    Public Class FileListZipReader

        Friend Sub New(ByVal pContext As Context, ByVal pstrZip As String)
            mContext = pContext
            mstrZipFile = pstrZip
        End Sub

        Private mContext As Context
        Private mFileList As FileList
        Private mstrZipFile As String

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

        Public ReadOnly Property Zip() As String
            Get
                Return mstrZipFile
            End Get
        End Property

        Public Function Read() As FileList
            Try

                Dim lFile As C1.C1Zip.C1ZipFile
                lFile = New C1ZipFile
                lFile.Password = mContext.ZipPassword
                lFile.Open(mstrZipFile)
                mFileList = New FileList
                For Each lEntry As C1ZipEntry In lFile.Entries
                    ' The time is written with the invariant culture in the exact pattern
                    ' File.FromString parses. The empty third field leaves Version empty, and the
                    ' size is the uncompressed size.
                    Dim lstrFile As String = lEntry.FileName & ";" & lEntry.Date.ToString("dd.MM.yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture) & ";;" & lEntry.SizeUncompressed
                    mFileList.Add(File.FromString(lstrFile))
                Next
                mFileList = mFileList.Localize(Me.mContext)
                ' Unless Complete is set, only entries whose local state is not OK remain.
                If Not mContext.Complete Then mFileList = mFileList.Obsolete()
                Return mFileList

            Catch Ex As Exception
                ' A bare Throw rethrows the exception with its original stack trace.
                Throw
            End Try

        End Function
    End Class
End Namespace
