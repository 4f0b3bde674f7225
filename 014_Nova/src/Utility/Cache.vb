' Persists one object to a file with BinaryFormatter and uses file dates to decide whether that
' file is still current. The file name is Path plus Name, an underscore, the LCID of CultureInfo
' or of the current UI culture, and ".obj", so each name and culture gets its own file. Expired
' compares the file's write time with every Dependency, and each Cache starts with the executing
' assembly's file as one of them. Callers check Expired, then either Load, or set Object and Save;
' LoadDirty resolves types through DirtyBinder.
Imports System.IO
Imports System.Globalization
Imports System.Reflection
Imports System.Threading
Imports System.Runtime.Serialization.Formatters.Binary

Namespace Utility
	Public Class Cache
		Private mObject As Object
		Private mDependencies As Dependencies
		Private mbEnabled As Boolean = True
		''' <summary>
		''' Defaults to the directory named in the Temp environment variable.
		''' </summary>
		Private mstrPath As String = Tools.AddDirSep(System.Environment.GetEnvironmentVariable("Temp"))
		Private mstrName As String = ""
		Private mLCID As CultureInfo

		Public Sub New()
			Me.New("")
		End Sub

		Public Sub New(ByVal pstrName As String)
			mstrName = pstrName
			mDependencies = New Dependencies
			' Every cache depends on the executing assembly file, so a newer assembly file expires
			' it regardless of other dependencies.
			mDependencies.Add(New FileDependency(Assembly.GetExecutingAssembly().Location))
		End Sub

		Public Sub New(ByVal pstrName As String, ByVal pstrFileName As String)
			Me.New(pstrName)
			mDependencies.Add(New FileDependency(pstrFileName))
		End Sub

		Public Sub New(ByVal pstrName As String, ByVal pDate As Date)
			Me.New(pstrName)
			mDependencies.Add(New Dependency(pDate))
		End Sub

		Public ReadOnly Property Dependencies() As Dependencies
			Get
				Return mDependencies
			End Get
		End Property

		Public Property [Object]() As Object
			Get
				Return mObject
			End Get
			Set(ByVal Value As Object)
				mObject = Value
			End Set
		End Property

		Public Property Name() As String
			Get
				Return mstrName
			End Get
			Set(ByVal Value As String)
				mstrName = Value
			End Set
		End Property

		Public Property Path() As String
			Get
				Return mstrPath
			End Get
			Set(ByVal Value As String)
				mstrPath = Value
			End Set
		End Property

		Public Property Enabled() As Boolean
			Get
				Return mbEnabled
			End Get
			Set(ByVal Value As Boolean)
				mbEnabled = Value
			End Set
		End Property

		Public ReadOnly Property Expired() As Boolean
			Get
				Dim strCacheFileName As String = GetCacheFileName()

				' A disabled cache always reports expired, so callers rebuild instead of loading.
				If mbEnabled = False Then Return True
				If File.Exists(strCacheFileName) = False Then Return True

				Dim cacheDate As Date = File.GetLastWriteTime(strCacheFileName)
				Dim d As Dependency
				For Each d In mDependencies
					' Any dependency newer than the cache file expires it; for example, a
					' dependency dated 10:00 against a cache file written at 9:00 returns True.
					If d.Date > cacheDate Then Return True
				Next
				Return False
			End Get
		End Property

		Private Shared Function QuickLoad(ByVal pstrFileName As String) As Object
			Dim sr As StreamReader
			Try
				sr = New StreamReader(pstrFileName)
				Dim bf As New BinaryFormatter
				Return bf.Deserialize(sr.BaseStream)
			Catch e As Exception
				Throw
			Finally
				If sr IsNot Nothing Then sr.Close()
			End Try
		End Function

		Private Shared Function QuickLoadDirty(ByVal pstrFileName As String) As Object
			Dim sr As StreamReader
			Try
				sr = New StreamReader(pstrFileName)
				Dim bf As New BinaryFormatter
				bf.Binder = New DirtyBinder
				Return bf.Deserialize(sr.BaseStream)
			Catch e As Exception
				Throw
			Finally
				If sr IsNot Nothing Then sr.Close()
			End Try
		End Function

		Private Shared Sub QuickSave(ByRef pobj As Object, ByVal pstrFileName As String)
			Dim strPath As String = System.IO.Path.GetDirectoryName(pstrFileName)
			Dim WS As StreamWriter
			Dim bf As New BinaryFormatter
			Try
				' Creates a missing cache directory so that Save works on a fresh Path.
				If Not Directory.Exists(strPath) Then Directory.CreateDirectory(strPath)

				WS = New StreamWriter(pstrFileName)
				With WS
					bf.Serialize(.BaseStream, pobj)
					.Flush()
				End With
			Catch e As Exception
				Throw e
			Finally
				If WS IsNot Nothing Then WS.Close()
			End Try
		End Sub


		Public Overridable Sub Save()
			QuickSave(mObject, GetCacheFileName())
		End Sub

		Public Overridable Sub Load()
			mObject = QuickLoad(GetCacheFileName())
		End Sub

		Public Sub LoadDirty()
			mObject = QuickLoadDirty(GetCacheFileName())

		End Sub

		Private Function GetCacheFileName() As String
			' Path is concatenated directly, so it must end with a directory separator; for
			' example, Name "menu" under a culture with LCID 1031 gives Path & "menu_1031.obj".
			Dim s As String = Path
			s &= mstrName & "_"
			If mLCID Is Nothing Then
				s &= Thread.CurrentThread.CurrentUICulture.LCID
			Else
				s &= mLCID.LCID
			End If
			s &= ".obj"
			Return s
		End Function

		Public Property CultureInfo() As CultureInfo
			Get
				Return mLCID
			End Get
			Set(ByVal pLCID As CultureInfo)
				mLCID = pLCID
			End Set
		End Property
	End Class

	Public Class Dependencies
		Inherits ArrayList
		''' <summary>
		''' Typed overloads over ArrayList; Expired enumerates the entries as Dependency.
		''' </summary>
		Public Overloads Sub Remove(ByVal pDependency As Dependency)
			MyBase.Remove(pDependency)
		End Sub

		Public Overloads Function Add(ByVal pDependency As Dependency) As Integer
			Return MyBase.Add(pDependency)
		End Function

		Public Overloads Sub Insert(ByVal index As Integer, ByVal pDependency As Dependency)
			MyBase.Insert(index, pDependency)
		End Sub
	End Class

	Public Class Dependency
		Private mDate As Date

		Public Sub New(ByVal pDate As Date)
			mDate = pDate
		End Sub

		Public ReadOnly Property [Date]() As Date
			Get
				Return mDate
			End Get
		End Property
	End Class

	Public Class FileDependency
		Inherits Dependency
		Private mFile As FileInfo

		Public Sub New(ByVal pstrFileName As String)
			Me.New(New FileInfo(pstrFileName))
		End Sub

		Public Sub New(ByVal pFile As FileInfo)
			' The file's write time is read once here, so later edits to the file are not seen by
			' an existing FileDependency.
			MyBase.new(pFile.LastWriteTime)
			mFile = pFile
		End Sub

		Public ReadOnly Property File() As FileInfo
			Get
				Return mFile
			End Get
		End Property
	End Class

	Public Class DirtyBinder
		Inherits System.Runtime.Serialization.SerializationBinder

		''' <summary>
		''' Wichtig: Assembly suche wird unterdrückt. Es wird immer in der Assembly gesucht, von der die aktuelle Assembly geladen wurde
		''' </summary>
		''' <param name="assemblyName"></param>
		''' <param name="typeName"></param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Overrides Function BindToType(ByVal assemblyName As String, ByVal typeName As String) As Type
			' Only the simple assembly name before the first comma is kept, so the version,
			' culture and key recorded in the stream are ignored and the type is taken from
			' whichever assembly of that name loads.
			Dim ass As System.Reflection.Assembly = System.Reflection.Assembly.Load(assemblyName.Split(",".ToCharArray())(0))
			Return Type.GetType(typeName & ", " & ass.FullName)
		End Function
	End Class
End Namespace
