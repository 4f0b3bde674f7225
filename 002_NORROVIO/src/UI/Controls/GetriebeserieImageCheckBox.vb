' An image check box that also holds a Baureihe string, which it stores and returns unchanged.
Option Infer On

Namespace UI.Controls
Public Class GetriebeserieImageCheckBox
    Inherits NORROVIO.UI.Controls.ImageCheckBox

    Private _Baureihe As String
    Public Property Baureihe As String
        Get
            Return _Baureihe
        End Get
        Set(value As String)
            _Baureihe = value
        End Set
    End Property


End Class
End Namespace
