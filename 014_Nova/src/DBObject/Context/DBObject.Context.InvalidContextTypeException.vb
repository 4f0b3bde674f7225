Namespace DBObject.Context

  ''' <summary>
  ''' A context is not of the type an operation needs.
  ''' </summary>
  Public Class InvalidContextTypeException
    Inherits InvalidCastException

    Public Sub New(ByVal context As IContext, ByVal expectedType As Type)
      MyBase.New("Der Context vom Typ [" & If(context Is Nothing, "Nothing", context.GetType.FullName) &
                 "] ist nicht vom verlangten Typ [" & expectedType.FullName & "].")
      Me.Context = context
      Me.ExpectedType = expectedType
    End Sub

    Public ReadOnly Property Context As IContext

    Public ReadOnly Property ExpectedType As Type

  End Class

End Namespace
