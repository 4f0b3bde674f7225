Imports System.Reflection
Imports System.ComponentModel

Namespace Utility
    ''' <summary>
    ''' Klasse zur Beschreibung einer Codestelle als solche. 
    ''' Die Klasse kann auch als Code-Revision genutzt werden, wofür das CodeRevisionAttribute jedoch
    ''' die bessere Wahl ist, da ein Revisions-Wert gesetzt werden kann.
    ''' </summary>
    ''' <remarks>
    ''' Wichtige Hinweise:
    ''' <list type="number">
    ''' <item>
    ''' Das korrekte syntaktische Einsetzen dieser Klasse-Attribute ist 
    ''' an dieser Stelle nicht dokumentiert, da dies zur einen durch IntelliSense
    ''' in weiten Teilen effektiv überborgt wird und zur anderen auch sehr 
    ''' verständlich formuliert ist.
    ''' </item>
    ''' </list>
    ''' </remarks>
    ''' <example>
    ''' Es ist absolut sinnvoll, die Attribut-Klassen mittels eines Alias im Namespace einzubinden.
    ''' In den folgenden Beispielen sei die Klasse unter dem Alias cdesc eingebunden. Aus der IDE-Sicht
    ''' könnte der Alias also wie folgt deklariert sein:
    ''' Imports cdesc = Nova.ApplicationUpdate.Utility.CodeDescriptionAttribute
    ''' <para id="CodeAttributeGrammar">Code-Attribute Grammatik</para>
    ''' Ein Code-Attribut wird Syntaktisch direkt vor der Deklaration des Konstrukt geschrieben,
    ''' also z.B. vor einem Konstruktor, einer Methode, einer Property, einer Variable und auch vor einer Klasse.
    ''' Es hat die Grundform <c>&lt;AttribName(AttribParams)&gt;</c>. Dabei ist AttribName der abgekürzte Name
    ''' und AttribParams eine Liste von Initialisierungs-Parametern. Hierbei muss eine Kleinigkeit beachtet werden.<br/>
    ''' Welchen Parametertyp ein Attribut erwartet kann mit einem kleinen Test ermittelt werden. Die
    ''' Attribut-Klasse wird wei eine normale class benutzt, man gibt also ihren Konstruktor auf. 
    ''' Also: <c>New Nova.ApplicationUpdate.Utility.CodeDescriptionAttribute(|</c> Irgendein Tooltip sollte dann die zu erwartenden 
    ''' Parameter anzeigen.
    ''' </example>
    <Serializable(), _
     AttributeUsage(AttributeTargets.All, Inherited:=False, AllowMultiple:=True), _
     CodeRevision(2005, 11, 21, "jdoe", "Erstellt in NOVA.Tools", 1), _
     CodeDescription(2005, 11, 21, "jdoe", "Code-Beschreibungs-Attribut") _
    > Public NotInheritable Class CodeDescriptionAttribute
        Inherits System.Attribute

        ''' <summary>
        ''' Set only by the constructor, so an instance is read-only afterwards. AttributeUsage
        ''' allows several descriptions on one construct. Inherited:=False keeps them from passing
        ''' to derived classes.
        ''' </summary>
        Private mstrAuthor As String
        Private mstrDescription As String
        Private mDate As Date
        Private mstrExample As String


        ''' <summary>
        ''' Erzeugt eine neue Beschreibung für Code.
        ''' </summary>
        ''' <param name="pintYear">Das Jahr der Änderung</param>
        ''' <param name="pintMonth">Der Monat der Änderung</param>
        ''' <param name="pintDay">Der Tag der Änderung</param>
        ''' <param name="pstrAuthor">Der Entwickler</param>
        ''' <param name="pstrDescription">Die Beschreibung für ein Konstrukt</param>
        ''' <param name="pstrExample">
        ''' Ein ausführbares Beispiel wie das Konstrukt verwendet werden kann.
        ''' <note>
        ''' Beim Aufruf des Konstruktors sollte der folgende Syntax eingesetzt werden:
        ''' </note>
        ''' <code>&lt;CodeDescription(
        '''    pintYear:=2005,
        '''    pintMonth:=11,
        '''    pintDay:=21,
        '''    pstrAuthor:="jdoe",
        '''    pstrDescription:="Code-Beschreibungs-Attribut",
        '''    pstrExample:="..."
        ''')&gt;</code>
        ''' <note type="Warning">
        ''' Der Codeeditor verhalten sich hier leider sehr ungeschickt. Beim Aufruf des
        ''' Konstruktors und einschieben der Parameter mit Tab, gibt es bei den Zeilenumbrüchen
        ''' Inkonsistenzen beim erstellten Code, was so wohl nicht dem Stil der NOVA-Einrückungsregel
        ''' entspricht. Deshalb werden diese Feinheiten beim Beispiel missachtet!
        ''' </note>
        ''' </param>
        Public Sub New(ByVal pintYear As Integer, _
                       ByVal pintMonth As Integer, _
                       ByVal pintDay As Integer, _
                       ByVal pstrAuthor As String, _
                       ByVal pstrDescription As String, _
                       Optional ByVal pstrExample As String = Nothing)
            mstrAuthor = pstrAuthor
            ' New Date throws ArgumentOutOfRangeException for an impossible date such as month 13
            ' or 31 February. Attribute constructors run when the attributes are read through
            ' reflection. A bad date therefore surfaces in Get, not at compile time. The time part
            ' is always midnight.
            mDate = New Date(pintYear, pintMonth, pintDay)
            mstrDescription = pstrDescription
            ' Nothing when the optional example is omitted.
            mstrExample = pstrExample
        End Sub


        ''' <summary>
        ''' Ermittelt alle CodeDescriptionAttribute Attribute, die auf das benannte Konstrukt gesetzt sind.
        ''' </summary>
        Public Shared Function [Get](ByVal pObject As Object) As CodeDescriptionAttribute()
            ' Uses the runtime type, so a derived object reports the attributes of its own class.
            ' A Nothing argument throws NullReferenceException.
            Return [Get](pObject.GetType)
        End Function


        ''' <summary>
        ''' Ermittelt alle CodeDescriptionAttribute Attribute, die auf das benannte Konstrukt gesetzt sind.
        ''' </summary>
        Public Shared Function [Get](ByVal pType As Type) As CodeDescriptionAttribute()
            ' Reads only attributes on the type itself, not on its members, and never from base
            ' classes. The array is empty when none are set. It may hold several entries, in no
            ' guaranteed order.
            Return DirectCast(pType.GetCustomAttributes(GetType(CodeDescriptionAttribute), False),  _
                              CodeDescriptionAttribute())
        End Function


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
End Namespace
