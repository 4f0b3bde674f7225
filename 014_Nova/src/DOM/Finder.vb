Namespace DOM
    ''' <summary>
    ''' Ermittelt aus der Struktur alle Elemente, die den Kriterien des Query-Objekts entsprechen.
    ''' </summary>
    <Serializable()> _
    Public Class Finder

#Region "Objektvariablen"
        Private WithEvents mParser As Parser
        Private mJustifier As Query
        Private mFound As ArrayList
#End Region

#Region "Properties"
        ''' <summary>
        '''  Gibt das Element an, in dem die Suche vorgenommen werden soll.
        ''' </summary>
        Public Property Location As IElement
            Get
                Return mParser.Location
            End Get
            Set(value As IElement)
                mParser.Location = value
            End Set
        End Property


        ''' <summary>
        '''  Holt die Liste mit allen ermittelten Elementen.
        ''' </summary>
        Public ReadOnly Property Found() As ArrayList
            Get 
                return mFound
            End Get
        End Property

#End Region

#Region "Subs und Methoden"
        ''' <summary>
        ''' Criteria parsed by Fill add to those from earlier calls; only the found list is reset.
        ''' The search begins with Location itself.
        ''' </summary>
        Public Sub Execute(ByVal Criteria As String)
            mJustifier.Fill(Criteria)
            mFound = new ArrayList
            mParser.Execute
        End Sub
#End Region

#Region "New"
        Public Sub New()
            mJustifier = new Query()
            mParser = new Parser()
            mFound = new ArrayList
        End Sub
#End Region

#Region "Ereignisbehandlungsroutinen"
        ' <summary>
        ' Wird beim Auftreten eines DOM-Elements auf das die beim Start der Suche gesetzten
        ' Kriterien in Bezug auf Inhalt und Key zutreffen aufgerufen.
        ' </summary>
        Private Sub mParser_OnParse(ByRef item As IElement) Handles mParser.OnParse
            with mJustifier
                .Location = item
                ' With no criteria, every visited element matches, Location included.
                If .Fulfilled = True or .Criterias.Count = 0 Then
                    mFound.Add(item)
                End If
            End With
        End Sub
#End Region

    End Class
End Namespace
