' Lets the user type an arithmetic expression into a drop-down text box behind a calculator icon
' and evaluates it in the background with the effective number format. Typing goes through a
' delayed handler before evaluation, while Enter or a click on the status icon finishes editing at
' once and raises Validating and then Validated with the result. A waiting bar and a status icon
' swap places to show whether an evaluation is pending, succeeded or failed. Every evaluation uses
' the current shared token source, which CancelEvaluation cancels and replaces before each new
' one, and a separator setting change triggers a fresh evaluation.
Imports System.Threading
Imports NORROVIO.DriveControl
Imports NORROVIO.Extensions
Imports NORROVIO.UI.Common
Imports NORROVIO.UI.Einstellungen
Imports Nova.Expressions.Evaluator
Imports PELNOVAN.Tools
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.Layouts

Namespace UI.Controls
Public Class CalculatorDropDownButtonElement : Inherits RadDropDownButtonElement

    ''' <summary>
    ''' One evaluator is shared by all instances and is created only when the first evaluation needs
    ''' it.
    ''' </summary>
    Private ReadOnly Shared ExpressionEvaluator As Lazy(Of Evaluator) = New Lazy(Of Evaluator)()
    ''' <summary>
    ''' Supplies the current value of whatever this calculator edits; it is compared with the last
    ''' result whenever the drop-down opens.
    ''' </summary>
    Private ReadOnly _getInputValue As Func(Of Double)
    ''' <summary>
    ''' Stays Nothing until the first evaluation completes, which is why OnDropDownOpened reads it
    ''' with ?.
    ''' </summary>
    Private _evaluationResult As EvaluationResult(Of Double)
    ''' <summary>
    ''' Its token is passed to Task.Run; CancelEvaluation swaps in a new source, so each evaluation
    ''' reads whichever one is current.
    ''' </summary>
    Private _tokenSource As CancellationTokenSource = New CancellationTokenSource()

    Private WithEvents _calculationTextBox As RadTextBoxElement
    Private WithEvents _validityPictureBox As NorrovioPictureBoxElement
    Private WithEvents _waitingBar As RadWaitingBarElement

    Private WithEvents _delayedTextChangedHandler As DelayedControlEventHandler = New DelayedControlEventHandler(500)

    Public Event Validating As EventHandler
    Public Event Validated As EventHandler(Of EventArgs(Of EvaluationResult(Of Double)))

    Public Sub New(getInputValue As Func(Of Double))
        _getInputValue = getInputValue

        MaxSize = New Size(16, 16)
        DisplayStyle = DisplayStyle.Text
        SvgImage = My.Resources.CalculatorSvg
        ShowArrow = False

        BorderElement.Visibility = ElementVisibility.Collapsed
        ActionButton.ButtonFillElement.Visibility = ElementVisibility.Collapsed
        CreateChildItems()

        ' The application event is shared, so DisposeManagedResources removes this handler;
        ' otherwise the event source would keep the element alive.
        AddHandler Application.AnwendungseinstellungenGeaendert, AddressOf Application_AnwendungseinstellungGeaendert
    End Sub

    Protected Overrides ReadOnly Property ThemeEffectiveType As Type
        Get
            Return GetType(RadDropDownButtonElement)
        End Get
    End Property

    Protected Overrides Sub OnDropDownOpened(e As EventArgs)
        MyBase.OnDropDownOpened(e)

        ' An expression is kept only if it produced the current value. For example, input 12 with
        ' last result 10 clears the text, input 10 keeps it, and with no result yet the Nothing
        ' never equals a value, so the text is cleared.
        If Not Nullable.Equals(_getInputValue.Invoke(), _evaluationResult?.Result) Then
            _calculationTextBox.Text = Nothing
        End If

        _calculationTextBox.Focus()
    End Sub

    Protected Overrides Sub DisposeManagedResources()
        MyBase.DisposeManagedResources()

        _tokenSource?.Dispose()
        _delayedTextChangedHandler?.Dispose()

        RemoveHandler Application.AnwendungseinstellungenGeaendert, AddressOf Application_AnwendungseinstellungGeaendert
    End Sub

    Private Sub CalculationTextBox_TextChanged(sender As Object, e As EventArgs) Handles _calculationTextBox.TextChanged
        ' Keystrokes are forwarded to the delayed handler instead of being evaluated directly, so
        ' its DelayedEvent, not each character, starts an evaluation.
        _delayedTextChangedHandler.OriginalEventHandler(sender, e)
    End Sub

    Private Sub CreateChildItems()
        _waitingBar = CreateWaitingBar()
        _validityPictureBox = CreatePictureBox()
        _calculationTextBox = CreateTextBox()
        Dim container = New DockLayoutPanel()
        container.Children.Add(_waitingBar)
        container.Children.Add(_validityPictureBox)
        container.Children.Add(_calculationTextBox)

        Dim item = New RadItem With {
            .Padding = New Padding(3)
            }
        item.Children.Add(container)
        Items.Add(item)
    End Sub

    Private Shared Function CreateTextBox() As RadTextBoxElement
        Dim textBox = New RadTextBoxElement With {
            .MinSize = New Size(123, 0)
        }
        DockLayoutPanel.SetDock(textBox, Dock.Left)
        Return textBox
    End Function

    Private Shared Function CreatePictureBox() As NorrovioPictureBoxElement
        Dim pictureBox = New NorrovioPictureBoxElement With {
            .SvgImage = My.Resources.ValidSvg
        }
        ' The icon and the waiting bar get the same 20x20 right-docked slot; SetValidity makes
        ' only one of them visible at a time.
        InitSubElement(pictureBox)
        Return pictureBox
    End Function

    Private Shared Function CreateWaitingBar() As RadWaitingBarElement
        Dim waitingBar As RadWaitingBarElement = NORROVIOLadekringel.CreateWaitingBarElement()
        waitingBar.Visibility = ElementVisibility.Collapsed
        InitSubElement(waitingBar)
        ' Starting the animation while the bar is still collapsed means it is already running
        ' whenever SetValidity shows it.
        waitingBar.StartWaiting()
        Return waitingBar
    End Function

    Private Shared Sub InitSubElement(element As RadElement)
        element.Margin = New Padding(3, 0, 0, 0)
        element.MinSize = New Size(20, 20)
        element.MaxSize = New Size(20, 20)
        element.Alignment = ContentAlignment.MiddleLeft
        DockLayoutPanel.SetDock(element, Dock.Right)
    End Sub

    Private Sub CancelEvaluation()
        _tokenSource?.Cancel(True)
        ' The cancelled source is disposed before being replaced, so only the new one is ever
        ' handed to Task.Run.
        _tokenSource?.Dispose()
        _tokenSource = New CancellationTokenSource()
    End Sub

    Private Enum Validity
        Pending
        Valid
        Warning
    End Enum

    Private Sub SetValidity(status As Validity)
        Select Case status
            Case Validity.Pending
                _waitingBar.Visibility = ElementVisibility.Visible
                _validityPictureBox.Visibility = ElementVisibility.Collapsed
            Case Validity.Valid
                _waitingBar.Visibility = ElementVisibility.Collapsed
                _validityPictureBox.Visibility = ElementVisibility.Visible
                _validityPictureBox.SvgImage = My.Resources.ValidSvg
            Case Validity.Warning
                _waitingBar.Visibility = ElementVisibility.Collapsed
                _validityPictureBox.Visibility = ElementVisibility.Visible
                _validityPictureBox.SvgImage = My.Resources.WarningSvg
            Case Else
                ' Guards against a Validity value that is added later without its own case.
                Throw New UnhandledEnumValueException(status)
        End Select
    End Sub

    Private Async Sub Application_AnwendungseinstellungGeaendert(sender As Object, e As EinstellungenGeaendertEventArgs)
        ' Only a separator change requires a new evaluation; the other settings leave the result
        ' unchanged.
        If e.Einstellung.HasFlag(Einstellung.Trennzeichen) Then
            ' einziges betroffenes Attribut ist das Trennzeichen
            ' NumberFormatProvider wird geändert und die ExpressionEvaluator funktioniert damit schon richtig.
            ' Es müssen jedoch die Daten noch neu ausgewertet werden

            Await UpdateEvaluationResultAsync()
        End If
    End Sub

    Private Async Sub DelayedTextChangedHandler_DelayedEvent(sender As Object, e As DelayedEventArgs) Handles _delayedTextChangedHandler.DelayedEvent
        ' The timer raises this on a thread-pool thread, so it runs again on the UI thread.
        If ElementTree.Control.InvokeRequired Then
            ' Posts the same handler with the same arguments to the UI thread and stops here, so
            ' the steps below only run on that thread.
            ElementTree.Control.BeginInvoke(New EventHandler(Of DelayedEventArgs)(AddressOf DelayedTextChangedHandler_DelayedEvent), sender, e)
            Return
        End If
        ' Cancelling first means a newer text change replaces the token that any not-yet-started
        ' earlier evaluation is waiting on.
        CancelEvaluation()
        Await UpdateEvaluationResultAsync()
    End Sub

    Private Async Sub CalculationTextBox_KeyUp(sender As Object, e As Windows.Forms.KeyEventArgs) Handles _calculationTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            Await EndEditAsync()
            e.Handled = True
        End If
    End Sub

    Private Async Sub ValidityPictureBox_MouseDown(sender As Object, e As Windows.Forms.MouseEventArgs) Handles _validityPictureBox.MouseDown

        Await EndEditAsync()
    End Sub

    Private Async Function EndEditAsync() As Task

        CancelEvaluation()
        ' Validating is raised after the pending evaluation is cancelled, so listeners know a
        ' final result is about to follow.
        RaiseEvent Validating(Me, EventArgs.Empty)
        Using enabling = New TempValue(Of Boolean)(_calculationTextBox.Enabled, Sub(e) _calculationTextBox.Enabled = e, False, Nothing)
            Await UpdateEvaluationResultAsync()

        End Using

        ' On failure focus returns to the text box so the user can correct the expression;
        ' Validated is still raised with the failed result.
        If Not _evaluationResult.EvaluationSuccessful Then
            _calculationTextBox.Focus()
        End If

        RaiseEvent Validated(Me, New EventArgs(Of EvaluationResult(Of Double))(_evaluationResult))
        Return
    End Function

    Private Async Function UpdateEvaluationResultAsync() As Task

        SetValidity(Validity.Pending)
        ' Evaluation runs on a pool thread using the effective number format, so a changed
        ' separator alters how the same text is parsed.
        _evaluationResult = Await Task.Run(Function() ExpressionEvaluator.Value.Evaluate(Of Double)(_calculationTextBox.Text, ZahlenformatManager.Instance.GetEffektivesZahlenFormat()), _tokenSource.Token)

        ' Success shows the valid icon, and any failure shows the warning icon.
        SetValidity(If(_evaluationResult.EvaluationSuccessful, Validity.Valid, Validity.Warning))

    End Function
End Class
End Namespace
