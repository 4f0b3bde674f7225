Namespace UI.Rechner
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ZentripetalkraftRechner
    Inherits NORROVIO.UI.Common.NorrovioForm

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ZentripetalkraftRechner))
        Me.TableLayoutPanel1 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.ZentripetalkraftTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.KurvenradiusTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MasseFahrzeugTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.GeschwindigkeitTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.MasseLastTechnischerWert = New NORROVIO.UI.Controls.TechnischerWert()
        Me.TableLayoutPanel2 = New Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel()
        Me.AbbrechenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.UebernehmenRadButton = New Telerik.WinControls.UI.RadButton()
        Me.ScreenTipExtender = New NORROVIO.UI.Controls.ScreenTipExtender(Me.components)
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Controls.Add(Me.ZentripetalkraftTechnischerWert, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.KurvenradiusTechnischerWert, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.MasseFahrzeugTechnischerWert, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.GeschwindigkeitTechnischerWert, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.MasseLastTechnischerWert, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.TableLayoutPanel2, 0, 3)
        resources.ApplyResources(Me.TableLayoutPanel1, "TableLayoutPanel1")
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        '
        'ZentripetalkraftTechnischerWert
        '
        resources.ApplyResources(Me.ZentripetalkraftTechnischerWert, "ZentripetalkraftTechnischerWert")
        Me.ZentripetalkraftTechnischerWert.BackColor = System.Drawing.Color.White
        Me.ZentripetalkraftTechnischerWert.Bezeichnung = "F<sub>Z</sub>"
        Me.ZentripetalkraftTechnischerWert.BorderHighlighted = False
        Me.ZentripetalkraftTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.ZentripetalkraftTechnischerWert.DefaultEinheitenID = Nothing
        Me.ZentripetalkraftTechnischerWert.EinheitenDropDownEnabled = True
        Me.ZentripetalkraftTechnischerWert.EinheitenID = 0
        Me.ZentripetalkraftTechnischerWert.EnableLayoutWhitespace = False
        Me.ZentripetalkraftTechnischerWert.LabelWidth = 25
        Me.ZentripetalkraftTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Kraft
        Me.ZentripetalkraftTechnischerWert.Maximum = Nothing
        Me.ZentripetalkraftTechnischerWert.Minimum = Nothing
        Me.ZentripetalkraftTechnischerWert.Name = "ZentripetalkraftTechnischerWert"
        Me.ZentripetalkraftTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.ZentripetalkraftTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.ZentripetalkraftTechnischerWert, Nothing)
        '
        'KurvenradiusTechnischerWert
        '
        resources.ApplyResources(Me.KurvenradiusTechnischerWert, "KurvenradiusTechnischerWert")
        Me.KurvenradiusTechnischerWert.BackColor = System.Drawing.Color.White
        Me.KurvenradiusTechnischerWert.Bezeichnung = "r"
        Me.KurvenradiusTechnischerWert.BorderHighlighted = False
        Me.KurvenradiusTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.KurvenradiusTechnischerWert.DefaultEinheitenID = Nothing
        Me.KurvenradiusTechnischerWert.EinheitenDropDownEnabled = True
        Me.KurvenradiusTechnischerWert.EinheitenID = 0
        Me.KurvenradiusTechnischerWert.EnableLayoutWhitespace = False
        Me.KurvenradiusTechnischerWert.LabelWidth = 25
        Me.KurvenradiusTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Länge
        Me.KurvenradiusTechnischerWert.Maximum = Nothing
        Me.KurvenradiusTechnischerWert.Minimum = 0.0R
        Me.KurvenradiusTechnischerWert.Name = "KurvenradiusTechnischerWert"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.KurvenradiusTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.KurvenradiusTechnischerWert, Nothing)
        '
        'MasseFahrzeugTechnischerWert
        '
        resources.ApplyResources(Me.MasseFahrzeugTechnischerWert, "MasseFahrzeugTechnischerWert")
        Me.MasseFahrzeugTechnischerWert.BackColor = System.Drawing.Color.White
        Me.MasseFahrzeugTechnischerWert.Bezeichnung = "m<sub>F</sub>"
        Me.MasseFahrzeugTechnischerWert.BorderHighlighted = False
        Me.MasseFahrzeugTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MasseFahrzeugTechnischerWert.DefaultEinheitenID = Nothing
        Me.MasseFahrzeugTechnischerWert.EinheitenDropDownEnabled = True
        Me.MasseFahrzeugTechnischerWert.EinheitenID = 0
        Me.MasseFahrzeugTechnischerWert.EnableLayoutWhitespace = False
        Me.MasseFahrzeugTechnischerWert.LabelWidth = 25
        Me.MasseFahrzeugTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MasseFahrzeugTechnischerWert.Maximum = Nothing
        Me.MasseFahrzeugTechnischerWert.Minimum = Nothing
        Me.MasseFahrzeugTechnischerWert.Name = "MasseFahrzeugTechnischerWert"
        Me.MasseFahrzeugTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MasseFahrzeugTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MasseFahrzeugTechnischerWert, Nothing)
        '
        'GeschwindigkeitTechnischerWert
        '
        resources.ApplyResources(Me.GeschwindigkeitTechnischerWert, "GeschwindigkeitTechnischerWert")
        Me.GeschwindigkeitTechnischerWert.BackColor = System.Drawing.Color.White
        Me.GeschwindigkeitTechnischerWert.Bezeichnung = "v"
        Me.GeschwindigkeitTechnischerWert.BorderHighlighted = False
        Me.GeschwindigkeitTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.GeschwindigkeitTechnischerWert.DefaultEinheitenID = Nothing
        Me.GeschwindigkeitTechnischerWert.EinheitenDropDownEnabled = True
        Me.GeschwindigkeitTechnischerWert.EinheitenID = 0
        Me.GeschwindigkeitTechnischerWert.EnableLayoutWhitespace = False
        Me.GeschwindigkeitTechnischerWert.LabelWidth = 25
        Me.GeschwindigkeitTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Geschwindigkeit
        Me.GeschwindigkeitTechnischerWert.Maximum = Nothing
        Me.GeschwindigkeitTechnischerWert.Minimum = Nothing
        Me.GeschwindigkeitTechnischerWert.Name = "GeschwindigkeitTechnischerWert"
        Me.GeschwindigkeitTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.GeschwindigkeitTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.GeschwindigkeitTechnischerWert, Nothing)
        '
        'MasseLastTechnischerWert
        '
        resources.ApplyResources(Me.MasseLastTechnischerWert, "MasseLastTechnischerWert")
        Me.MasseLastTechnischerWert.BackColor = System.Drawing.Color.White
        Me.MasseLastTechnischerWert.Bezeichnung = "m"
        Me.MasseLastTechnischerWert.BorderHighlighted = False
        Me.MasseLastTechnischerWert.BorderHighlightedTooltip = Nothing
        Me.MasseLastTechnischerWert.DefaultEinheitenID = Nothing
        Me.MasseLastTechnischerWert.EinheitenDropDownEnabled = True
        Me.MasseLastTechnischerWert.EinheitenID = 0
        Me.MasseLastTechnischerWert.EnableLayoutWhitespace = False
        Me.MasseLastTechnischerWert.LabelWidth = 25
        Me.MasseLastTechnischerWert.MassID = NORROVIO.DriveControl.Einheiten.Maß.Masse
        Me.MasseLastTechnischerWert.Maximum = Nothing
        Me.MasseLastTechnischerWert.Minimum = Nothing
        Me.MasseLastTechnischerWert.Name = "MasseLastTechnischerWert"
        Me.MasseLastTechnischerWert.ReadOnly = True
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.MasseLastTechnischerWert, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.MasseLastTechnischerWert, Nothing)
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel1.SetColumnSpan(Me.TableLayoutPanel2, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.AbbrechenRadButton, 2, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UebernehmenRadButton, 1, 0)
        resources.ApplyResources(Me.TableLayoutPanel2, "TableLayoutPanel2")
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        '
        'AbbrechenRadButton
        '
        resources.ApplyResources(Me.AbbrechenRadButton, "AbbrechenRadButton")
        Me.AbbrechenRadButton.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.AbbrechenRadButton.Name = "AbbrechenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.AbbrechenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.AbbrechenRadButton, Nothing)
        '
        'UebernehmenRadButton
        '
        resources.ApplyResources(Me.UebernehmenRadButton, "UebernehmenRadButton")
        Me.UebernehmenRadButton.Name = "UebernehmenRadButton"
        Me.ScreenTipExtender.SetScreenTipFallbackText(Me.UebernehmenRadButton, Nothing)
        Me.ScreenTipExtender.SetScreenTipTextCode(Me.UebernehmenRadButton, Nothing)
        '
        'ZentripetalkraftRechner
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ZentripetalkraftRechner"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        CType(Me.AbbrechenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.UebernehmenRadButton, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents ScreenTipExtender As UI.Controls.ScreenTipExtender
    Friend WithEvents MasseLastTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents GeschwindigkeitTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents MasseFahrzeugTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents KurvenradiusTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents ZentripetalkraftTechnischerWert As UI.Controls.TechnischerWert
    Friend WithEvents TableLayoutPanel2 As Telerik.WinControls.UI.DoubleBufferedTableLayoutPanel
    Friend WithEvents AbbrechenRadButton As Telerik.WinControls.UI.RadButton
    Friend WithEvents UebernehmenRadButton As Telerik.WinControls.UI.RadButton
End Class
End Namespace
