' Two attribute classes attach descriptive metadata to any code element, and both allow several
' instances per target: an author, a date, a description and an optional example, or the same with
' a revision number instead of the example. Each class has two shared Get overloads that read its
' instances from a type by reflection. The object overload passes on the object's runtime type.
' Both overloads return only attributes declared directly on that type. The date is passed as
' year, month and day integers, because Date is not a valid attribute argument type, and is built
' in the constructor.
Imports System.Reflection

Namespace Utility

  '''--------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Code-Beschreibungs-Attribut 
  ''' </summary>
  '''--------------------------------------------------------------------------------------------------------------------
  <System.Serializable(), AttributeUsage(AttributeTargets.All, Inherited:=False, AllowMultiple:=True)> <CodeDescription(2005, 11, 21, "devuser", "Code-Beschreibungs-Attribut")> <CodeRevision(2005, 11, 21, "devuser", "Erstellt in NOVA.Tools", 1)> Public NotInheritable Class CodeDescriptionAttribute
    Inherits Attribute

    Private mstrAuthor As String
    Private mstrDescription As String
    Private mDate As Date
    Private mstrExample As String

    ''' <summary>
    ''' Uses the runtime type, so an instance of a derived class yields only the derived class's own
    ''' attributes. A Nothing argument fails on the GetType call.
    ''' </summary>
    Public Shared Function [Get](ByVal pObject As Object) As CodeDescriptionAttribute()

      Return [Get](pObject.GetType)

    End Function

    ''' <summary>
    ''' With inherit set to False, base-class declarations are ignored. The returned array already
    ''' has the element type CodeDescriptionAttribute, so the CType succeeds, and it is empty when
    ''' the type has none.
    ''' </summary>
    Public Shared Function [Get](ByVal pType As Type) As CodeDescriptionAttribute()

      Return CType(pType.GetCustomAttributes(GetType(CodeDescriptionAttribute), False), CodeDescriptionAttribute())

    End Function

    '-----------------------------------------------------------------------------------------------------------------
    'Konstruktor
    '-----------------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal pintYear As Integer, ByVal pintMonth As Integer, ByVal pintDay As Integer, ByVal pstrAuthor As String, ByVal pstrDescription As String, Optional ByVal pstrExample As String = Nothing)

      mstrAuthor = pstrAuthor
      ' An impossible combination such as 2005, 2, 30 throws ArgumentOutOfRangeException.
      ' Attribute constructors run when the attributes are read, so the error appears at the Get
      ' call, not at compile time.
      mDate = New Date(pintYear, pintMonth, pintDay)
      mstrDescription = pstrDescription
      ' Stays Nothing when the optional example argument is omitted.
      mstrExample = pstrExample

    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    'Eigenschafter
    '-----------------------------------------------------------------------------------------------------------------
    Public ReadOnly Property Author() As String
      Get
        Return mstrAuthor
      End Get
    End Property

    Public ReadOnly Property [Date]() As Date
      Get
        Return mDate
      End Get
    End Property

    Public ReadOnly Property Description() As String
      Get
        Return mstrDescription
      End Get
    End Property

    Public ReadOnly Property Example() As String
      Get
        Return mstrExample
      End Get
    End Property

  End Class

  '''--------------------------------------------------------------------------------------------------------------------
  ''' <summary>
  ''' Code-Revisions-Attribut (Für Änderungshistorie) 
  ''' </summary>
  '''--------------------------------------------------------------------------------------------------------------------
  <System.Serializable(), AttributeUsage(AttributeTargets.All, AllowMultiple:=True)> <CodeDescription(2005, 11, 21, "devuser", "Code-Revisions-Attribut (für Änderungshistorie)")> <CodeRevision(2005, 11, 21, "devuser", "Erstellt in NOVA.Tools", 1)> Public NotInheritable Class CodeRevisionAttribute
    Inherits Attribute

    Private mstrAuthor As String
    Private mstrDescription As String
    Private mDate As Date
    ''' <summary>
    ''' Stored as given, with no range check on the revision number.
    ''' </summary>
    Private mintRevision As Integer

    Public Shared Function [Get](ByVal pObject As Object) As CodeRevisionAttribute()
      Return [Get](pObject.GetType)
    End Function

    Public Shared Function [Get](ByVal pType As Type) As CodeRevisionAttribute()
      ' Inherit is False here as well, so revisions declared on base classes are not returned.
      ' AllowMultiple in its AttributeUsage lets a target carry several CodeRevision entries.
      Return CType(pType.GetCustomAttributes(GetType(CodeRevisionAttribute), False), CodeRevisionAttribute())
    End Function

    '-----------------------------------------------------------------------------------------------------------------
    'Konstruktor
    '-----------------------------------------------------------------------------------------------------------------
    Public Sub New(ByVal pintYear As Integer, ByVal pintMonth As Integer, ByVal pintDay As Integer, ByVal pstrAuthor As String, ByVal pstrDescription As String, ByVal pintRevision As Integer)
      MyBase.New()
      mstrAuthor = pstrAuthor
      ' Same date construction as in CodeDescriptionAttribute, with the same failure on an invalid
      ' day or month.
      mDate = New Date(pintYear, pintMonth, pintDay)
      mstrDescription = pstrDescription
      mintRevision = pintRevision
    End Sub

    '-----------------------------------------------------------------------------------------------------------------
    'Eigenschafter
    '-----------------------------------------------------------------------------------------------------------------
    <System.ComponentModel.Description("Der Autor der Änderung")> Public ReadOnly Property Author() As String
      Get
        Return mstrAuthor
      End Get
    End Property

    Public ReadOnly Property [Date]() As Date
      Get
        Return mDate
      End Get
    End Property

    Public ReadOnly Property Description() As String
      Get
        Return mstrDescription
      End Get
    End Property

    Public ReadOnly Property Revision() As Integer
      Get
        Return mintRevision
      End Get
    End Property

  End Class

End Namespace
