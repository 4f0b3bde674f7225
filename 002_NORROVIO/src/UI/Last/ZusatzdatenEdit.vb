' Shows one row control per additional-data default of the current app, each bound to the matching
' item of the first single segment, and on accept copies every row's const flag, start and end
' values back into the additional-data items of all time intervals. Rows are created during Load,
' stacked vertically and named by their zero-based index; WriteData relies on that name to find
' each row again. An inertia-calculator change raised by any row is pushed to every row and
' assigned to every interval. Closing unhooks those row events and, if edits were made without
' accepting, asks whether to save.
Imports NORROVIO.Extensions
Imports NORROVIO.Load
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.Lib.Rechner.Mtr
Imports NORROVIO.UI.Last.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.UI.Common
Imports Nova.UI

Namespace UI.Last
Public Class ZusatzdatenEdit
    Inherits NorrovioForm

    ''' <summary>
    ''' Row names are this prefix plus the zero-based index, e.g. "SegmentZusatzdatenRow2" for the
    ''' third row.
    ''' </summary>
    Private Const SegmentZusatzdatenControlName = "SegmentZusatzdatenRow"

    Private ReadOnly _norrovioApps As NORROVIOApps
    Private ReadOnly _currentZeitintervall As ZeitIntervall
    Private ReadOnly _zeitintervalle As ZeitIntervallCollection
    ''' <summary>
    ''' Rows subscribed to the inertia-calculator event, kept so new values can be pushed to them
    ''' and the handlers removed or re-added on closing.
    ''' </summary>
    Private ReadOnly _massenTraegheitGeaendertEventSegment As ICollection(Of SegmentZusatzDatenRow)
    ''' <summary>
    ''' True while the form fills its own controls, so change-monitor events raised during setup do
    ''' not mark the dialog as changed.
    ''' </summary>
    Private _changeIntern As Boolean

    Public Sub New(ByVal zeitintervalle As ZeitIntervallCollection, norrovioApps As NORROVIOApps,
                   ByVal currentZeitintervall As ZeitIntervall)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        _zeitintervalle = zeitintervalle
        _norrovioApps = norrovioApps

        _currentZeitintervall = currentZeitintervall

        _massenTraegheitGeaendertEventSegment = New List(Of SegmentZusatzDatenRow)
        Changed = False
    End Sub

    Public Property Changed As Boolean

    Private Sub ChangeMonitorExtender_Changed(ByVal sender As Object, ByVal e As Nova.UI.Extender.ChangeMonitor.ChangedEventArgs) Handles ChangeMonitorExtender.Changed
        If _changeIntern Then Return
        SetChangeFlag(True)
    End Sub

    ''' <summary>
    ''' Every row receives the new value before the intervals do. The type test compares exact
    ''' types, so only instances of EinzelSegment itself take the first branch and every other
    ''' interval is cast to Bewegung.
    ''' </summary>
    Public Sub MassenTraegheitsRechnerGeaendertSegment(sender As Object, e As Gesamtsystem)
        If e Is Nothing Then Return

        For Each zusatzdatenRow In _massenTraegheitGeaendertEventSegment
            zusatzdatenRow.SetWert(e)
        Next

        For Each intervall In _zeitintervalle
            If intervall.GetType Is GetType(EinzelSegment) Then
                CType(intervall, EinzelSegment).Massentraegheitsrechner = e.Entity
            Else
                CType(intervall, Bewegung).Massentraegheitsrechner = e.Entity
            End If
        Next
    End Sub

    Private Sub ÜbernehmenButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ÜbernehmenButton.Click
        Cursor.Current = Cursors.WaitCursor

        ' Data is written before DialogResult is set to OK, so the closing handler sees OK and
        ' skips the save question.
        WriteData()
        DialogResult = DialogResult.OK
    End Sub

    Private Sub AbbrechenButton_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AbbrechenButton.Click
        Cursor.Current = Cursors.WaitCursor

        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Cursor.Current = Cursors.WaitCursor
        ' The previous flag is restored in Finally, so an exception during setup cannot leave
        ' change tracking switched off.
        Dim saveChangeIntern = _changeIntern
        Try

            _changeIntern = True

            Me.SetDefaultIcon
            SetTranslations()

            ReadData()
        Finally
            _changeIntern = saveChangeIntern
        End Try
    End Sub

    Private Sub SetTranslations()
        Text = gApp.Language.Text("Regelstrecke_Last")

        ÜbernehmenButton.Text = gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Sub SetChangeFlag(ByVal changedFlag As Boolean)
        ' Changed is sticky: once true it stays true, and only the No answer in the closing
        ' handler resets it.
        If Not Changed Then
            Changed = changedFlag
        End If
    End Sub

    Private Sub ReadData()
        SetZusatzDatenSteuerelemente()
    End Sub

    Private Sub WriteDataSegmentZusatzdaten(ByVal zusatzdatenItem As SegmentZusatzDatenItem, index As Integer)
        If zusatzdatenItem Is Nothing Then
            Return
        End If

        ' The index must match a row created in SetZusatzDatenSteuerelemente; item 2 reads from
        ' the control named with index 2.
        Dim segmentRow = CType(Controls(SegmentZusatzdatenControlName & index.ToString), SegmentZusatzDatenRow)

        zusatzdatenItem.ConstInput = segmentRow.ZusatzDatenItem.ConstInput
        zusatzdatenItem.StartWert = segmentRow.ZusatzDatenItem.StartWert
        zusatzdatenItem.EndWert = segmentRow.ZusatzDatenItem.EndWert
    End Sub

    Private Sub WriteData()
        For Each intervall In _zeitintervalle
            If TypeOf intervall Is EinzelSegment Then
                Dim segment = CType(intervall, EinzelSegment)
                For Each zusatzdaten In segment.ZusatzDatenList
                    ' IndexOf returns the first matching position, so the item's position in the
                    ' list selects its row.
                    Dim index = segment.ZusatzDatenList.IndexOf(zusatzdaten)
                    WriteDataSegmentZusatzdaten(zusatzdaten, index)
                Next
            Else
                Dim bewegungIntervall = CType(intervall, Bewegung)
                For Each zusatzdaten In bewegungIntervall.ZusatzDatenList
                    Dim index = bewegungIntervall.ZusatzDatenList.IndexOf(zusatzdaten)
                    ' Every segment's item at the same position receives that one row's values, so
                    ' all segments of a Bewegung share the dialog's settings.
                    For Each segmentzusatzdaten In zusatzdaten.SegmenteZusatzDaten
                        WriteDataSegmentZusatzdaten(segmentzusatzdaten, index)
                    Next

                    ' The entry counts as constant when any non-null segment item has ConstInput
                    ' set.
                    zusatzdaten.IsConst = zusatzdaten.SegmenteZusatzDaten.Any(Function(z) z IsNot Nothing AndAlso z.ConstInput)
                Next
            End If
        Next


    End Sub

    ''' <summary>
    ''' Uses the same exact-type dispatch as the event handler, reading the calculator from the
    ''' interval the dialog was opened for.
    ''' </summary>
    Private Function GetMassentraegheitsrechnerEntity() As DriveControl.Rechner.Mtr.Entities.Gesamtsystem
        If _currentZeitintervall.GetType Is GetType(EinzelSegment) Then
            Return CType(_currentZeitintervall, EinzelSegment).Massentraegheitsrechner
        Else
            Return CType(_currentZeitintervall, Bewegung).Massentraegheitsrechner
        End If
    End Function

    Private Sub SetZusatzDatenSteuerelemente()
        Dim primäresSegment = GetPrimäresSegment()

        Dim abstand = 35
        Dim links = 10
        Dim oben = 20

        Dim i = 0

        ' One Gesamtsystem instance is shared by all rows.
        Dim gesamtsystem = New Gesamtsystem(GetMassentraegheitsrechnerEntity)

        For Each daten As DatenDefaults In _norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults
            ' Row i is bound to item i of the primary segment, so that segment needs at least as
            ' many items as there are defaults.
            Dim newRow = New SegmentZusatzDatenRow(Me, daten, primäresSegment.ZusatzDatenItem(i), gesamtsystem)
            With newRow
                .Parent = Me

                .Name = SegmentZusatzdatenControlName & CStr(i)
                .Left = links

                AddHandler .MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertSegment
                _massenTraegheitGeaendertEventSegment.Add(newRow)

                ChangeMonitorExtender.SetObserve(newRow, True)
                ' Rows are 35 pixels apart from a top of 20: row 0 at 20, row 2 at 90.
                .Top = oben + (i * abstand)

            End With
            i += 1
        Next

        ' With 3 defaults: 3 * 35 + (3 + 20) + 75 = 203 pixels.
        Height = _norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count * abstand + (_norrovioApps.CurrentAppDefaults.ZusatzDatenDefaults.Count + 20) + 75
    End Sub

    Private Sub ZusatzdatenEdit_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Handlers are removed first on every close attempt; the Cancel branch adds them back.
        For Each zusatzdatenRow As SegmentZusatzDatenRow In _massenTraegheitGeaendertEventSegment
            RemoveHandler zusatzdatenRow.MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertSegment
        Next

        ' No question when nothing changed or the data was already accepted.
        If Not Changed OrElse DialogResult = DialogResult.OK Then Return

        Select Case Nova.UI.Tools.MsgBoxQuestion(gApp.Language.Text("norrovio_FrageDateiSpeichern"), Nova.UI.Tools.MsgBoxQuestionID.AskSave)
            Case MsgBoxResult.Yes
                WriteData()
                DialogResult = DialogResult.OK

            Case MsgBoxResult.No
                ' Clearing Changed lets the form close without writing anything.
                Changed = False
            Case MsgBoxResult.Cancel
                e.Cancel = True
                ' The form stays open, so its rows report inertia calculator changes again.
                For Each zusatzdatenRow As SegmentZusatzDatenRow In _massenTraegheitGeaendertEventSegment
                    AddHandler zusatzdatenRow.MassenTraegheitRechnerGeaendert, AddressOf MassenTraegheitsRechnerGeaendertSegment
                Next
        End Select
    End Sub

    ''' <summary>
    ''' Takes the first interval; a Bewegung is split into single segments using localized phase
    ''' names and its first segment is returned. First throws when the collection is empty.
    ''' </summary>
    Private Function GetPrimäresSegment() As EinzelSegment
        Dim ersteIntervall = _zeitintervalle.First

        If TypeOf ersteIntervall Is EinzelSegment Then
            Return CType(ersteIntervall, EinzelSegment)
        End If

        Dim beschleunigung As String = gApp.Language.Text("Maß_Beschleunigung")
        Dim konstfahrt As String = gApp.Language.Text("norrovio_KonstFahrt")
        Dim bremsen As String = gApp.Language.Text("norrovio_lblBremsen")
        Dim anhalten As String = gApp.Language.Text(ZeitProfile.GetZeitintervallKurzerNameSprachcode _
                                                        (ZeitintervallProfiltyp.Pause))

        Dim einzelsegmente = CType(ersteIntervall, Bewegung).GetEinzelSegmente(beschleunigung, konstfahrt, bremsen, anhalten)

        Return einzelsegmente.First
    End Function
End Class
End Namespace
