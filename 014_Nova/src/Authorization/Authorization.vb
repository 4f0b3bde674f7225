Namespace Authorization

  ''' <summary>
  ''' The values are explicit, so Or is 0, And is 1 and ACL is 2; a default-initialized value reads
  ''' as Or.
  ''' </summary>
  Public Enum OperatorFlag As Integer
    [Or] = 0
    [And] = 1
    ACL = 2
  End Enum

  Public Interface IAuthorized
    ''' <summary>
    ''' Gets a value indicating whether the right is definitely denied.
    ''' </summary>
    ''' <value>
    ''' <c>true</c> if the right is directly denied; otherwise, <c>false</c>.
    ''' </value>
    ReadOnly Property Denied(ByVal pstrRight As String) As Boolean
    ''' <summary>
    ''' Gets a value indicating whether the right is granted.
    ''' </summary>
    ''' <value>
    ''' <c>true</c> if the right is granted; otherwise, <c>false</c>.
    ''' </value>
    ReadOnly Property Effective(ByVal pstrRight As String) As Boolean
    ReadOnly Property Members() As IAuthorizedCollection
  End Interface

End Namespace
