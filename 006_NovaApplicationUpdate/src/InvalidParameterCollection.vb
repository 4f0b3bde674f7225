' Records configuration parameters that failed a check and turns them into a readable report. Each
' InvalidParameter holds a key, a value and a reason, and renders itself as three lines.
' InvalidParameterCollection is a plain list of these. Its GetResult joins every entry's text
' under a heading and a closing request, or returns an empty string when nothing was added.
Option Explicit On

Imports System.Collections.Generic
Imports System.Text

Public Class InvalidParameter
    ''' <summary>
    ''' All three properties have private setters, so an instance keeps the values given here;
    ''' callers can read them but never change them.
    ''' </summary>
    Public Sub New(ByVal pstrParameterKey As String, ByVal pstrParameterValue As String, ByVal pReason As InvalidParameterReason)
        ParameterKey = pstrParameterKey
        ParameterValue = pstrParameterValue
        Reason = pReason
    End Sub

    Private mstrParameterKey As String
    Public Property ParameterKey() As String
        Get
            Return mstrParameterKey
        End Get
        Private Set(ByVal Value As String)
            mstrParameterKey = Value
        End Set
    End Property

    Private mstrParameterValue As String
    Public Property ParameterValue() As String
        Get
            Return mstrParameterValue
        End Get
        Private Set(ByVal Value As String)
            mstrParameterValue = Value
        End Set
    End Property

    Private mReason As InvalidParameterReason
    Public Property Reason() As InvalidParameterReason
        Get
            Return mReason
        End Get
        Private Set(ByVal Value As InvalidParameterReason)
            mReason = Value
        End Set
    End Property

    Public Enum InvalidParameterReason
        ParameterExists
        DirExists
        InstallRights
    End Enum

    Public Overrides Function ToString() As String
        Dim lstrToString As New StringBuilder
        lstrToString.Append("Parameter [")
        lstrToString.Append(ParameterKey)
        lstrToString.AppendLine("]")
        lstrToString.Append("Value [")
        lstrToString.Append(ParameterValue)
        lstrToString.AppendLine("]")
        lstrToString.Append("Reason: ")

        ' The ParameterExists reason is reported to the user as an unconfigured parameter. Any
        ' value outside the three handled members, such as an integer cast to the enum, reaches
        ' Case Else and throws. A new enum member therefore needs its own case here before
        ' ToString can describe it.
        Select Case Reason
            Case InvalidParameterReason.ParameterExists
                lstrToString.Append("Parameter has not been configured.")
            Case InvalidParameterReason.DirExists
                lstrToString.Append("Directory does not exist.")
            Case InvalidParameterReason.InstallRights
                lstrToString.Append("Insufficient permissions on the directory.")
            Case Else
                Throw New NotImplementedException("Description for InvalidParameterReason [" & Reason & "] has not been implemented.")
        End Select

        Return lstrToString.ToString
    End Function
End Class

Public Class InvalidParameterCollection
    Inherits List(Of InvalidParameter)

    Public Sub New()
        MyBase.New()
    End Sub

    Public Function GetResult() As String
        ' An empty collection yields an empty string, so a caller can test for "no invalid
        ' parameters" by checking for an empty result.
        If Me.Count = 0 Then
            Return ""
        Else
            Dim lstrResult As New StringBuilder
            lstrResult.Append("Invalid Parameters: ")
            For Each lParameterError As InvalidParameter In Me
                ' AppendLine(vbNewLine) writes two line breaks, which leaves a blank line before
                ' each entry and before the closing request.
                lstrResult.AppendLine(vbNewLine)
                lstrResult.Append(lParameterError.ToString)
            Next
            lstrResult.AppendLine(vbNewLine)
            lstrResult.Append("Please re-check your configuration.")
            Return lstrResult.ToString
        End If
    End Function
End Class
