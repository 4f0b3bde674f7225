Namespace DBObject
    ''' <summary>
    ''' Result of a deletability check: a flag and optionally the reason it cannot be deleted.
    ''' </summary>
    Public Class DBObjectDeleteableInfo

        ''' <summary>
        ''' Initializer-Constructor to create a DBObjectDeleteAbleInfo-object with the given DeleteInfo.
        ''' </summary>
        ''' <param name="pbDeletable">Determines whether DBObject is deletable</param>
        ''' <remarks>Initializer-Constructor to create a DBObjectDeleteAbleInfo-object with the given DeleteInfo.</remarks>
        Sub New(pbDeletable As Boolean)
            ' Reason stays Nothing with this constructor.
            mbDeletable = pbDeletable
        End Sub

        ''' <summary>
        ''' Initializer-Constructor to create a DBObjectDeleteAbleInfo-object with the given DeleteInfo and DeleteInfo-Reason.
        ''' </summary>
        ''' <param name="pbDeletable">Determines whether DBObject is deletable</param>
        ''' <param name="pstrReason">Reason why DBObject is undeletable</param>
        ''' <remarks>Initializer-Constructor to create a DBObjectDeleteAbleInfo-object with the given DeleteInfo and DeleteInfo-Reason.</remarks>
        Sub New(pbDeletable As Boolean, pstrReason As String)
            mbDeletable = pbDeletable
            mstrReason = pstrReason
        End Sub

        ''' <summary>
        ''' Returns property-value
        ''' </summary>
        ''' <value>Returns the value of member <see cref="IsDeletable"/>.</value>
        ''' <returns>Member <see cref="IsDeletable"/></returns>
        ''' <remarks>Value of Member <see cref="IsDeletable"/></remarks>
        ReadOnly Property IsDeletable() As Boolean
            Get
                Return mbDeletable
            End Get
        End Property

        ''' <summary>
        ''' Returns property-value
        ''' </summary>
        ''' <value>Returns the value of member <see cref="Reason"/>.</value>
        ''' <returns>Member <see cref="Reason"/></returns>
        ''' <remarks>Value of member <see cref="Reason"/></remarks>
        ReadOnly Property Reason() As String
            Get
                ' Nothing when built with the one-argument constructor. The flag and reason are
                ' not checked against each other, so a deletable result may still carry a reason.
                Return mstrReason
            End Get
        End Property

        ''' <summary>Member of property <see cref="IsDeletable"/></summary>
        ''' <remarks>Determines whether DBObject is deletable</remarks>
        Private mbDeletable As Boolean

        ''' <summary>Member of property <see cref="Reason"/></summary>
        ''' <remarks>Reason why DBObject is undeletable</remarks>
        Private mstrReason As String
    End Class
End Namespace
