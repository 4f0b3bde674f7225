Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Load.Zeitverlauf

Namespace Load

    ''' <summary>
    ''' Weg und Beschleunigung der komplexen Last in den ausgelieferten Recheneinheiten (°, 1/min,
    ''' rad/s²): die Segmente rechnen in 1/min und s, Tabelle und Export zeigen ° und rad/s².
    ''' </summary>
    Public Class KomplexeLastWegTests

        Private Shared Function Allgemein() As Global.NORROVIO.Load.KomplexeLastFall
            Tools.Programm.Starten()
            Return New Global.NORROVIO.Load.KomplexeLastFall With {.NORROVIOApps = New NORROVIOApps(Applikation.Allgemein)}
        End Function

        ''' <summary>0 auf 100 1/min in 2 s: im Mittel 50 1/min, also 1,667 U = 600°; a = 10,47 rad/s / 2 s.</summary>
        <Fact>
        Public Sub Segment_ExportsPathInDegreesAndAccelerationInRadPerSecondSquared()
            Dim last = Allgemein()
            Dim segment As New EinzelSegment(New List(Of DatenDefaults)) With {.EndGeschwindigkeit = 100, .Zeit = 2}
            segment.Calculate()
            last.AddZeitintervall(segment, Nothing)

            Dim zeile = last.GetExportZeitSegmenteTabelle(Nothing).Rows(0)
            Assert.Equal(600.0, CDbl(zeile("S")), 4)
            Assert.Equal(100 * 2 * Math.PI / 60 / 2, CDbl(zeile("a")), 6)
        End Sub

        ''' <summary>
        ''' 90° in 2 s im Dreieck, eingegeben wie im Bewegungsdialog (Weg durch den Segmentfaktor):
        ''' Spitze 15 1/min (0,25 U in 2 s, doppelt das Mittel), und der Export zeigt wieder 90°.
        ''' </summary>
        <Fact>
        Public Sub MoveByTimeAndAngle_PeaksAtFifteenPerMinuteAndExportsItsAngle()
            Dim last = Allgemein()
            Dim faktor = Global.NORROVIO.Load.LastGridColumnsHelper.GetSegmentFaktor(BewegungsTyp.Rotation, Global.NORROVIO.DriveControl.Einheiten.Maß.Winkel)
            Dim bewegung As New Bewegung(New List(Of DatenDefaults)) With {.InputType = ZeitWegGeschwEingabetyp.ZeitWeg, .BeschlRegel = Beschleunigungsregel.Regel_1_2, .Zeit = 2, .Weg = 90 / faktor}
            Assert.True(bewegung.Calculate())
            last.AddZeitintervall(bewegung, Nothing)

            Assert.Equal(15.0, bewegung.MaxGeschwindigkeit, 6)
            Assert.Equal(90.0, last.GetExportZeitSegmenteTabelle(Nothing).Rows.Cast(Of DataRow).Sum(Function(r) CDbl(r("S"))), 4)
        End Sub

    End Class

End Namespace
