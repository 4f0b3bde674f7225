' Wraps one Type and answers reflection questions about it: its base chain, interfaces, structural
' likeness to another type and, for enums, a name-to-value table. Extensions and Implementations
' search every loaded type. The private Parser walks each assembly of the current AppDomain, then
' its modules and types, raising Type for each. Collector relays each type to Reflector through
' Decide and keeps those accepted. Shared members find assemblies, an entry assembly, file
' versions and methods on the call stack.
Imports System.Reflection

Namespace Utility

Public Class Reflector
#Region " Member "
   Private mType As Type
#End Region

#Region " Implementation Detail "
#Region " Construction "
	Public Sub New(ByVal pType As Type)
		mType = pType
	End Sub
#End Region
#End Region

#Region " Parser Detail "
#Region " Parser "
   Public ReadOnly Property [Type]() As Type
		Get
			Return mType
		End Get
	End Property

	''' <summary>
	''' Climbs until the parent is Object or Nothing. For C : B : A it returns A; for Object or an
	''' interface it returns the type itself.
	''' </summary>
	Public ReadOnly Property Base() As Type
		Get
			Dim xtmp As Type = mType
			Do While Not xtmp.BaseType Is Nothing
				If xtmp.BaseType Is GetType(Object) Then
					Exit Do
				End If
				xtmp = xtmp.BaseType
			Loop
			Return xtmp
		End Get
	End Property

   ''' <summary>
   ''' Searches only the executing assembly's modules, so a type defined elsewhere gives Nothing.
   ''' </summary>
   Public ReadOnly Property [Module]() As Reflection.Module
    Get
      For Each xarray As Reflection.Module In Assembly.GetExecutingAssembly.GetModules
        For Each xType As Type In xarray.GetTypes
          If xType Is mType Then Return xarray
        Next
      Next
      Return Nothing
    End Get
  End Property

	''' <summary>
	''' Splits FullName on dots: Nova.ApplicationUpdate.Utility.Reflector gives four parts.
	''' </summary>
	Public ReadOnly Property Path() As String()
		Get
			Dim xAry(0) As Char : xAry(0) = Char.Parse(".")
			Return mType.FullName.Split(xAry)
		End Get
	End Property

	''' <summary>
	''' Default property, so reflector(GetType(IFoo)) works; GetInterfaces includes inherited
	''' interfaces and the match is exact Type equality.
	''' </summary>
	Default Public ReadOnly Property [Implements](ByVal pInterface As Type) As Boolean
		Get
			For Each xItem As Type In mType.GetInterfaces
				If xItem.Equals(pInterface) Then Return True
			Next
			Return False
		End Get
	End Property

   ''' <summary>
   ''' IsSubclassOf is strict: a type never extends itself.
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
	''' Returns the nearest base type in Trace order that implements ISerializationSurrogate; mType
	''' itself is not considered. Because inherited interfaces count, if A implements it and C : B :
	''' A, the result is B.
	''' </summary>
	Public ReadOnly Property Surrogate() As Type
		Get
			Dim xIntf As Type = GetType(System.Runtime.Serialization.ISerializationSurrogate)
			If mType Is GetType(Object) Then Return Nothing
			If mType.BaseType Is GetType(Object) Then Return Nothing
			For Each xType As Type In Trace()
				Dim xReflector As New Reflector(xtype)
				If xReflector.Implements(xIntf) Then
					Return xType
				End If
			Next
			Return Nothing
		End Get
	End Property

	Public ReadOnly Property IsSurrogated() As Boolean
		Get
			Return Not Surrogate Is Nothing
		End Get
	End Property

	''' <summary>
	''' True for enum types but not for System.Enum itself.
	''' </summary>
	Public ReadOnly Property IsEnum() As Boolean
		Get
			Return Extends(GetType(System.Enum))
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

	''' <summary>
	''' The handler must be attached before Find because Decide is raised during Find; with no
	''' handler the flag stays False and nothing is collected.
	''' </summary>
	Public Function Extensions() As ArrayList
		Dim xCollect As New Collector
    AddHandler xCollect.Decide, AddressOf DecideExtends
    xCollect.Find()
    RemoveHandler xCollect.Decide, AddressOf DecideExtends
    Return xCollect.Result
  End Function

	''' <summary>
	''' Accepts types whose interface list contains mType, so this yields results only when mType is
	''' an interface.
	''' </summary>
	Public Function Implementations() As ArrayList
		Dim xCollect As New Collector
    AddHandler xCollect.Decide, AddressOf DecideImplements
    xCollect.Find()
    RemoveHandler xCollect.Decide, AddressOf DecideImplements
    Return xCollect.Result
  End Function

	''' <summary>
	''' Lists base types nearest first, ending with Object: C : B : A gives B, A, Object. Object and
	''' interfaces give an empty list.
	''' </summary>
	Public Function Trace() As ArrayList
		Dim xType As Type = mType
		Dim xAry As New ArrayList
    Do
      xType = xType.BaseType
      If xType Is Nothing Then Exit Do
      xAry.Add(xType)
    Loop While Not xType.Equals(GetType(Object))
    Return xAry
  End Function

	''' <summary>
	''' Includes mType itself, since it shares its own namespace.
	''' </summary>
	Public Function Sisters() As ArrayList
		Dim xType As Type, xAry As New ArrayList
		For Each xType In mType.Module.GetTypes
			If mType.Namespace.Equals(xtype.Namespace) Then
				xAry.Add(xType)
			End If
		Next
		Return xAry
	End Function

	''' <summary>
	''' Case-insensitive substring match on FullName; the first hit in GetTypes order wins.
	''' </summary>
	Public Function Sisters(ByVal pstrNameFragment As String) As Type
		Dim xType As Type
		pstrNameFragment = pstrNameFragment.ToUpper()
		For Each xType In mType.Module.GetTypes
			If mType.Namespace.Equals(xtype.Namespace) Then
				If xType.FullName.ToUpper.IndexOf(pstrNameFragment) > -1 Then
					Return xType
				End If
			End If
		Next
		Return Nothing
	End Function

	''' <summary>
	''' Pairs names and values by index, because GetNames and GetValues both list members in the
	''' same order. Two names differing only in case would make Hashtable.Add throw.
	''' </summary>
	Public Function Enumerate() As Hashtable
		If Not IsEnum Then Return Nothing
		Dim xKeys() As String
		Dim xKey As String
		Dim xHash As New Hashtable
		Dim xIdx As Integer
		xKeys = System.Enum.GetNames(mType)
		For Each xKey In xKeys
			xHash.Add(xKey.ToUpper, CInt(System.Enum.GetValues(mType).GetValue(xIdx)))
			xidx += 1
		Next
		Return xHash
	End Function

	''' <summary>
	''' One-directional check: every public method and property of pType must exist on mType by name
	''' with the same parameter types. Return types are not compared.
	''' </summary>
	Public Function EqualsInterface(ByVal pType As Type) As Boolean
		If Not EqualsMethods(pType) Then Return False
		If Not EqualsProperties(pType) Then Return False
		Return True
	End Function

	''' <summary>
	''' GetMethods includes members inherited from Object, which every class also has; parameters
	''' are compared position by position.
	''' </summary>
	Public Function EqualsMethods(ByVal pType As Type) As Boolean
		Dim xMthd As Reflection.MethodInfo
		Dim xThis As Reflection.MethodInfo
		Dim xParm As Reflection.ParameterInfo
		Dim xIdx As Integer
		For Each xMthd In pType.GetMethods
			xIdx = 0
			xThis = mType.GetMethod(xMthd.Name)
			If xThis Is Nothing Then Return False
			If Not (xThis.GetParameters.Length = xMthd.GetParameters.Length) Then Return False
			For Each xParm In xMthd.GetParameters
				If Not xThis.GetParameters(xIdx).ParameterType.Equals(xParm.ParameterType) Then Return False
				xidx += 1
			Next
		Next
		Return True
	End Function

	Public Function EqualsProperties(ByVal pType As Type) As Boolean
		Dim xProp As Reflection.PropertyInfo
		Dim xThis As Reflection.PropertyInfo
		Dim xParm As Reflection.ParameterInfo
		Dim xIdx As Integer
		For Each xProp In pType.GetProperties
			xIdx = 0
			xThis = mType.GetProperty(xProp.Name)
			If xThis Is Nothing Then Return False
			If Not (xThis.GetIndexParameters.Length = xProp.GetIndexParameters.Length) Then Return False
			For Each xParm In xProp.GetIndexParameters
				If Not xThis.GetIndexParameters(xIdx).ParameterType.Equals(xParm.ParameterType) Then Return False
				xidx += 1
			Next
		Next
		Return True
	End Function
#End Region

#Region " Collector "
	Private Sub DecideExtends(ByVal pType As Type, ByRef pOK As Boolean)
    pOK = ExtendedBy(pType)
  End Sub

	Private Sub DecideImplements(ByVal pType As Type, ByRef pOK As Boolean)
    pOK = Array.IndexOf(pType.GetInterfaces, mType) > -1
  End Sub
#End Region
#End Region

#Region " Class Detail "
	''' <summary>
	''' Keeps the types accepted by its Decide listener during one Find; each Find starts a fresh
	''' list.
	''' </summary>
	Private Class Collector
#Region " Construction "
		Public Sub New()
			MyBase.New()
		End Sub
#End Region

#Region " Member "
		Private mResult As ArrayList
#End Region

#Region " Interface "
    Public Delegate Sub OnDecideDelegate(ByVal pType As Type, ByRef pOK As Boolean)
    Public Event Decide As OnDecideDelegate

		Public Sub Find()
			mResult = New ArrayList
			Dim xParse As New Parser
			AddHandler xParse.Type, AddressOf OnType
			xParse.Execute()
			RemoveHandler xParse.Type, AddressOf OnType
		End Sub

    ''' <summary>
    ''' Returns a shallow copy, so callers cannot change the collected list.
    ''' </summary>
    Public ReadOnly Property Result As ArrayList
			Get
				Return mResult.Clone
			End Get
		End Property
