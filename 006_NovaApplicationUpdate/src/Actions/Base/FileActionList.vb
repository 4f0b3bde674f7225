' Runs a list of file actions one after another and merges their events into list-wide progress
' and completion. Add and Remove attach and detach the list's handlers, so actions must pass
' through these overloads; a call through a List(Of FileAction) reference reaches the base Add and
' skips the wiring. _aktiveDateien gates Execute: it is raised before each action starts and
' lowered after that action raises Finished.
Imports System.Collections.Generic
Imports Nova.ApplicationUpdate.Model

Namespace Actions.Base
Public Class FileActionList
  Inherits List(Of FileAction)

  ' Variables
  Protected mintPercentage As Integer

  Protected _aktiveDateien As Integer

  ' Events 
  Public Event Finished As EventHandler
  Public Event PercentageChanged As EventHandler
  Public Event ShowStatus As EventHandler

  ''' <summary>
  ''' Executes the actions
  ''' </summary>
  Public Sub Execute()
    ' An empty list reports Finished at once, because no action would ever raise it.
    If (Me.Count = 0) Then RaiseEvent Finished(Me, New EventArgs) : Exit Sub
    For Each action As FileAction In Me
      ' Waits, pumping the UI message loop, until the previous action has finished; each pass
      ' re-raises PercentageChanged with the waiting action as sender.
      While _aktiveDateien > 0
        System.Windows.Forms.Application.DoEvents()
        RaiseEvent PercentageChanged(action, New EventArgs)
      End While
      _aktiveDateien += 1 '  läuft in eigenem Thread
      action.Execute()
    Next
  End Sub


  Public ReadOnly Property Busy() As Boolean
    Get
      For Each action As FileAction In Me
        If (action.Busy) Then Return True
      Next
      Return False
    End Get
  End Property

  Public ReadOnly Property Percentage() As Integer
    Get
      Return mintPercentage
    End Get
  End Property


  ''' <summary>
  ''' Adds a File Type to the list
  ''' </summary>
  Public Overloads Sub Add(ByVal value As FileAction)
    AddHandler value.Finished, AddressOf OnActionFinished
    AddHandler value.PercentageChanged, AddressOf OnActionPercentageChanged
    MyBase.Add(value)
  End Sub

  ''' <summary>
  ''' Removes a File Type from the list
  ''' </summary>
  Public Overloads Sub Remove(ByVal value As FileAction)
    MyBase.Remove(value)
    RemoveHandler value.Finished, AddressOf OnActionFinished
    RemoveHandler value.PercentageChanged, AddressOf OnActionPercentageChanged
  End Sub

  Private Sub OnActionFinished(ByVal sender As Object, ByVal e As EventArgs)
    ' Actions not yet started sit at 0 and count as busy, so the list's Finished fires only when
    ' the last action reaches 100; the counter drops after that event.
    If (Not Busy) Then RaiseEvent Finished(Me, New EventArgs)
    _aktiveDateien -= 1
  End Sub

  Private Sub OnActionPercentageChanged(ByVal sender As Object, ByVal e As EventArgs)
    mintPercentage = Me.GetTotalPercentage()
    RaiseEvent PercentageChanged(sender, e)
  End Sub

  Private Function GetTotalPercentage() As Integer
    Dim action As FileAction
    Dim numerator As Double
    Dim denominator As Double
    For Each action In Me
      denominator += action.File.Size
      ' Weights each action by file size: sizes 200 and 600 at 50% and 100% give 700 over 800, and
      ' CInt turns 87.5 into 88; an empty list or zero total size returns 0.
      numerator += ((action.File.Size / 100) * action.Percentage)
    Next action
    If (denominator = 0) Then
      Return 0
    Else
      Return CInt((numerator / denominator) * 100)
    End If
  End Function

End Class
End Namespace
