Imports System.Reflection
Imports NORROVIO.DriveControl.Entities

Namespace Comparer
''' <summary>
''' Tells whether two user motors hold the same data: every settable value of the motor
''' (texts, numbers, flags, dates) except the record number and the bookkeeping of who entered or
''' changed it when. Used when a project file brings a user motor that the database already has.
''' </summary>
Public Class BenutzerMotorComparer
    Implements IEqualityComparer(Of Motor)

    Public Shared ReadOnly Property Instance As New BenutzerMotorComparer

    Private Shared ReadOnly NichtVerglichen As String() = {NameOf(Motor.MotorenId), NameOf(Motor.MotorenNr), NameOf(Motor.Bearbeiter), NameOf(Motor.Erfassungsdatum), NameOf(Motor.Änderungsdatum)}

    Private Shared ReadOnly Werte As PropertyInfo() = GetType(Motor).GetProperties().
        Where(Function(p) p.CanRead AndAlso p.CanWrite AndAlso (p.PropertyType.IsPrimitive OrElse p.PropertyType Is GetType(String) OrElse p.PropertyType Is GetType(Date)) AndAlso Not NichtVerglichen.Contains(p.Name)).ToArray()

    Public Overloads Function Equals(x As Motor, y As Motor) As Boolean Implements IEqualityComparer(Of Motor).Equals
        If x Is y Then Return True
        If x Is Nothing OrElse y Is Nothing Then Return False
        Return Werte.All(Function(p) Object.Equals(p.GetValue(x), p.GetValue(y)))
    End Function

    Public Overloads Function GetHashCode(motor As Motor) As Integer Implements IEqualityComparer(Of Motor).GetHashCode
        Return motor.GetKey().GetHashCode()
    End Function
End Class
End Namespace
