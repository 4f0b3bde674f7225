''' <summary>
''' Carries an old and a new value of any type. By default the constructor throws ArgumentException
''' when EqualityComparer(Of T).Default finds them equal; passing ensureChange False allows equal
''' values, such as Nothing to Nothing.
''' </summary>
Public Class ValueChangedEventArgs(Of T)
    Inherits EventArgs

    Private _OldValue As T
    Private _NewValue As T

    Public Sub New(oldValue As T, newValue As T, Optional ensureChange As Boolean = True)
        If ensureChange AndAlso EqualityComparer(Of T).Default.Equals(oldValue, newValue) Then
            Throw New ArgumentException("Old value does not differ from new value.")
        End If
        _OldValue = oldValue
        _NewValue = newValue
    End Sub

    Public ReadOnly Property OldValue As T
        Get
            Return _OldValue
        End Get
    End Property

    Public ReadOnly Property NewValue As T
        Get
            Return _NewValue
        End Get
    End Property
End Class
