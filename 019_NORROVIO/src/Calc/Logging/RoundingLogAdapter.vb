' Wraps an NLog logger behind Info overloads for one, two, three or any number of Double
' arguments; each overload returns without writing anything.
Namespace NORROVIO.Calc.Logging
  Public Class RoundingLogAdapter
    Private ReadOnly m_Logger As NLog.ILogger

    Public Sub New(logger As NLog.ILogger)
      m_Logger = logger

    End Sub

    Public Sub Info(message As String, argument As Double)
    End Sub

    Public Sub Info(message As String, argument1 As Double, argument2 As Double)
    End Sub

    Public Sub Info(message As String, argument1 As Double, argument2 As Double, argument3 As Double)
    End Sub

    Public Sub Info(message As String, ParamArray arguments() As Double)
    End Sub

    ''' <summary>
    ''' Always True, regardless of how the wrapped logger is configured.
    ''' </summary>
    Public ReadOnly Property IsInfoDisabled As Boolean
      Get
        Return True
      End Get
    End Property

  End Class
End Namespace
