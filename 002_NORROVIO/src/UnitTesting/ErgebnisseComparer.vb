' Regression-checks stored calculation results against freshly computed ones. The instance Compare
' walks a list of test files, logs every result and raises progress events. The per-file Compare
' loads each RegelstreckenTest from XML and rebuilds its actual counterpart through
' GetActualRegelstreckenTest. The (expected, actual) RegelstreckenTest overload then decides by
' whether results exist and otherwise matches the results key by key. Every Compare that returns a
' sequence is an iterator, so loading, recalculation, logging and progress events only happen
' while the caller enumerates.
Option Explicit On
Option Strict On

Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.DriveControl.Manager
Imports NORROVIO.Serialization
Imports NORROVIO.Serialization.V5.RegelstreckenTest
Imports NORROVIO.UI.Manager

Imports NLog

Namespace UnitTesting

Public Class ErgebnisseComparer
    ''' <summary>
    ''' Used only by the instance Compare, which attaches each yielded result as the log property
    ''' "comparisonResult".
    ''' </summary>
    Shared ReadOnly Logger As Logger = LogManager.GetLogger("ErgebnisseComparer")
    ''' <summary>
    ''' Raised once with 0 before the first file and again after all results of a file are yielded,
    ''' e.g. 3 files give 0/3, 1/3, 2/3, 3/3.
    ''' </summary>
    Public Event ProgressChanged As System.EventHandler(Of ComparisonProgressChangedEventArgs)

    Private Shared Function GetErgebnisComparisonResultMitRegelstreckenTest(tests As ErgebnisComparisonResult, expected As RegelstreckenTest, actual As RegelstreckenTest) As ErgebnisComparisonResultMitRegelstreckenTest
        Return New ErgebnisComparisonResultMitRegelstreckenTest With {
            .ErgebnisComparisonResult = tests,
            .Actual = actual,
            .Expected = expected
        }
    End Function

    ''' <summary>
    ''' Null and empty lists both count as having no results; only a non-null list with at least one
    ''' element returns True.
    ''' </summary>
    Private Shared Function SindErgebnisseVorhanden(ergebnisse As List(Of Ergebnis)) As Boolean
        Return (Not ergebnisse Is Nothing) AndAlso (ergebnisse.Count > 0)
    End Function

    ''' <summary>
    ''' Equality is decided entirely by TechnischerWertEqualityComparer, and the message is "OK"
    ''' only when it reports equal.
    ''' </summary>
    Public Shared Function Compare(dateiName As String, regelstrecke As String, expected As KalkulationsErgebnis, actual As KalkulationsErgebnis) As ErgebnisComparisonResult
        Dim IsEqual = TechnischerWertEqualityComparer.Instance.Equals(expected, actual)
        If (IsEqual) Then
            Return New ErgebnisComparisonResult(dateiName, regelstrecke, expected, actual, IsEqual, "OK")
        Else
            Return New ErgebnisComparisonResult(dateiName, regelstrecke, expected, actual, IsEqual, "Die Werte sind nicht mehr identisch.")
        End If
    End Function

    Public Shared Function Compare(dateiName As String, regelstrecke As String, expected As IEnumerable(Of KalkulationsErgebnis), actual As KalkulationsErgebnis) As ErgebnisComparisonResult
        ' SingleOrDefault yields Nothing when no expected key matches, so Nothing is compared as
        ' expected; two expected items with the same key make it throw. actual must not be Nothing
        ' because its Key is read.
        Dim matchingExpectedItem = expected.SingleOrDefault(Function(expectedItem) expectedItem.Key.Equals(actual.Key))
        Return Compare(dateiName, regelstrecke, matchingExpectedItem, actual)
    End Function

    Private Shared Function GetActualRegelstreckenTest(source As Global.NORROVIO.Serialization.V5.Regelstrecke.Regelstrecke) As RegelstreckenTest
        Try
            ' Message boxes are suppressed during the recalculation, and the Finally block sets
            ' the flag back to True even when registration or retrieval throws.
            MessageBoxManager.MsgBoxAnzeigen = False
            Using rManager As New RegelstreckenManager(Main.gApp.Language)
                ' the rstr can be static because it is not registered in the GUI
                Using rstr = New Global.NORROVIO.UI.Controls.Regelstrecke
                    rManager.RegelstreckeRegistrieren(rstr, source, True, Global.NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen.Applikation.Allgemein, True)

                    ' The Single call below throws unless exactly one Regelstrecke comes back, and
                    ' DirectCast throws if it is not a RegelstreckenTest.
                    Dim data = rManager.NORROVIODataErmitteln(FileLoader.RegelstreckenTestLoader.Instance)
                    ' this returns a RegelstreckenTest (instead of Regelstrecke) so all the Ergebnisse are serialized  (which isn't always the case when you call the Regelstrecke Constructor directly or via rManager.Regelstrecke
                    Return DirectCast(data.NorrovioData.GetRegelstrecken().Single(), RegelstreckenTest)
                End Using
            End Using
        Finally
            MessageBoxManager.MsgBoxAnzeigen = True
        End Try
    End Function

    Public Shared Iterator Function Compare(dateiName As String, regelstreckenTitel As String, expected As IEnumerable(Of KalkulationsErgebnis), actual As IEnumerable(Of KalkulationsErgebnis)) As System.Collections.Generic.IEnumerable(Of ErgebnisComparisonResult)
        ' ToDictionary throws on duplicate actual keys; because this is an iterator, that happens
        ' at the first enumeration, not at the call.
        Dim actualLookup = actual.ToDictionary(Function(actualItem) actualItem.Key)

        For Each expectedItem In expected
            Dim actualItem As KalkulationsErgebnis = Nothing
            ' On a miss actualItem stays Nothing, so the "no longer contained" result carries
            ' Nothing as actual.
            If actualLookup.TryGetValue(expectedItem.Key, actualItem) Then
                Yield Compare(dateiName, regelstreckenTitel, expectedItem, actualItem)
            Else
                Yield New ErgebnisComparisonResult(dateiName, regelstreckenTitel, expectedItem, actualItem, False, "Wert ist nicht mehr in den Ergebnissen enthalten.")
            End If
        Next

        ' Reports actual keys absent from expected, but only UnitTestRelevant ones, whereas
        ' missing expected keys are always reported. For example, expected {A,B} and actual {B,C}
        ' with C relevant yield B compared, A missing, C new. expected is re-enumerated for each
        ' actual item.
        Dim newActualItems = actual.Where(Function(actualItem) Not expected.Select(Function(item) item.Key).Contains(actualItem.Key) AndAlso actualItem.UnitTestRelevant) ' => valueNotExpectedButActual
        For Each newNotExpectedItem In newActualItems
            Yield New ErgebnisComparisonResult(dateiName, regelstreckenTitel, Nothing, newNotExpectedItem, False, "Wert war bisher nicht in den Ergebnissen enthalten.")
        Next
    End Function

    ''' <summary>
    ''' progress is incremented before the file's results are produced, and the matching event is
    ''' raised only after all of them are consumed.
    ''' </summary>
    Public Iterator Function Compare(testFiles() As String) As Collections.Generic.IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest)
        Dim progress = 0
        Dim amountOfTestFiles = testFiles.Count
        RaiseEvent ProgressChanged(Me, New ComparisonProgressChangedEventArgs(progress, amountOfTestFiles))
        For Each testFile In testFiles
            progress += 1
            ' Resolves to the shared overload taking a single path.
            For Each erg In Compare(testFile)
                Dim comparisonLogger = Logger.WithProperty("comparisonResult", erg)
                If erg.ErgebnisComparisonResult.IsOk Then
                    ' The message is just the IsOk boolean; the level (Info or Error) carries the
                    ' outcome and the property carries the details.
                    comparisonLogger.Info(erg.ErgebnisComparisonResult.IsOk)
                Else
                    comparisonLogger.Error(erg.ErgebnisComparisonResult.IsOk)
                End If

                Yield erg
            Next
            RaiseEvent ProgressChanged(Me, New ComparisonProgressChangedEventArgs(progress, amountOfTestFiles))
        Next
    End Function

    ''' <param name="testFile">Path to the xml containing the regelstreckendata</param>
    Public Shared Iterator Function Compare(testFile As String) As IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest)
        ' Both the path and the full file text are passed to the loader.
        Dim testFileContent As String = IO.File.ReadAllText(testFile)
        Dim tests = FileLoader.RegelstreckenTestLoader.Instance.FromXml(testFile, testFileContent).Regelstrecken
        ' Each Regelstrecke is recalculated only when enumeration reaches it, and every result is
        ' paired with its own expected and actual tests.
        For Each erg In tests.SelectMany(Function(regelstrecke) Compare(testFile, regelstrecke, GetActualRegelstreckenTest(regelstrecke)))
            Yield erg
        Next
    End Function

    Public Shared Iterator Function Compare(dateiName As String, expected As RegelstreckenTest, actual As RegelstreckenTest) As IEnumerable(Of ErgebnisComparisonResultMitRegelstreckenTest)
        Dim expectedErgebnisseNichtVorhanden = Not SindErgebnisseVorhanden(expected.Ergebnisse)
        Dim actualErgebnisseNichtVorhanden = Not SindErgebnisseVorhanden(actual.Ergebnisse)

        ' Wraps each plain result with both RegelstreckenTests so every yielded item keeps its
        ' context.
        Dim rstrComparisonResult As Func(Of ErgebnisComparisonResult, ErgebnisComparisonResultMitRegelstreckenTest) = Function(tests) GetErgebnisComparisonResultMitRegelstreckenTest(tests, expected, actual)
        ' The first true Case wins, so the later cases may assume the earlier conditions were
        ' false.
        Select Case True ' this is also a way to write a if...elseif..elseif..elseif..else... statement, but somehow I find it aesthetically nice :)
            Case expectedErgebnisseNichtVorhanden AndAlso
                 actualErgebnisseNichtVorhanden
                ' a case: no Ergebnisse in expected and actual regelstrecke
                Yield rstrComparisonResult(New ErgebnisComparisonResult(dateiName,
                                                                        expected.Titel,
                                                                        Nothing,
                                                                        Nothing,
                                                                        True,
                                                                        "Die erwartete und die tatsächliche Regelstrecke haben keine Ergebnisse."))

            ' Case a already failed, so a non-null actual.Ergebnisse here must contain items; a
            ' failure result is yielded, titled from expected.
            Case expectedErgebnisseNichtVorhanden AndAlso
                 actual.Ergebnisse IsNot Nothing ' b case: no Ergebnisse in expected regelstrecke, but in actual regelstrecke => neue Berechnung
                Yield rstrComparisonResult(New ErgebnisComparisonResult(dateiName,
                                                                        expected.Titel,
                                                                        Nothing,
                                                                        Nothing,
                                                                        False,
                                                                        "Die erwartete Regelstrecke hat keine Ergebnisse."))

            ' Likewise, expected has items here and actual has none, so the test fails, titled
            ' from actual.
            Case expected.Ergebnisse IsNot Nothing AndAlso
                 actualErgebnisseNichtVorhanden ' c case: Ergebnisse in expected regelstrecke, no Ergebnisse in actual regelstrecke => Test failed
                Yield rstrComparisonResult(New ErgebnisComparisonResult(dateiName,
                                                                        actual.Titel,
                                                                        Nothing,
                                                                        Nothing,
                                                                        False,
                                                                        "Die tatsächliche Regelstrecke hat keine Ergebnisse."))
            Case Else
                ' Reached only when both sides have at least one result; both are converted with
                ' ToDriveControl before the key-wise comparison.
                Dim expectedErgebnisse = expected.Ergebnisse.Select(Function(expectedElement) expectedElement.ToDriveControl())
                Dim actualErgebnisse = actual.Ergebnisse.Select(Function(actualElement) actualElement.ToDriveControl())
                For Each erg In Compare(dateiName, expected.Titel, expectedErgebnisse, actualErgebnisse)
                    Yield rstrComparisonResult(erg)
                Next

        End Select
    End Function

End Class

End Namespace
