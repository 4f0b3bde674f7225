' Holds the data for comparing expected and actual calculation results: one result per file and
' Regelstrecke, plus progress event data with a derived percentage. A second holder pairs one
' comparison result with the expected and actual RegelstreckenTest objects.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Serialization.V5

Namespace UnitTesting

  Public Class ComparisonProgressChangedEventArgs
    Inherits EventArgs

    Public Sub New(currentStep As Integer, totalSteps As Integer)
      MyBase.New()

      Me.CurrentStep = currentStep
      Me.TotalSteps = totalSteps
    End Sub

    Public Property CurrentStep As Integer
    Public Property TotalSteps As Integer

    Public ReadOnly Property Percentage As Double
      Get
        ' CurrentStep * 100 stays an Integer, and "/" then divides as Double, so step 3 of 8 gives
        ' 37.5 rather than 37.
        Return Me.CurrentStep * 100 / Me.TotalSteps
      End Get
    End Property

  End Class

  ''' <summary>
  ''' Einfaches Ergebnis-Objekt
  ''' </summary>
  Public Class ErgebnisComparisonResult

    ''' <summary>
    ''' The caller decides isOk; the constructor only stores it and does not compare expected with
    ''' actual.
    ''' </summary>
    Public Sub New(dateiname As String, regelstrecke As String, expected As KalkulationsErgebnis, actual As KalkulationsErgebnis, isOk As Boolean, Optional hinweis As String = Nothing)
      Me._Dateiname = dateiname
      Me._Regelstrecke = regelstrecke
      Me._Expected = expected
      Me._Actual = actual
      Me._IsOk = isOk
      Me._Hinweis = hinweis

      ' Null-conditional access gives Nothing when actual or its Key is missing, and then the name
      ' falls back to expected's key name, which may also be Nothing.
      Me._Name = actual?.Key?.Name
      If (String.IsNullOrEmpty(Me.Name)) Then
        Me._Name = expected?.Key?.Name
      End If
    End Sub

    Public ReadOnly Property Dateiname As String
    Public ReadOnly Property Regelstrecke As String
    Public ReadOnly Property Expected As KalkulationsErgebnis
    Public ReadOnly Property Actual As KalkulationsErgebnis
    Public ReadOnly Property Name As String
    Public ReadOnly Property IsOk As Boolean
    Public ReadOnly Property Hinweis As String

  End Class

  ''' <summary>
  ''' Einfaches Ergebnis-Objekt
  ''' </summary>
  Public Class ErgebnisComparisonResultMitRegelstreckenTest

    Public Property ErgebnisComparisonResult As ErgebnisComparisonResult
    Public Property Actual As NORROVIO.Serialization.V5.RegelstreckenTest.RegelstreckenTest
    Public Property Expected As NORROVIO.Serialization.V5.RegelstreckenTest.RegelstreckenTest

  End Class

End Namespace
