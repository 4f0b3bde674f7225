' Moves a cursor, Location, through an element tree: Top goes to the parent, Child to the first
' member, and Next, Previous, First and Last to siblings found through the parent's Members list.
Namespace DOM
<Serializable()> _
Public Class Navigator

#Region "Objektvariablen"
    Private mLocation As IElement
#End Region

#Region "Methoden"
    Public Sub Top()
        mLocation = mLocation.Parent
    End Sub


    Public Sub Child()
        mLocation = CType(mLocation.Members(0), IElement)
    End Sub


    ''' <summary>
    ''' No bounds check: Next on the last sibling, Previous on the first, or Child on an empty
    ''' element throws ArgumentOutOfRangeException.
    ''' </summary>
    Public Sub [Next]()
        Dim index As Integer = mLocation.Parent.Members.IndexOf(mLocation)
        mLocation = CType(mLocation.Parent.Members(index + 1), IElement)
    End Sub


    Public Sub Previous()
        Dim index As Integer = mLocation.Parent.Members.IndexOf(mLocation)
        mLocation = CType(mLocation.Parent.Members(index - 1), IElement)
    End Sub


    Public Sub First()
        mLocation = CType(mLocation.Parent.Members(0), IElement)
    End Sub


    Public Sub Last()
        mLocation = CType(mLocation.Parent.Members(mLocation.Parent.Members.Count - 1), IElement)
    End Sub
#End Region

#Region "Properties"
    Public Property Location As IElement
        Get
            Return mLocation
        End Get
        Set(ByVal value As IElement)
            mLocation = value
        End Set
    End Property
#End Region

End Class
End Namespace    'End Nova.DOM
