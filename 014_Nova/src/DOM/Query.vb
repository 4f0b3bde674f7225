Namespace DOM
''' <summary>
''' Diese Klasse erlaubt eine Vielzahl komplexer Anfragen in Bezug auf Eigenschaften. Es kann
''' sich um eine Anfrage auf Inhalt oder Tag-Name (Key) handeln. Die Art der Anfrage kann ebenfalls
''' bestimmt werden. Die Ergebnisse der verschiedenen Anfragen können zusammengefasst (AND) oder SUBTRAKTIV
''' sein. Das bedeutet, das Ergebnis enthält nur die Elemente die zuvor selektiert wurden und den
''' zweiten Kriterien entsprechen.
''' </summary>
''' <remarks>Die DATA Eigenschaft enthält die zu untersuchende Instanz. Gibt man die Kriterien als 
''' TEXT ein, erfolgt automatisch der Aufbau der Analyse.</remarks>
<Serializable()> _
Public Class Query

#Region "Criteria Class" 
    Public Class Criteria
        Private mstrType As String
        Private mstrKey As String
        Private mstrValue As String
        Private mstrOperator As String

        Public Property Type As String
            Get
                Return mstrType
            End Get
            Set(ByVal value As String)
                mstrType = value
            End Set
        End Property

        Public Property Key As String
            Get
                Return mstrKey
            End Get
            Set(ByVal value As String)
                mstrKey = value
            End set
        End Property

        Public Property Value As String
            Get
                Return mstrValue
            End Get
            Set(ByVal value As String)
                mstrValue = value
            End set
        End Property

        Public Property [Operator] As String
            Get
                Return mstrOperator
            End Get
            Set(ByVal value As String)
                mstrOperator = value
            End Set
        End Property
    End Class
#End Region

#Region "Objekt-Variablen"
    Private mCriterias As New Arraylist
    Private mLocation As IElement
#End Region

#Region "Eigenschaften"
    Public ReadOnly Property Criterias As ArrayList
        Get
            Return mCriterias
        End Get
    End Property


    ' <summary>
    ' In diesem Objekt wird die DOM-Instanz abgelegt, die aus der Struktur ausgewählt
    ' wurde und deren Eigenschaften gemäß der Kriterien untersucht werden sollen.
    ' </summary>
    Public Property Location As IElement
        Get
            Return mLocation
        End Get
        Set(ByVal value As IElement)
            mLocation = value
        End Set
    End Property


    ' <summary>
    ' Diese Eigenschaft liefert das Ergebnis, ob die DOM-Instanz den vorgegebenen Kriterien
    ' entspricht.
    ' </summary>
    Public ReadOnly Property Fulfilled(Optional ByVal Criteria As String = "") As Boolean
        Get
            Dim erfuellt As Boolean
            ' A non-empty argument is parsed and added to the existing criteria before evaluation.
            If Criteria.Length > 0 Then
                Fill(Criteria)
            End If
            Dim value As String
            ' Criteria are combined left to right. A failing criterion makes the result False,
            ' except a "~" criterion that fails while the result is still True, which stops the
            ' check and returns True. A met "+" criterion keeps the current result, and a met
            ' untyped or "~" criterion sets it back to True.
            Dim ergebnis As Boolean = True
            For Each item As Query.Criteria In mCriterias  ' Schleife über alle Kriteriumsobjekte
                'Wert der erreicht werden soll
                value = UCase(mLocation(item.Key))
                Select Case item.Operator
                    Case "="
                        If value = item.Value Then
                            erfuellt = True
                        Else
                            erfuellt = False
                        End If
                    Case "<"
                        If CStr(Val(value)) = value And CStr(Val(item.Value)) = item.Value Then
                            erfuellt = Val(value) < Val(item.Value)
                        ElseIf value < item.Value Then
                            erfuellt = True
                        Else
                            erfuellt = False
                        End If
                    Case ">"
                        If CStr(Val(value)) = value And CStr(Val(item.Value)) = item.Value Then
                            erfuellt = Val(value) > Val(item.Value)
                        ElseIf value > item.Value Then
                            erfuellt = True
                        Else
                            erfuellt = False
                        End If
                End Select

                If erfuellt <> True Then
                    If ergebnis = True And Item.Type = "~" Then
                        Exit For
                    Else
                        ergebnis = False
                    End If
                Else ' Kriterium erfüllt
                    If Item.Type = "+" Then
                        If ergebnis = True Then
                            ergebnis = True
                        Else
                            ergebnis = False
                        End If
                    Else
                        ergebnis = True
                    End If
                End If
            Next
            Return ergebnis
        End Get
    End Property
#End Region

#Region "Methoden"   
    ' <summary>
    ' Nimmt einen Kriteriumswert auf und fügt die Kriteriumsobjekte zu einer
    ' geordneten Abfolge zusammen. Eine Kriterium besteh stets aus drei Teilen,
    ' einem Tag-Kriterium der Eigenschaft Text und dem Vergleichoperator. Alle drei 
    ' müssen angegeben werden und sie müssen in exakt dieser Reihenfolge eingegeben
    ' werden. Es ist unerlässlich, dass die Kriterien in der richtigen Reihenfolge 
    ' stehen, da nur so die logische Trennung zwischen eigene, neue Kriteriumsobjekt
    ' möglich ist. Steht zwischen mehreren Vergleichen kein logischer Bindeoperator, ist
    ' es nicht möglich feststellen, was als Enhalt der Eigenschaft Key oder Value zu
    ' werten ist.
    ' </summary>
    Public Sub Fill(ByVal Criteria As String)
        ' Reads the text one character at a time. Characters before an operator form the key and
        ' characters after it form the value, both upper-cased. "+" or "~" starts a new criterion
        ' of that type. For example, "NAME=ANNA+AGE>30" gives an untyped NAME = ANNA and a "+"
        ' criterion AGE > 30. Spaces are not stripped and become part of the key or value. New
        ' criteria are added to those already held.
        Dim currentCriteria As Boolean
        Dim item As Query.Criteria

        For Each zeichen In Criteria
            If item Is Nothing Then
                item = New Query.Criteria
                mCriterias.Add(item)
            End If
            Select Case zeichen.ToString
                Case "+", "~"
                    item = New Query.Criteria
                    mCriterias.Add(item)
                    item.Type = zeichen
                    currentCriteria = False
                Case "=", ">", "<"
                    currentCriteria = True
                    item.Operator = zeichen
                Case else
                    If currentCriteria Then
                        item.Value += zeichen.ToString.ToUpper
                    Else
                        item.Key += zeichen.ToString.ToUpper
                    End If
            End Select
        Next
    End Sub
#End Region

End Class
End Namespace
