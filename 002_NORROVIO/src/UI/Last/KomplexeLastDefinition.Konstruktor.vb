' Stores the given load case, apps, position-checking tool and drive-control object, builds a
' table manager from the load case and apps, then creates the form's controls and scales its main
' tool strip inside an internal-change scope of a freshly created change manager.
Imports NORROVIO.DriveControl.Regelstrecke.Last.Einstellungen
Imports NORROVIO.Lib
Imports NORROVIO.Load
Imports Nova.Tools
Imports NORROVIO.Helpers

Namespace UI.Last
Partial Public Class KomplexeLastDefinition
    Inherits NORROVIO.UI.Common.NorrovioForm

    Public Sub New(komplexeLast As KomplexeLastFall, norrovioApps As NORROVIOApps, positionCheckingTool As LastProfiler.LastPositionChecking, driveControlEntity As Object)
        _positionCheckingTool = positionCheckingTool
        _komplexeLastVorBearbeitung = komplexeLast
        _komplexeLastTabellenManager = New KomplexeLastTabellenManager(komplexeLast, norrovioApps)
        _driveControlEntity = driveControlEntity
        _mergeColor = System.Drawing.Color.Transparent
        _changeManager = New Nova.UI.ChangeManager
        Me.KomplexeLast = komplexeLast
        Me.NorrovioApps = norrovioApps

        ' The change manager is created above so this scope exists; the Using block ends it even
        ' if control setup throws.
        Using _changeManager.BeginInternalChange(Nothing)
            InitializeComponent()
            ToolStripHelper.ScaleToolStrip(tstMain)
        End Using
    End Sub
End Class
End Namespace
