' Holds series, size, ratio and stage count as one key with value equality, so two separately
' built instances with the same four values act as the same dictionary or hash-set key.
Namespace Entities
Public Class GetriebeStrukturKey
    Public Property Baureihe As String         'Baureihe varchar(128) NOT NULL,
    Public Property Baugroesse As Integer      'Baugroesse varchar(128) NOT NULL,
    Public Property Uebersetzung As Double         'Uebersetzung float NOT NULL,
    Public Property AnzStufen As Integer       'AnzStufen varchar(128) NOT NULL,
    Public Sub New(baureihe As String, baugroesse As Integer, uebersetzung As Double, anzStufen As Integer)
        Me.Baureihe = baureihe
        Me.Baugroesse = baugroesse
        Me.Uebersetzung = uebersetzung
        Me.AnzStufen = anzStufen
    End Sub
    Public Overrides Function GetHashCode() As Integer
        ' Hashes the same four fields that Equals compares, so equal keys get equal hashes.
        Return (Me.Baureihe, Me.Baugroesse, Me.Uebersetzung, Me.AnzStufen).GetHashCode()
    End Function
    Public Overrides Function Equals(obj As Object) As Boolean
        ' Requires the exact same runtime type, so a subclass instance never equals a base
        ' instance.
        If obj Is Nothing OrElse Not Me.GetType() Is obj.GetType() Then
            Return False
        End If

        Dim p As GetriebeStrukturKey = CType(obj, GetriebeStrukturKey)
        ' The ratio uses exact Double equality, so 3.0 and 2.9999999 make different keys.
        Return Me.Baureihe = p.Baureihe AndAlso Me.Baugroesse = p.Baugroesse AndAlso Me.Uebersetzung = p.Uebersetzung AndAlso Me.AnzStufen = p.AnzStufen
    End Function
End Class
End Namespace