#End Region

#Region " Events "
		Private Sub OnType(ByVal pType As Type)
			Dim xOK As Boolean
			RaiseEvent Decide(pType, xOK)
			If xOK Then mResult.Add(pType)
		End Sub
#End Region
	End Class
#End Region

#Region " Parser Class "
	Private Class Parser
#Region " Construction "
		Public Sub New()
			MyBase.New()
		End Sub
#End Region
    Public Delegate Sub OnTypeDelegate(ByVal pType As Type)
    Public Event Type As OnTypeDelegate
		Public Sub Execute()
      For Each xAssembly As Assembly In Assemblies()
        Execute(xAssembly)
      Next
    End Sub
		Public Sub Execute(ByVal pAssembly As Assembly)
			For Each xModule As Reflection.Module In pAssembly.GetModules
				Execute(xModule)
			Next
    End Sub
		''' <summary>
		''' An exception from GetTypes propagates to the caller and ends the whole walk.
		''' </summary>
		Public Sub Execute(ByVal pModule As Reflection.Module)
			Dim xType As Type
			Try
				For Each xType In pModule.GetTypes
          RaiseEvent Type(xType)
        Next
      Catch ex As System.Reflection.ReflectionTypeLoadException
        Throw
      Catch ex As Exception
        Throw
      End Try
		End Sub
	End Class
#End Region

#Region " Shared Members "
	Public Shared Function Assemblies() As Assembly()
    Return AppDomain.CurrentDomain.GetAssemblies
  End Function

  Public Shared Function Modules() As Reflection.Module()
    Dim xAssembly As Assembly, xList As New ArrayList, xAry() As Reflection.Module
    For Each xAssembly In Assemblies()
      xList.AddRange(xAssembly.GetModules)
    Next
    ' With no modules, ReDim to -1 yields an empty array.
    ReDim xAry(xList.Count - 1)
    xList.CopyTo(xAry)
    Return xAry
  End Function

	''' <summary>
	''' Uses the entry assembly or, when there is none, the non-temporary assembly that references
	''' the most others. Ties keep the first found, and an assembly needs at least one reference to
	''' be picked.
	''' </summary>
	Public Shared Function Main() As Assembly
		Dim xMain As Assembly
		Dim xAssembly As Assembly
		Dim xCount As Integer
		Dim xMax As Integer

		xMain = Assembly.GetEntryAssembly
		If xMain Is Nothing Then
			For Each xAssembly In Assemblies()
				If IsTempAssembly(xAssembly) Then
					'keep walking
				Else
					xCount = xAssembly.GetReferencedAssemblies.Length
					If xCount > xMax Then
						xMax = xCount
						xMain = xAssembly
					End If
				End If
			Next
		End If
		Return xMain
	End Function

  Public Shared Function Version() As FileVersionInfo
    Return Version(Main)
  End Function

  ''' <summary>
  ''' The CodeBase URI is turned into a local file path whose version resource is read.
  ''' </summary>
  Public Shared Function Version(ByVal pAssembly As Assembly) As FileVersionInfo
    Return FileVersionInfo.GetVersionInfo( _
        New Uri(pAssembly.CodeBase).LocalPath)
  End Function

  ''' <summary>
  ''' Frame 0 is this method, so frame 1 is its caller.
  ''' </summary>
  Public Shared Function CurrentMethod() As MethodBase
    Dim xTrace As New StackTrace(False)
    If xTrace.FrameCount < 1 Then Return Nothing
    Return xTrace.GetFrame(1).GetMethod
  End Function

  ''' <summary>
  ''' Frame 2 is the caller of the method that called this one.
  ''' </summary>
  Public Shared Function CallingMethod() As MethodBase
    Dim xTrace As New StackTrace(False)
    If xTrace.FrameCount < 3 Then Return Nothing
    Return xTrace.GetFrame(2).GetMethod
  End Function

  Public Shared Function IsTempAssembly(ByVal pAssembly As Assembly) As Boolean
    Dim xAssemblyName As AssemblyName = pAssembly.GetName
    Dim xZero As New Version(0, 0, 0, 0)
    Return xAssemblyName.Version.Equals(xZero)
  End Function

  ''' <summary>
  ''' Returns the first loaded assembly's type with this full name, in GetAssemblies order.
  ''' </summary>
  Public Shared Function TranslateType(ByVal pstrTypeName As String) As Type
    Dim xType As Type
    For Each xAssembly As Assembly In Assemblies()
      xType = xAssembly.GetType(pstrTypeName)
      If Not xType Is Nothing Then Return xType
    Next
    Return Nothing
  End Function
#End Region

End Class

End Namespace
