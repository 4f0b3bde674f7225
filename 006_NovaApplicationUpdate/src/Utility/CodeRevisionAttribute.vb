Imports System.Reflection
Imports System.ComponentModel

Namespace Utility
    ''' <summary>
    ''' Klasse zur Dokumentation einer Code-Revision als solche. 
    ''' </summary>
    ''' <remarks>
    ''' Wichtige Hinweise:
    ''' <list type="number">
    ''' <item>
    ''' Das korrekte syntaktische Einsatzen dieser Klasse-Attribute ist 
    ''' an dieser Stelle nicht dokumentiert, da dies zur einen durch IntelliSense
    ''' in weiten Teilen effektiv überborgt wird und zur anderen auch sehr 
    ''' verständlich formuliert ist.
    ''' </item>
    ''' </list>
    ''' </remarks>
    <Serializable(), _
     AttributeUsage(AttributeTargets.All, AllowMultiple:=True), _
     CodeRevision(2005, 11, 21, "jdoe", "Erstellt in NOVA.Tools", 1), _
     CodeDescription(2005, 11, 21, "jdoe", "Code-Revisions-Attribut (für Änderungshistorie)") _
    > Public NotInheritable Class CodeRevisionAttribute
        Inherits System.Attribute

        ''' <summary>
        ''' AttributeUsage sets AllowMultiple to True. A construct can therefore
        ''' carry several revision marks, one per change in its history. Inherited defaults
        ''' to True.
        ''' </summary>
        Private mstrAuthor As String
        Private mstrDescription As String
        Private mDate As Date
        Private mintRevision As Integer

        ''' <summary>
        ''' Erzeugt eine neue Revisionsmarke.
        ''' </summary>
        ''' <param name="pintYear">Das Jahr der Änderung</param>
        ''' <param name="pintMonth">Der Monat der Änderung</param>
        ''' <param name="pintDay">Der Tag der Änderung</param>
        ''' <param name="pstrAuthor">Der Entwickler</param>
        ''' <param name="pstrDescription">Die Beschreibung für die Änderung</param>
        ''' <param name="pintRevision">
        ''' Das Revisionslevel wie folgt:
        ''' <list type="bullet">
        ''' <listheader>
        '''    <term>Wert</term>
        '''    <description>Bedeutung</description>
        ''' </listheader>
        ''' <item>0 - 99</item>
        ''' <description>Programmierfehler oder Korrekturen.</description>
        ''' 
        ''' <item>100 - 151</item>
        ''' <description>Moduländerungen, minor release.</description>
        ''' 
        ''' <item>151 - ...</item>
        ''' <description><strong>Keine weiteren soliden Codeänderungen erlaubt!</strong></description>
        ''' 
        ''' <item>199</item>
        ''' <description>"ReleaseCandidate" Hier sollten wirklich nur noch Tests gemacht werden.</description>
        ''' 
        ''' <item>200</item>
        ''' <description>Major Release.</description>
        ''' </list>
        ''' </param>
        ''' <example>
        ''' <b>Hinweis:</b> Konstruktor-Werte als Parameter für ein Attribut können immer AB Kompilierungs-Zeit 
        ''' zur kompilierungszeit evaluiert werden, sie sind also nicht für Laufzeit-Konstrukte wie z.B. die For-
        ''' Schleife oder Funktions-Aufrufe geeignet. Einzig die Enumerationen sind kompatibel stetzbar.
        ''' <code>
        ''' Imports rev = Nova.ApplicationUpdate.Utility.CodeRevisionAttribute
        ''' Namespace MyTest
        '''    &lt;rev(
        '''       pintYear:=2005,
        '''       pintMonth:=9,
        '''       pintDay:=12, _
        '''       pstrAuthor:="jdoe", _
        '''       pstrDescription:="Performance verbessert.", _
        '''       pintRevision:=20 _
        ''')&gt; _
        '''Public Class MyClass
        '''End Class
        '''End Namespace
        ''' </code>
        ''' </example>
        Public Sub New(ByVal pintYear As Integer, _
                       ByVal pintMonth As Integer, _
                       ByVal pintDay As Integer, _
                       ByVal pstrAuthor As String, _
                       ByVal pstrDescription As String, _
                       ByVal pintRevision As Integer)
            mstrAuthor = pstrAuthor
            ' An impossible date throws ArgumentOutOfRangeException. This happens when the
            ' attribute is read through reflection, not at compile time. The time part is always
            ' midnight.
            mDate = New Date(pintYear, pintMonth, pintDay)
            mstrDescription = pstrDescription
            ' Stored as given. The revision bands described above are not checked, so any Integer
            ' is accepted, including a negative value.
            mintRevision = pintRevision
        End Sub


        ''' <summary>
        ''' Ermittelt alle CodeRevisionAttribute Attribute, die auf das Konstrukt des pObjects gesetzt sind.
        ''' </summary>
        Public Shared Function [Get](ByVal pObject As Object) As CodeRevisionAttribute()
            ' Uses the runtime type of the object. A Nothing argument throws
            ' NullReferenceException.
            Return [Get](pObject.GetType)
        End Function


        ''' <summary>
        ''' Ermittelt alle CodeRevisionAttribute Attribute, die auf das Konstrukt pType gesetzt sind.
        ''' </summary>
        Public Shared Function [Get](ByVal pType As Type) As CodeRevisionAttribute()
            ' Passing False ignores marks on base classes despite the Inherited default. Several
            ' marks are allowed per construct, so the array may hold any number of elements.
            Return DirectCast(pType.GetCustomAttributes(GetType(CodeRevisionAttribute), False),  _
                              CodeRevisionAttribute())
        End Function


        ''' <summary>
        ''' Description from System.ComponentModel is read by designers and property grids. Only
        ''' Author carries one.
        ''' </summary>
        <Description("Der Autor der Änderung")> _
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


        Public ReadOnly Property Revision() As Integer
            Get
                Return mintRevision
            End Get
        End Property
    End Class
End Namespace
