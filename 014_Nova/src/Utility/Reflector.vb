' Wraps one Type and answers reflection questions about it: its ancestors, interfaces, namespace
' siblings, enum values, and whether it matches another type's methods and properties by name and
' parameter types. Searches for subclasses and implementers scan every type in every assembly
' loaded in the current AppDomain. A private Parser raises an event for each of those types, and a
' Collector asks its Decide handler whether to keep it. The Reflector supplies that decision by
' comparing each candidate with its wrapped type. Shared helpers find the entry assembly or a
' substitute, read its file version, resolve type names across loaded assemblies and inspect the
' call stack.
Imports System.Data
Imports System.Reflection
Imports System.Collections

Namespace Utility

#Region "Class Reflector"
	Public Class Reflector

#Region "Datenmember"

		''' <summary>
		''' Set once by the constructor; nearly every member dereferences it, so those members need
		''' a real type here.
		''' </summary>
		Private mType As Type

#End Region

#Region "Konstruktor"

		Public Sub New(ByVal pType As Type)
			mType = pType
		End Sub

#End Region

#Region "Properties"

		Public ReadOnly Property [Type]() As Type
			Get
				Return mType
			End Get
		End Property
		''' <summary>
		''' Climbs BaseType and stops at the last type before Object, so for C : B : A the result is
		''' A. Int32 gives ValueType, and Object or an interface returns itself because its BaseType
		''' is Nothing.
		''' </summary>
		Public ReadOnly Property Base() As Type
			Get
				Dim oType As Type = mType
				Do
					If oType.BaseType Is Nothing Then
						Exit Do
					Else
						If oType.BaseType Is GetType(Object) Then
							Exit Do
						Else
							oType = oType.BaseType
						End If
					End If
				Loop
				Return oType
			End Get
		End Property
		''' <summary>
		''' Searches only the modules of the assembly containing this code, so a type from any other
		''' assembly yields Nothing.
		''' </summary>
		Public ReadOnly Property [Module]() As [Module]
			Get
				Dim assemblyModules() As [Module] = Assembly.GetExecutingAssembly.GetModules
				For Each assemblyModule As [Module] In assemblyModules
					For Each moduleType As Type In assemblyModule.GetTypes
						If moduleType Is mType Then
							Return assemblyModule
						End If
					Next
				Next
				Return Nothing
			End Get
		End Property
		Public ReadOnly Property Path() As String()
			Get
				' Splits the full name at each dot, so Nova.Utility.Reflector gives three
				' segments; a nested type keeps its '+' inside the last segment.
				Return mType.FullName.Split(".")
			End Get
		End Property
		''' <summary>
		''' Default indexer, so r(GetType(IFoo)) works, as Surrogate uses it; GetInterfaces includes
		''' inherited interfaces and the match is exact type equality.
		''' </summary>
		Default Public ReadOnly Property [Implements](ByVal pInterface As Type) As Boolean
			Get
				For Each oInterface As Type In mType.GetInterfaces
					If oInterface.Equals(pInterface) Then
						Return True
					End If
				Next
				Return False
			End Get
		End Property
		''' <summary>
		''' Strict subclass test: a type does not extend itself, and implementing an interface does
		''' not count.
		''' </summary>
		Public ReadOnly Property Extends(ByVal pType As Type) As Boolean
			Get
				Return mType.IsSubclassOf(pType)
			End Get
		End Property
		Public ReadOnly Property ExtendedBy(ByVal pType As Type) As Boolean
			Get
				Return pType.IsSubclassOf(mType)
			End Get
		End Property
		''' <summary>
		''' Returns the nearest ancestor, starting at the direct base and never the type itself,
		''' that implements ISerializationSurrogate. Object and direct subclasses of Object get
		''' Nothing without a walk.
		''' </summary>
		Public ReadOnly Property Surrogate() As Type
			Get
				Dim ISS As Type = GetType(System.Runtime.Serialization.ISerializationSurrogate)
				Dim Top As Type = GetType(Object)
				If mType Is Top Then
					Return Nothing
				ElseIf mType.BaseType Is Top Then
					Return Nothing
				Else
					For Each pType As Type In Trace()
						If (New Reflector(pType))(ISS) Then
							Return pType
						End If
					Next
					Return Nothing
				End If
			End Get
		End Property
		Public ReadOnly Property IsSurrogated() As Boolean
			Get
				Return (Not Surrogate Is Nothing)
			End Get
		End Property
		Public ReadOnly Property IsEnum() As Boolean
			Get
				' An enum type derives from System.Enum, but System.Enum itself does not, so it
				' gives False.
				Return Me.Extends(GetType([Enum]))
			End Get
		End Property
		Public ReadOnly Property IsInterface() As Boolean
			Get
				Return mType.IsInterface
			End Get
		End Property
		Public ReadOnly Property IsClass() As Boolean
			Get
				Return mType.IsClass
			End Get
		End Property

