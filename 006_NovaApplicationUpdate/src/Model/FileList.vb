' Models the files of an update and tracks how far each one has progressed. File.FromString parses
' one semicolon-separated line of the server's list. File.Localize then derives the installed
' path, the temporary download path, the backup path and the download URL from a Context. FileList
' parses a whole response, localizes each entry and filters entries by FileState. FileState
' compares each entry's listed time with file-system timestamps. Localize must run before Select
' or Obsolete, because FileState.Get reads the paths that only Localize fills in.
Option Explicit On  
Option Strict On

Imports System.Collections.Generic
Imports System.IO 
Imports System.Globalization 

Namespace Model

	Public Class File

		''' <summary>
		''' Number of attempts TryExecuteIoOperation makes before it gives up.
		''' </summary>
		Public Const MaxAnzahlVersuche As Integer = 15


		''' <summary>
		''' Instances are created only through FromString or Localize.
		''' </summary>
		Private Sub New()

		End Sub

        ''' <summary>
        ''' Expects at least four fields: name, time, version and size. A line with fewer fields
        ''' raises IndexOutOfRangeException. An empty time field leaves LastWrite at Date.MinValue,
        ''' and a time in any other format makes ParseExact throw FormatException.
        ''' </summary>
        Public Shared Function FromString(ByVal pstrFile As String) As File
			Dim lFile As New File
            Dim lstrAttributes() As String = pstrFile.Split(";"c)
			With lFile
				.Name = lstrAttributes(0)
                If lstrAttributes(1).Length > 0 Then
					Dim lProvider As IFormatProvider = New DateTimeFormatInfo()
                    .LastWrite = Date.ParseExact(lstrAttributes(1), "dd.MM.yyyy HH:mm:ss", lProvider)
                End If
				.Version = lstrAttributes(2)
                ' Val reads only the leading number, so "2048" gives 2048, "2048x" also gives
                ' 2048, and an empty field gives 0.
                .Size = CLng(Val(lstrAttributes(3)))
			End With
			Return lFile

		End Function

		Private mstrName As String 	 	' relative Dateiname
		Private mstrFullName As String  	' Kompletter Dateiname
		Private mstrTempName As String  	' Dateiname der heruntergeladenen Temp-Datei
		Private mstrCopyName As String  	' Dateiname der Sicherheitskopie
		Private mdtLastWrite As Date  	 	' Date des Upload-Eintrags 
        Private mstrProductVersion As String  	' Versionsnummer
        Private mlngSize As Long  	 	' Größe
		Private mUrl As Uri

        ''' <summary>
        ''' Runs the operation and retries only on IOException; any other exception propagates at
        ''' once. After the nth failure it sleeps n × 500 ms. When all 15 attempts fail, the sleeps
        ''' add up to 500 × (1+…+15) = 60,000 ms, and the method then returns False.
        ''' </summary>
        Public Shared Function TryExecuteIoOperation(ByVal operation As Action) As Boolean
            Dim lngCounter As Integer = 0
            Do While lngCounter < MaxAnzahlVersuche
                Try
                    operation.Invoke()
                    Return True
                Catch ex As IOException
                    If lngCounter = MaxAnzahlVersuche Then
                        Throw
                    Else
                        lngCounter += 1
                        System.Threading.Thread.Sleep(lngCounter * 500)
                    End If
                End Try
            Loop
            Return False
        End Function

		Public Property Name() As String
			Get
				Return mstrName
			End Get
			Set(ByVal Value As String)
				mstrName = Value
			End Set
		End Property

		Public Property FullName() As String
			Get
				Return mstrFullName
			End Get
			Set(ByVal Value As String)
				mstrFullName = Value
			End Set
		End Property
		Public Property TemporaryCopyName() As String
			Get
				Return mstrTempName
			End Get
			Set(ByVal Value As String)
				mstrTempName = Value
			End Set
		End Property
		Public Property SecurityCopyName() As String
			Get
				Return mstrCopyName
			End Get
			Set(ByVal Value As String)
				mstrCopyName = Value
			End Set
		End Property
		Public Property LastWrite() As Date
			Get
				Return mdtLastWrite
			End Get
			Set(ByVal Value As Date)
				mdtLastWrite = Value
			End Set
		End Property
        Public Property Version() As String
            Get
                Return mstrProductVersion
            End Get
            Set(ByVal value As String)
                mstrProductVersion = value
            End Set
		End Property
        Public Property Size() As Long
            Get
                Return mlngSize
            End Get
            Set(ByVal value As Long)
                mlngSize = value
            End Set
		End Property
		Public Property Url() As Uri
			Get
				Return mUrl
			End Get
			Set(ByVal Value As Uri)

				mUrl = Value
			End Set
		End Property
        ''' <summary>
        ''' Returns a new File and leaves this one unchanged. The context directories are joined to
        ''' Name without an added separator, and "/" in Name becomes the platform separator. For
        ''' example, ApplicationDirectory "C:\App\" with Name "bin/a.dll" gives the FullName
        ''' "C:\App\bin\a.dll". The temporary copy goes under UpdateDirectory\Temp and the backup
        ''' under UpdateDirectory\OLD_VERSION.
        ''' </summary>
        Public Function Localize(ByVal pContext As Context) As File
            Dim lFile As New File
            lFile.Name = Me.Name
            lFile.Size = Me.Size
            lFile.Version = Me.Version
            lFile.LastWrite = Me.LastWrite
            lFile.FullName = pContext.ApplicationDirectory & Me.Name.Replace("/", Path.DirectorySeparatorChar)
            lFile.TemporaryCopyName = pContext.UpdateDirectory & "Temp" & Path.DirectorySeparatorChar & Me.Name.Replace("/", Path.DirectorySeparatorChar)
            lFile.SecurityCopyName = pContext.UpdateDirectory & "OLD_VERSION" & Path.DirectorySeparatorChar & Me.Name.Replace("/", Path.DirectorySeparatorChar)
            lFile.Url = GetDownloadURL(Me, pContext)

            If pContext.FileResponseAsZip Then
                ' With zip transport, only the temporary download name gets ".zip". The installed
                ' and backup names stay as listed.
                lFile.TemporaryCopyName &= ".zip"
            End If

            ' GetLastWriteTime returns local time, so listed UTC times are converted here.
            ' Otherwise the exact comparisons in FileState.Get could never match.
            If pContext.FileTimesInUtc Then
                lFile.LastWrite = lFile.LastWrite.ToLocalTime()
            End If

            Return lFile

        End Function

		''' <summary>
		''' Formatiert die Größe in einen String
		''' </summary>
		''' <returns>ein String</returns>
		Public Function SizeText() As String
			' Divides bytes by 1024 and formats with no decimals and with group separators, so
			' 10240 bytes gives "10 kb".
			Return (Format((Size / 1024), "#,##0") & " kb")

		End Function

		''' <summary>
		''' Methode zur Erzeugung der URL für den Download - der Dateiname wird 
		''' mit der Endung .download als Parameter FNAME an die URL angehängt.
		''' </summary>
		''' <param name="pContext">contextobjekt</param>
		''' <returns>ein DownloadURL</returns>
		Private Shared Function GetDownloadURL(ByVal pFile As File, ByVal pContext As Context) As Uri
			' The FNAME parameter is appended to the context URL as-is, with a leading "&" and
			' without escaping. It forms a separate query parameter only if that URL already
			' carries a query string.
			Dim lstrFilename As String = pFile.Name + ".download"
            Dim lstrQuery As String = pContext.Url.ToString + "&FNAME=" + lstrFilename
			Return New Uri(lstrQuery)
		End Function


	End Class


	Public Class FileList
		Inherits List(Of File)

		Friend Sub New()
		End Sub


		''' <summary>
		''' Splits on CR and strips a leading LF, so both CR and CRLF line endings work. Empty lines
		''' are skipped, and an empty response gives an empty list.
		''' </summary>
		Public Shared Function FromString(ByVal pstrResponse As String) As FileList
			Dim lFileList As New FileList
            If pstrResponse.Length > 0 Then
                For Each lFileString As String In pstrResponse.Split(vbCr.ToCharArray)
                    If lFileString.StartsWith(vbLf) Then lFileString = lFileString.Substring(1)
                    If lFileString.Length > 0 Then lFileList.Add(File.FromString(lFileString))
                Next
            End If

			Return lFileList
		End Function

        ''' <summary>
        ''' Sums the byte sizes of the entries; an empty list gives 0.
        ''' </summary>
        Public ReadOnly Property TotalFileSize() As Long
            Get
                Dim lanzahl As Long = 0
                For Each lfile As File In Me
                    lanzahl += lfile.Size
                Next
                Return lanzahl
            End Get
        End Property

		''' <summary>
		''' Builds a new list of localized copies and leaves the unlocalized list unchanged.
		''' </summary>
		Public Function Localize(ByVal pContext As Context) As FileList
			Dim lFilelist As New FileList
			For Each lFile As File In Me
                Dim localizedFile As File = lFile.Localize(pContext)
                If localizedFile IsNot Nothing Then
                    lFilelist.Add(localizedFile)
                End If
            Next

			Return lFilelist
		End Function

		''' <summary>
		''' Each call reads one to three file timestamps per entry through FileState.Get, so results
		''' reflect the disk at the moment of the call.
		''' </summary>
		Public Function [Select](ByVal pState As FileState) As FileList
			Dim lList As New FileList
			For Each lFile As File In Me
				If FileState.Get(lFile).Equals(pState) Then
					lList.Add(lFile)
				End If
			Next
			Return lList
		End Function

		''' <summary>
		''' Keeps every entry whose state is not OK, which means entries that are Obsolete,
		''' Downloaded, Secured or Installed.
		''' </summary>
		Public Function Obsolete() As FileList
			Dim lList As New FileList
			For Each lFile As File In Me
				If Not (FileState.Get(lFile).Equals(FileState.OK)) Then
					lList.Add(lFile)
				End If
			Next
			Return lList
		End Function

		''' <summary>
		''' Matches case-insensitively through ToLower, returns the first match, and returns Nothing
		''' when no entry matches.
		''' </summary>
		Public Function FindName(ByVal pstrName As String) As File
			For Each lFile As File In Me
				If lFile.Name.ToLower.Equals(pstrName.ToLower) Then
					Return lFile
				End If
			Next
			Return Nothing
		End Function
	End Class


	''' <summary>
	''' A closed set of five shared instances with a private constructor. States are compared
	''' through Equals on the internal ID rather than by reference.
	''' </summary>
	Public Class FileState

		Private Sub New(ByVal pintID As Short)
			mintID = pintID
		End Sub

		Public Shared ReadOnly OK As New FileState(0)
		Public Shared ReadOnly Obsolete As New FileState(1)
		Public Shared ReadOnly Downloaded As New FileState(2)
		Public Shared ReadOnly Secured As New FileState(3)
		Public Shared ReadOnly Installed As New FileState(4)

		Private mintID As Short

		''' <summary>
		''' Also accepts a File and compares against that file's current state, so
		''' FileState.OK.Equals(file) tests the file directly.
		''' </summary>
		Public Overloads Overrides Function Equals(ByVal obj As Object) As Boolean


			If TypeOf obj Is FileState Then
				Return (mintID = (CType(obj, FileState)).mintID)
			ElseIf TypeOf obj Is File Then
				Return (mintID = [Get](CType(obj, File)).mintID)
			Else
				Return False
			End If
		End Function


		Public Overrides Function ToString() As String
			Return Me.GetType.FullName
		End Function


		''' <summary>
		''' If the installed file is older than the listed time, it still needs the update: Secured
		''' if the backup has exactly the listed time, Downloaded if the temporary copy does,
		''' otherwise Obsolete. For a missing file, GetLastWriteTime returns a fixed early time, so
		''' a missing installed file counts as older. If the installed file is not older, the result
		''' is Installed while the temporary copy still carries the listed time, otherwise OK. All
		''' matches are exact, to the tick.
		''' </summary>
		Public Shared Function [Get](ByVal pFile As File) As FileState
            If IO.File.GetLastWriteTime(pFile.FullName) < pFile.LastWrite Then

                If IO.File.GetLastWriteTime(pFile.SecurityCopyName) = pFile.LastWrite Then
                    Return FileState.Secured
                ElseIf IO.File.GetLastWriteTime(pFile.TemporaryCopyName) = pFile.LastWrite Then
                    Return FileState.Downloaded
                Else
                    Return FileState.Obsolete
                End If
            ElseIf IO.File.GetLastWriteTime(pFile.TemporaryCopyName) = pFile.LastWrite Then
                Return FileState.Installed
            Else
                Return FileState.OK
            End If
		End Function
	End Class
End Namespace
