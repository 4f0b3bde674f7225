Namespace DOM
''' <summary>
''' Ein Parser bereist eine Element-Struktur, in der die übergeordneten Elemente immer vor ihren
''' Kindelementen aufgerufen werden und das RaiseEvent sie sofort anzeigt.
''' Diese Klasse und ihre Member sind lediglich eine Kopplungsstelle um die zurückliegenden
''' Instanzen über Raise Event zu informieren. Sie präsentieren daher dem Parser die aktuelle Instanz.
''' </summary>
<Serializable()> _
Public Class Parser

#Region "Objektvariablen"
    Private mobjLocation As IElement
#End Region

#Region "Methoden"
    Public Sub Execute()

        ParseStructure(mobjLocation)

    End Sub

    '<param name="item">das zu durchlaufende Element</param>
    Private Sub ParseStructure(ByRef item As IElement)

        'Anmeldung im Event erfolgt aus dem Hauptprogramm dieser Klasse
        RaiseEvent OnParse(item)

        Dim objMembers As ArrayList = item.Members


        If objMembers.Count = 0 Then Return

        Dim i As Integer
        Dim objTemp As IElement

        ' A parent is raised before its children. If a handler replaces the member at index i, i
        ' is not advanced and the new member is visited too. The loop ends after the last index
        ' has been visited.
        While True
            objTemp = CType(objMembers(i), IElement)

            ' Object nicht mehr vorhanden
            If objTemp Is Nothing Then Exit While

            ParseStructure(objTemp)

            If i >= objMembers.Count - 1 Then Exit While

            If Not objTemp Is objMembers(i) Then Continue While
            i += 1
        End While
    End Sub
#End Region

#Region "Properties"
    Public Property Location As IElement
        Get
            Return mobjLocation
        End Get
        Set(ByVal value As IElement)
            mobjLocation = value
        End Set
    End Property
#End Region

#Region "Events"
    Public Event OnParse(ByRef item As IElement)
#End Region

End Class
End Namespace