#End Region

#Region "Ermittelung nach Beziehung"

		''' <summary>
		''' Keeps every loaded type that strictly derives from the wrapped type, using DecideExtends
		''' as the filter.
		''' </summary>
		Public Function Extensions() As ArrayList
			Dim oCollector As Collector = New Collector
			AddHandler oCollector.Decide, AddressOf DecideExtends
			oCollector.Find()
			RemoveHandler oCollector.Decide, AddressOf DecideExtends
			Return oCollector.Result
		End Function
		''' <summary>
		''' Keeps every loaded type whose interface list contains the wrapped type; for a wrapped
		''' class the list is empty, since GetInterfaces returns only interfaces.
		''' </summary>
		Public Function Implementations() As ArrayList
			Dim oCollector As Collector = New Collector
			AddHandler oCollector.Decide, AddressOf DecideImplements
			oCollector.Find()
			RemoveHandler oCollector.Decide, AddressOf DecideImplements
			Return oCollector.Result
		End Function

#End Region

#Region "Ermittelung nach Position"

		''' <summary>
		''' Lists ancestors from the direct base up to and including Object, so C : B gives [B,
		''' Object]. An interface or Object gives an empty list, because the first BaseType is
		''' already Nothing.
		''' </summary>
		Public Function Trace() As ArrayList
			Dim pType As Type = mType
			Dim oResult As ArrayList = New ArrayList
			Do
				pType = pType.BaseType
				If pType Is Nothing Then
					Exit Do
				Else
					oResult.Add(pType)
				End If
			Loop While Not pType.Equals(GetType(Object))
			Return oResult
		End Function
		''' <summary>
		''' Takes types from the wrapped type's module with an equal namespace, the type itself and
		''' nested types included.
		''' </summary>
		Public Function Sisters() As ArrayList
			Dim oResult As ArrayList = New ArrayList
			For Each pType As Type In mType.Module.GetTypes
				If mType.[Namespace].Equals(pType.[Namespace]) Then
					oResult.Add(pType)
				End If
			Next
			Return oResult
		End Function
		''' <summary>
		''' Matches the fragment case-insensitively anywhere in the full name, namespace included.
		''' For a type in Nova.Utility, the fragment "utility" therefore returns the first sister in
		''' GetTypes order.
		''' </summary>
		Public Function Sisters(ByVal pstrNameFragment As String) As Type
			pstrNameFragment = pstrNameFragment.ToUpper
			For Each pType As Type In mType.Module.GetTypes
				If mType.[Namespace].Equals(pType.[Namespace]) Then
					If pType.FullName.ToUpper.IndexOf(pstrNameFragment) > -1 Then
						Return pType
					End If
				End If
			Next
			Return Nothing
		End Function

#End Region

#Region "Spezialfall: ENUM"

		''' <summary>
		''' GetNames and GetValues list members in the same order, so the running position pairs
		''' each upper-cased name with its value. Names that differ only in case collide, and
		''' Hashtable.Add throws.
		''' </summary>
		Public Function Enumerate() As Hashtable
			If Not IsEnum Then
				Return Nothing
			End If
			Dim iPosition As Integer
			Dim oResult As Hashtable = New Hashtable
			For Each strKey As String In [Enum].GetNames(mType)
				oResult.Add(strKey.ToUpper, CInt([Enum].GetValues(mType).GetValue(iPosition)))
				iPosition += 1
			Next
			Return oResult
		End Function

#End Region

#Region "Spezialfall: Schnittstellen"

		''' <summary>
		''' Structural match: true when the wrapped type has, by name, every public method and
		''' property of pType with the same parameter types; return and property types are not
		''' compared.
		''' </summary>
		Public Function EqualsInterface(ByVal pType As Type) As Boolean
			If Not EqualsMethods(pType) Then
				Return False
			End If
			If Not EqualsProperties(pType) Then
				Return False
			End If
			Return True
		End Function

#End Region

#Region "Methoden"

		''' <summary>
		''' Expects at most one public method per name on the wrapped type, since GetMethod(name)
		''' raises AmbiguousMatchException otherwise. For an interface, pType.GetMethods also lists
		''' property accessors such as get_X.
		''' </summary>
		Public Function EqualsMethods(ByVal pType As Type) As Boolean
			For Each pMethod As MethodInfo In pType.GetMethods
				Dim iCount As Integer = 0
				Dim oMethod As MethodInfo = mType.GetMethod(pMethod.Name)
				If oMethod Is Nothing Then
					Return False
				End If
				If oMethod.GetParameters.Length <> pMethod.GetParameters.Length Then
					Return False
				End If
				For Each pParamInfo As ParameterInfo In pMethod.GetParameters
					If Not oMethod.GetParameters(iCount).ParameterType.Equals(pParamInfo.ParameterType) Then
						Return False
					End If
					iCount += 1
				Next
			Next
			Return True
		End Function
		''' <summary>
		''' Indexed properties must agree in the count and order of their index parameter types;
		''' accessors and property type are ignored.
		''' </summary>
		Public Function EqualsProperties(ByVal pType As Type) As Boolean
			For Each pPropertyInfo As PropertyInfo In pType.GetProperties
				Dim iCount As Integer = 0
				Dim oProperty As PropertyInfo = mType.GetProperty(pPropertyInfo.Name)
				If oProperty Is Nothing Then
					Return False
				End If
				If oProperty.GetIndexParameters.Length <> pPropertyInfo.GetIndexParameters.Length Then
					Return False
				End If
				For Each pParamInfo As ParameterInfo In pPropertyInfo.GetIndexParameters
					If Not oProperty.GetIndexParameters(iCount).ParameterType.Equals(pParamInfo.ParameterType) Then
						Return False
					End If
					iCount += 1
				Next
			Next
			Return True
		End Function

#End Region

#Region "Handler: Decider"

		''' <summary>
		''' Decide handler for Extensions; it accepts strict subclasses of the wrapped type.
		''' </summary>
		Private Sub DecideExtends(ByVal pType As Type, ByRef pOK As Boolean)
			pOK = ExtendedBy(pType)
		End Sub
		''' <summary>
		''' Decide handler for Implementations; it accepts candidates whose full interface list,
		''' inherited ones included, contains the wrapped type.
		''' </summary>
		Private Sub DecideImplements(ByVal pType As Type, ByRef pOK As Boolean)
			pOK = Array.IndexOf(pType.GetInterfaces, mType) > -1
		End Sub

#End Region

#Region "Shared: Domain"

		Public Shared Function Assemblies() As [Assembly]()
			Return AppDomain.CurrentDomain.GetAssemblies
		End Function
		''' <summary>
		''' With no modules collected, the upper bound Count - 1 is -1, which creates an empty
		''' array.
		''' </summary>
		Public Shared Function Modules() As [Module]()
			Dim oList As ArrayList = New ArrayList
			For Each oAssembly As [Assembly] In Assemblies()
				oList.AddRange(oAssembly.GetModules)
			Next
			Dim oResult(oList.Count - 1) As [Module]
			oList.CopyTo(oResult)
			Return oResult
		End Function
		Public Shared Function Main() As [Assembly]
			Dim oResult As [Assembly] = Assembly.GetEntryAssembly
			Dim iCount As Integer
			Dim iResult As Integer
			If oResult Is Nothing Then
				For Each oAssembly As [Assembly] In Reflector.Assemblies()
					If Not IsTempAssembly(oAssembly) Then
						iCount = oAssembly.GetReferencedAssemblies.Length
						If iCount > iResult Then
							iResult = iCount
							oResult = oAssembly
						End If
					End If
				Next
			End If
			Return oResult
		End Function

#End Region

#Region "Shared: File"

		Public Shared Function Version() As FileVersionInfo
			Return Version(Main)
		End Function
		Public Shared Function Version(ByVal pAssembly As [Assembly]) As FileVersionInfo
			' CodeBase is a URI, so LocalPath turns it into a file path for reading the version
			' resource.
			Dim sURI As Uri = New Uri(pAssembly.CodeBase)
			Return FileVersionInfo.GetVersionInfo(sURI.LocalPath)
		End Function

#End Region

#Region "Shared: StackFrame"

		Public Shared Function CurrentMethod() As MethodBase
			Dim oStackTrace As StackTrace = New StackTrace(False)
			If oStackTrace.FrameCount < 1 Then
				Return Nothing
			Else
				' Frame 0 is CurrentMethod itself, so frame 1 is the method that called it.
				Return oStackTrace.GetFrame(1).GetMethod
			End If
		End Function
		Public Shared Function CallingMethod() As MethodBase
			Dim oStackTrace As StackTrace = New StackTrace(False)
			If oStackTrace.FrameCount < 3 Then
				Return Nothing
			Else
				' Frame 2 is the caller of the method that invoked CallingMethod.
				Return oStackTrace.GetFrame(2).GetMethod
			End If
		End Function

#End Region

#Region "Shared: Assembly Class"

		Public Shared Function IsTempAssembly(ByVal pAssembly As [Assembly]) As Boolean
			Dim oName As AssemblyName = pAssembly.GetName
			Dim oVersion As New System.Version(0, 0, 0, 0)
			Return oName.Version.Equals(oVersion)
		End Function
		''' <summary>
		''' The name must be a full type name; each loaded assembly is asked in turn, and the first
		''' non-Nothing result wins.
		''' </summary>
		Public Shared Function TranslateType(ByVal pstrTypeName As String) As Type
			Dim oCode As Type
			For Each pAssembly As [Assembly] In Reflector.Assemblies
				oCode = pAssembly.GetType(pstrTypeName)
				If Not oCode Is Nothing Then Return oCode
			Next
			Return Nothing
		End Function

#End Region

#Region "Class Collector"

		''' <summary>
		''' Filters the type stream of a Parser through its Decide event, which the owning Reflector
		''' handles.
		''' </summary>
		Private Class Collector

#Region "Events"

			''' <summary>Ruft ab, ob der Type in die Ionenquelle aufgenommen werden soll</summary>
			Public Event Decide As OnDecideDelegate

#End Region

#Region "Datenmember"

			''' <summary>
			''' Recreated by each Find, so results never carry over between searches.
			''' </summary>
			Private mResult As ArrayList

#End Region

#Region "Methoden"

			''' <summary>
			''' pOK is ByRef so the handler can pass its verdict back to the raiser.
			''' </summary>
			Public Delegate Sub OnDecideDelegate(ByVal pType As Type, ByRef pOK As Boolean)

#End Region

#Region "Methoden"

			Public Sub Find()
				mResult = New ArrayList
				Dim oParser As New Parser
				AddHandler oParser.Type, AddressOf OnType
				oParser.Execute()
				RemoveHandler oParser.Type, AddressOf OnType
			End Sub

#End Region

#Region "Properties"

			Public ReadOnly Property Result() As ArrayList
				Get
					' Hands out a shallow copy, so callers cannot change the collected list.
					Return CType(mResult.Clone, ArrayList)
				End Get
			End Property

#End Region

#Region "Member: Handler"

			''' <summary>
			''' bOK starts False, so a type is kept only if a handler sets it; with several
			''' handlers, the last one decides.
			''' </summary>
			Private Sub OnType(ByVal pType As Type)
				Dim bOK As Boolean
				RaiseEvent Decide(pType, bOK)
				If bOK Then
					mResult.Add(pType)
				End If
			End Sub

#End Region

		End Class

#End Region

#Region "Class Parser"

		''' <summary>Zerlegt ein Ionenquelle in seine Typen</summary>
		Private Class Parser

#Region "Events"

			''' <summary>Wird für jeden Typen ausgelöst, der in der angegebenen Ionenquelle enthalten ist</summary>
			Public Event [Type] As OnTypeDelegate

#End Region

#Region "Methoden"

			Public Delegate Sub OnTypeDelegate(ByVal pType As System.Type)

#End Region

#Region "Methoden: Execute"

			''' <summary>Zerlegt alle Ionenquellen der Applikation in deren enthaltene Typen</summary>
			Public Sub Execute()
				' Assemblies, then modules, then types: the overloads chain in that order and
				' raise Type once per type.
				For Each pAssembly As [Assembly] In Reflector.Assemblies
					Execute(pAssembly)
				Next
			End Sub

			''' <summary>Zerlegt eine bestimmte Ionenquelle in deren enthaltene Typen</summary>
			''' <param name="pAssembly">The Ionenquelle that has to be resolved.</param>
			Public Sub Execute(ByVal pAssembly As [Assembly])
				For Each pModule As [Module] In pAssembly.GetModules
					Execute(pModule)
				Next
			End Sub

			''' <summary>Zerlegt ein bestimmtes Modul in deren enthaltene Typen</summary>
			''' <param name="pModule">The Module that has to be resolved.</param>
			Public Sub Execute(ByVal pModule As [Module])
				' Any exception, such as ReflectionTypeLoadException for a module with unloadable
				' types, propagates unchanged and ends the whole search.
				Try
					For Each pType As System.Type In pModule.GetTypes
						RaiseEvent [Type](pType)
					Next
				Catch err As Reflection.ReflectionTypeLoadException
					Throw
				Catch err As Exception
					Throw
				End Try
			End Sub

#End Region

		End Class

#End Region

	End Class
#End Region

End Namespace
