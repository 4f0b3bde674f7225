Namespace Actions
  ''' <summary>
  ''' Actionbasisklasse mit Integriertem PercentageChanged
  ''' </summary>
  Public MustInherit Class FileAction
    Protected mintPercentage As Integer
    Protected mFile As Model.File

    Public MustOverride Sub Execute()


    Public Event Finished As System.EventHandler
    Public Event PercentageChanged As System.EventHandler

    Friend Sub New(ByVal pFile As Model.File)
      Me.mFile = pFile
    End Sub

    ''' <summary>
    ''' Die Datei, welche abgearbeitet wird.
    ''' </summary>
    Public ReadOnly Property File() As Model.File
      Get
        Return mFile
      End Get
    End Property

    ''' <summary>
    ''' True, wenn die Aktion noch am laufen ist
    ''' </summary>
    Public ReadOnly Property Busy() As Boolean
      Get
        Select Case mintPercentage
          Case 100
            Return False
          Case Else
            Return True
        End Select
      End Get
    End Property


    ''' <summary>
    ''' Fortschritt der Aktion in Prozent.
    ''' </summary>
    Public ReadOnly Property Percentage() As Integer
      Get
        Return mintPercentage
      End Get
    End Property

    Protected Sub Finish()
      mintPercentage = 100
      RaiseEvent PercentageChanged(Me, New System.EventArgs)
      RaiseEvent Finished(Me, New System.EventArgs)
    End Sub

    Protected Sub PercentageChange()
      RaiseEvent PercentageChanged(Me, New System.EventArgs)
    End Sub

  End Class
End Namespace
