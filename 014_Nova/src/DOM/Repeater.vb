Namespace DOM
''' <summary>
''' Dupliziert Elemente entfernt sie aber aus der Struktur des Template
''' </summary>
<Serializable()>
Public Class Repeater

#Region "Objektvariablen"
    Private mintIndex As Integer
    Private melemCurrent As IElement
    Private mMembers As ArrayList
    Private mStream As System.IO.MemoryStream
    Private mBF As New System.Runtime.Serialization.Formatters.Binary.BinaryFormatter
#End Region

#Region "Eigenschaften"
    ''' <summary>
    '''  Dupliziert das angegebene Element und entfernt die Instanz aus der Parent-
    '''  struktur Des Templates.
    ''' </summary>
    ''' <value>Das kopierzuerichtende Element</value>
    ''' <remarks>Das Template wird bei der Ausführung selbst keinesfalls verändert.</remarks>
    Public Property Location As IElement
        Get
            ' Each read deserializes a new copy; before Location is set, this returns Nothing.
            If Not mStream Is Nothing Then
                mStream.Position = 0
                Return CType(mBF.Deserialize(mStream), IElement)
            End If
        End Get
        Set(ByVal value As IElement)
            ' Setting this takes the template out of its parent, which it must have, and keeps a
            ' serialized copy plus its former index.
            mMembers = value.Parent.Members
            mintIndex = mMembers.IndexOf(value)
            mMembers.Remove(value)
            mStream = New System.IO.MemoryStream
            mBF.Serialize(mStream, value)
        End Set
    End Property
#End Region


#Region "Methoden"
    ''' <summary>
    '''  Gibt die zuletzt erzeugte Instanz zurück.
    ''' </summary>
    Public Function Current() As IElement
        Return melemCurrent
    End Function


    ''' <summary>
    '''  Fügt neue Instanz in das Template ein oder hängt sie an
    ''' </summary>
    Public Sub Repeat()
        ' Copies go in at the template's old index, and the index then advances, so repeats keep
        ' their order: a template at index 2 gives copies at 2, 3 and 4.
        melemCurrent = Location
        mMembers.Insert(mintIndex,melemCurrent)
        mintIndex += 1
    End sub
#End Region

End Class
End Namespace
