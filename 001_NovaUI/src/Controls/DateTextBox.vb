Imports System.Globalization

''' <summary>
''' A text box for a date: the mask follows the short date pattern of the current culture (two digits
''' for day and month, four for the year), and Value gives the date typed in, or Nothing when the
''' text is no valid date.
''' </summary>
Public Class DateTextBox
   Inherits MaskedTextBox

   Public Sub New()
      ValidatingType = GetType(Date)
      SetMask()
   End Sub

   ''' <summary>
   ''' The date typed in; Nothing while the mask is not complete or the text is no date. Parsed
   ''' here, as Mono's MaskedTextBox has no ValidateText.
   ''' </summary>
   Public ReadOnly Property Value As Date?
      Get
         Dim result As Date
         If MaskCompleted AndAlso Date.TryParse(Text, Culture, DateTimeStyles.None, result) Then Return result
         Return Nothing
      End Get
   End Property

   ''' <summary>
   ''' "dd.MM.yyyy" and "M/d/yyyy" both give "00/00/0000"; the mask's "/" shows the culture's date
   ''' separator.
   ''' </summary>
   Private Sub SetMask()
      Dim pattern As New Text.StringBuilder
      Dim lastPart As Char = Nothing
      For Each c In Culture.DateTimeFormat.ShortDatePattern
         Select Case c
            Case "d"c, "M"c, "y"c
               If c <> lastPart Then pattern.Append(If(c = "y"c, "0000", "00"))
               lastPart = c
            Case Else
               If lastPart <> "/"c Then pattern.Append("/"c)
               lastPart = "/"c
         End Select
      Next
      Mask = pattern.ToString()
   End Sub

End Class
