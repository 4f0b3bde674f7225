Imports Nova.Web.Language.V2
Imports System.Drawing

Namespace Regelstrecke.Last.Einstellungen
''' <summary>
''' Display defaults for one input field: name, formula symbol, tooltip language code, optional
''' image and unit type. The inertia-calculator mode is derived once from the unit type in the
''' constructor.
''' </summary>
<Serializable()> _
Public Class DatenDefaults
#Region "Variables"
    ''' <summary>
    ''' Maßeinheitentyp (z.B. Masse, Trägheit, Weg, Drehzahl, etc.)
    ''' </summary>
    Private ReadOnly _massID As Einheiten.Maß
    ''' <summary>
    ''' Enthält das Minuszeichen Flag. Hierfür gibt es im Untermenü der Einheit unter 'True Format' die Einstellung +/-.
    ''' </summary>
    Private mAllowMinusSign As Boolean = False
    ''' <summary>
    ''' Enthält die Rückgabe-Type für die Massenträgheit, die in der Eingabe angezeigt werden soll.
    ''' </summary>
    Private mMTRReturnType As eMTRReturnType
    ''' <summary>
    ''' Set only through MtrModeWithA. Nothing in this class reads it.
    ''' </summary>
    Private mbMTRModeWithA As Boolean = False
    ''' <summary>
    ''' Setting this to True also turns on mAllowMinusSign. Setting it back to False leaves
    ''' mAllowMinusSign as it is.
    ''' </summary>
    Private mbMinusByMirror As Boolean = False

    Private _Formelzeichen As String
    Private _Name As String
    Private _ToolTipSprachcode As String
    Private _ScreenTipImage As Image

    ''' <summary>
    ''' Der Zentripetalkraftrechner kann ab sofort für jeden Datenfeldformulareintrag auf Bastlerebene durch setzen der jeweiligen Massenkonstante angezeigt werden
    ''' Die angezeigten Parameter sind Radius, maximale Kraft bzw. Drehzahl
    ''' </summary>
    Private _ZentripetalkraftRechnerButtonAnzeigen As Boolean

    ''' <summary>
    ''' Wenn der Button zum Aufruf des Zentripetalkraftrechners angezeigt werden soll,
    ''' wird gleichzeitig in den jeweiligen Datenfeldeinträgen ein Datenobjekt angelegt
    ''' zur Speicherung der dem Zentripetalkraftrechner übergebenen Werte und deren Einheit.
    ''' Somit werden die Werte mit der Bewegungsdefinition in die Klartextausgabe des Reports mit übernommen.
    ''' </summary>
    Private _ZentripetalkraftRechnerDatenBereitstellen As Boolean

    ''' <summary>
    ''' Der Steigungsrechner kann ab sofort für die Datenfelder der Vorlage der Bewegung angezeigt werden, in denen die Bewegung als "Lage" definiert wird.
    ''' Die angezeigten Parameter sind Weg und Gradangabe.
    ''' </summary>
    Private _SteigungsRechnerButtonAnzeigen As Boolean
#End Region

#Region "Events"
    ''' <summary>
    ''' Same as the full constructor, with no screen-tip image.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal formelzeichen As String, ByVal massID As Einheiten.Maß, ByVal tooltipSprachcode As String)
        Me.New(name, formelzeichen, massID, tooltipSprachcode, Nothing)
    End Sub
    ''' <summary>
    ''' _massID must be assigned before SetAutoMtrMode runs, because that method reads MassID.
    ''' _massID is ReadOnly, so the mode derived here can never change afterwards.
    ''' </summary>
    Public Sub New(ByVal name As String, ByVal formelzeichen As String, ByVal massID As Einheiten.Maß, ByVal tooltipSprachcode As String, ByVal screenTipImage As Image)
        Me.Name = name
        Me.Formelzeichen = formelzeichen
        Me.ToolTipSprachcode = tooltipSprachcode
        Me.ScreenTipImage = screenTipImage
        _massID = massID
        SetAutoMtrMode()
    End Sub
#End Region

#Region "Methodes"
    ''' <summary>
    ''' Masse maps to mass, Trägheit to J, and both Weg and Länge to radius. Any other unit gives
    ''' e_None, which hides the inertia-calculator button.
    ''' </summary>
    Private Sub SetAutoMtrMode()
        Select Case Me.MassID
            Case Einheiten.Maß.Masse
                mMTRReturnType = eMTRReturnType.e_masse
            Case Einheiten.Maß.Trägheit
                mMTRReturnType = eMTRReturnType.e_J
            Case Einheiten.Maß.Weg, Einheiten.Maß.Länge
                mMTRReturnType = eMTRReturnType.e_Radius
            Case Else
                mMTRReturnType = eMTRReturnType.e_None
        End Select
    End Sub
#End Region


#Region "Public Properties"
    ''' <summary>
    ''' Maßeinheitentyp (z.B. Masse, Trägheit, Weg, Drehzahl, etc.)
    ''' </summary>
    Public ReadOnly Property MassID() As Einheiten.Maß
        Get
            Return _massID
        End Get
    End Property
    Public Property Formelzeichen() As String
        Get
            Return _Formelzeichen
        End Get
        Set(ByVal value As String)
            _Formelzeichen = value
        End Set
    End Property
    Public Property Name() As String
        Get
            Return _Name
        End Get
        Set(ByVal value As String)
            _Name = value
        End Set
    End Property
    Public Property ToolTipSprachcode() As String
        Get
            Return _ToolTipSprachcode
        End Get
        Set(ByVal value As String)
            _ToolTipSprachcode = value
        End Set
    End Property
    Public Property ScreenTipImage() As Image
        Get
            Return _ScreenTipImage
        End Get
        Set(ByVal value As Image)
            _ScreenTipImage = value
        End Set
    End Property
    Public Property MinusByMirror() As Boolean
        Get
            Return mbMinusByMirror
        End Get
        Set(ByVal value As Boolean)
            ' This only switches the minus sign on. Turning mirroring off does not switch it off
            ' again.
            mbMinusByMirror = value
            If value = True Then
                mAllowMinusSign = True
            End If
        End Set
    End Property
    ''' <summary>
    ''' Die Massenträgheit kann derzeit in der Form J=m.r2 bzw. Z=m verwendet werden. Die Formen m.g.r2 bzw. m.g ist derzeit nicht möglich.
    ''' </summary>
    Public Property MtrModeWithA() As Boolean
        Get
            Return mbMTRModeWithA
        End Get
        Set(ByVal value As Boolean)
            mbMTRModeWithA = value
        End Set
    End Property
    ''' <summary>
    ''' Has no setter of its own. The value is fixed at construction, because mMTRReturnType is only
    ''' assigned in SetAutoMtrMode.
    ''' </summary>
    Public ReadOnly Property MassentraegheitsRechnerButtonAnzeigen() As Boolean
        Get
            Return mMTRReturnType <> eMTRReturnType.e_None
        End Get
    End Property
    ''' <summary>
    ''' Der Zentripetalkraftrechner kann ab sofort für jeden Datenfeldformulareintrag auf Bastlerebene durch setzen der jeweiligen Massenkonstante angezeigt werden
    ''' Die angezeigten Parameter sind Radius, maximale Kraft bzw. Drehzahl
    ''' </summary>
    ''' <value>Boolischer Wert 
    ''' True - Button anzeigen.
    ''' False - Button nicht anzeigen.</value>
    ''' <returns>Boolischer Wert.</returns>
    Public Property ZentripetalkraftRechnerButtonAnzeigen() As Boolean
        Get
            Return _ZentripetalkraftRechnerButtonAnzeigen
        End Get
        Set(ByVal value As Boolean)
            _ZentripetalkraftRechnerButtonAnzeigen = value
        End Set
    End Property
    ''' <summary>
    ''' Zeigt an ob die Daten vom Zentripetalkraftrechner für die Klartextausgabe übergeben und gespeichert werden.
    ''' </summary>
    ''' <value>Boolischer Wert.</value>
    ''' <returns>Boolischer Wert.</returns>
    Public Property ZentripetalkraftRechnerDatenBereitstellen() As Boolean
        Get
            Return _ZentripetalkraftRechnerDatenBereitstellen
        End Get
        Set(ByVal value As Boolean)
            _ZentripetalkraftRechnerDatenBereitstellen = value
        End Set
    End Property
    ''' <summary>
    ''' Der Steigungsrechner kann ab sofort für die Datenfelder der Vorlage der Bewegung angezeigt werden, in denen die Bewegung als "Lage" definiert wird.
    ''' Die angezeigten Parameter sind Weg und Gradangabe.
    ''' </summary>
    ''' <value>Boolischer Wert.</value>
    ''' <returns>Boolischer Wert.</returns>
    Public Property SteigungsRechnerButtonAnzeigen() As Boolean
        Get
            Return _SteigungsRechnerButtonAnzeigen
        End Get
        Set(ByVal value As Boolean)
            _SteigungsRechnerButtonAnzeigen = value
        End Set
    End Property
#End Region

End Class
End Namespace
