' Describes one entry of a curve-profile list: a gauge number, an index and a MessuhrType, a
' Messuhrparameter, two language codes and a colour. The indexed Bezeichnung builds the display
' label from Symbol, the index and a caller-supplied text. It caches that label in mBezeichnung,
' where the plain Bezeichnung property reads or overwrites it.
Imports System.Drawing

Namespace Regelstrecke
    Public Class KurvenProfilType

        Private mintProfilID As Integer
        Private mintMessuhrNr As Integer
        Private _parameter As Messuhren.Messuhrparameter
        Private mstrSprachcode As String
        Private mstrLegendeSprachcode As String
        Private mBezeichnung As String
        Private mintMessuhrIndex As Integer
        Private mMessuhrType As Messuhren.MessuhrType
        Private _farbe As Color

        ''' <summary>
        ''' Maps only the two Regelstrecken types to a letter; any other value, including an integer
        ''' outside the enum cast in by the constructor, gives an empty symbol.
        ''' </summary>
        Public ReadOnly Property Symbol() As String
            Get
                Select Case mMessuhrType
                    Case Messuhren.MessuhrType.RegelstreckenMessuhr : Return "M"
                    Case Messuhren.MessuhrType.RegelstreckenElement : Return "E"
                    Case Else : Return ""
                End Select
            End Get
        End Property

        ''' <summary>An empty profile (ProfilID 0), as the first entry of a profile list.</summary>
        Public Sub New()
            ' Nothing for the Color argument becomes the default Color value, and the indexed
            ' Bezeichnung then returns "-----".
            Me.New(0, 0, 0, 0, Nothing, "", "", Nothing)
        End Sub

        Public Sub New(ByVal profilID As Integer, ByVal messuhrNr As Integer, ByVal index As Integer, ByVal typ As Integer, ByVal parameter As Messuhren.Messuhrparameter, ByVal strSprachcode As String, ByVal legendeSpc As String, ByVal farbe As Color)
            mintProfilID = profilID
            mintMessuhrNr = messuhrNr
            _parameter = parameter
            mstrSprachcode = strSprachcode
            mstrLegendeSprachcode = legendeSpc
            mintMessuhrIndex = index
            ' CType does not check the integer against the enum's members, so an unknown typ is
            ' stored as is.
            mMessuhrType = CType(typ, Messuhren.MessuhrType)
            _farbe = farbe
        End Sub

        Public Property ProfilID() As Integer
            Get
                Return mintProfilID
            End Get
            Set(ByVal nValue As Integer)
                mintProfilID = nValue
            End Set
        End Property

        ''' <summary>
        ''' Sets the type from a raw integer with the same unchecked cast as the constructor;
        ''' reading goes through MessuhrType.
        ''' </summary>
        Public WriteOnly Property MessuhrType_Integer() As Integer
            Set(ByVal value As Integer)
                mMessuhrType = CType(value, Messuhren.MessuhrType)
            End Set
        End Property
        Public Property MessuhrType() As Messuhren.MessuhrType
            Get
                Return Me.mMessuhrType
            End Get
            Set(ByVal typ As Messuhren.MessuhrType)
                mMessuhrType = typ
            End Set
        End Property

        Public Property Index() As Integer
            Get
                Return mintMessuhrIndex
            End Get
            Set(ByVal nValue As Integer)
                mintMessuhrIndex = nValue
            End Set
        End Property

        Public Property MessuhrNr() As Integer
            Get
                Return mintMessuhrNr
            End Get
            Set(ByVal value As Integer)
                mintMessuhrNr = value
            End Set
        End Property

        Public Property ParameterID() As Messuhren.Messuhrparameter
            Get
                Return _parameter
            End Get
            Set(ByVal value As Messuhren.Messuhrparameter)
                _parameter = value
            End Set
        End Property

        Public Property Sprachcode() As String
            Get
                Return mstrSprachcode
            End Get
            Set(ByVal nValue As String)
                mstrSprachcode = nValue
            End Set
        End Property

        Public Property SprachcodeLegende() As String
            Get
                Return mstrLegendeSprachcode
            End Get
            Set(ByVal nValue As String)
                mstrLegendeSprachcode = nValue
            End Set
        End Property

        Public Property Farbe() As Color
            Get
                Return _farbe
            End Get
            Set(ByVal value As Color)
                _farbe = value
            End Set
        End Property

        ''' <summary>
        ''' Recomputes the label on each call and stores it in mBezeichnung as a side effect: type
        ''' M, index 3 and text X give "M3 -&gt; X", while ProfilID 0 gives "-----" and ignores the
        ''' text.
        ''' </summary>
        Public ReadOnly Property Bezeichnung(ByVal bezeichnungSprachabhängig As String) As String
            Get
                If mintProfilID = 0 Then
                    mBezeichnung = "-----"
                Else
                    mBezeichnung = Me.Symbol & mintMessuhrIndex & " -> " & bezeichnungSprachabhängig
                End If

                Return mBezeichnung
            End Get
        End Property

        ''' <summary>
        ''' Returns whatever the last indexed call or the setter stored, and Nothing before either.
        ''' </summary>
        Public Property Bezeichnung() As String
            Get
                Return mBezeichnung
            End Get
            Set(ByVal nValue As String)
                mBezeichnung = nValue
            End Set
        End Property

    End Class
End Namespace
