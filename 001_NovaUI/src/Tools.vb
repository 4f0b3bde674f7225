''' <summary>
''' Dialog helpers of the user interface. The data helpers (N2Str, N2Int, ...) stay in Nova.Tools.
''' </summary>
Public Class Tools

   Public Enum MsgBoxQuestionID
      ''' <summary>Yes and No.</summary>
      YesNo = 1
      ''' <summary>Yes, No and Cancel.</summary>
      YesNoCancel = 2
      ''' <summary>Asks whether changes are to be saved: Yes saves, No discards, Cancel stays.</summary>
      AskSave = 3
   End Enum

   Private Sub New()
   End Sub

   ''' <summary>
   ''' Asks a question with Yes and No.
   ''' </summary>
   Public Shared Function MsgBoxQuestion(prompt As String) As MsgBoxResult
      Return MsgBoxQuestion(prompt, MsgBoxQuestionID.YesNo)
   End Function

   ''' <summary>
   ''' Asks a question with the buttons that id names and returns the button chosen.
   ''' </summary>
   Public Shared Function MsgBoxQuestion(prompt As String, id As MsgBoxQuestionID) As MsgBoxResult
      Dim buttons As MsgBoxStyle
      Select Case id
         Case MsgBoxQuestionID.YesNo
            buttons = MsgBoxStyle.YesNo
         Case MsgBoxQuestionID.YesNoCancel, MsgBoxQuestionID.AskSave
            buttons = MsgBoxStyle.YesNoCancel
         Case Else
            Throw New ArgumentOutOfRangeException(NameOf(id))
      End Select
      Return MsgBox(prompt, buttons Or MsgBoxStyle.Question)
   End Function

End Class
