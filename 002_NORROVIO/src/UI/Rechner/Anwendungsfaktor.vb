' Lets the user choose how the drive machine works and how the application works, then looks up
' the application factor for that pair in a fixed table. On load, captions are translated, the
' table is filled and both dropdowns get their lists. Each selection change reads both selected
' IDs, uses them as table indexes, shows the formatted result and stores it in Anwendungsfaktor.
' Übernehmen is enabled only while both dropdowns have a selected value.
Namespace UI.Rechner
Public Class Anwendungsfaktor
    ''' <summary>
    ''' Rows are drive IDs and columns are application IDs (0 to 6 each). Only sixteen cells are
    ''' filled, and every other cell stays 0.
    ''' </summary>
    Private ReadOnly _anwendungsfaktoren(,) As Double = New Double(6, 6) {}

    Private _Anwendungsfaktor As Double
    ''' <summary>
    ''' Changes only when both selections give a lookup, so clearing a selection leaves the last
    ''' factor in place.
    ''' </summary>
    Public Property Anwendungsfaktor() As Double
        Get
            Return _Anwendungsfaktor
        End Get
        Set(ByVal value As Double)
            _Anwendungsfaktor = value
        End Set
    End Property

    ''' <summary>
    ''' Both dropdowns share this handler, so a change on either side recomputes the factor from the
    ''' pair.
    ''' </summary>
    Private Sub DropDowns_SelectedValueChanged(sender As Object, e As EventArgs) Handles ArbeitsweiseAntriebsmaschineDropDown.SelectedValueChanged, ArbeitsweiseApplikationDropDown.SelectedValueChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        SetAnwendungsfaktor()
    End Sub

    Private Sub Anwendungsfaktor_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        NORROVIO.Extensions.FormExtensions.SetDefaultIcon(Me)
        SetTranslations()
        SetDropDownsDataSource()
    End Sub

    Private Sub SetTranslations()
        Me.Text = Main.gApp.Language.Text("NORROVIO_Druck_AnwendungsFaktor")
        ArbeitsweiseAntriebsmaschineTitelLabel.Text = Main.gApp.Language.Text("norrovio_ArbeitsweiseAntriebsmaschine")
        ArbeitsweiseApplikationTitelLabel.Text = Main.gApp.Language.Text("norrovio_ArbeitsweiseApplikation")
        AnwendungsfaktorTitelLabel.Text = Main.gApp.Language.Text("NORROVIO_Druck_AnwendungsFaktor")
        ÜbernehmenButton.Text = Main.gApp.Language.Text("NORROVIO_Übernehmen")
        AbbrechenButton.Text = Main.gApp.Language.Text("NORROVIO_Abbrechen")
    End Sub

    Private Sub SetDropDownsDataSource()
        ' Columns are filled in the order 1, 3, 5, 4, the same order as the application list.
        ' Values therefore rise along each row as the list goes down.
        _anwendungsfaktoren(1, 1) = 1.0
        _anwendungsfaktoren(1, 3) = 1.25
        _anwendungsfaktoren(1, 5) = 1.5
        _anwendungsfaktoren(1, 4) = 1.75
        _anwendungsfaktoren(2, 1) = 1.1
        _anwendungsfaktoren(2, 3) = 1.35
        _anwendungsfaktoren(2, 5) = 1.6
        _anwendungsfaktoren(2, 4) = 1.85
        _anwendungsfaktoren(3, 1) = 1.25
        _anwendungsfaktoren(3, 3) = 1.5
        _anwendungsfaktoren(3, 5) = 1.75
        _anwendungsfaktoren(3, 4) = 2.0
        _anwendungsfaktoren(4, 1) = 1.5
        _anwendungsfaktoren(4, 3) = 1.75
        _anwendungsfaktoren(4, 5) = 2.0
        _anwendungsfaktoren(4, 4) = 2.25

        Dim arbeitsweise1 As New Arbeitsweise(Arbeitsweisen.Gleichmäßig, Main.gApp.Language.Text("norrovio_AnwendungsfaktorArbeitsweise_1"))
        Dim arbeitsweise2 As New Arbeitsweise(Arbeitsweisen.LeichteStöße, Main.gApp.Language.Text("norrovio_AnwendungsfaktorArbeitsweise_2"))
        Dim arbeitsweise3 As New Arbeitsweise(Arbeitsweisen.MäßigeStöße, Main.gApp.Language.Text("norrovio_AnwendungsfaktorArbeitsweise_3"))
        Dim arbeitsweise4 As New Arbeitsweise(Arbeitsweisen.StarkeStöße, Main.gApp.Language.Text("norrovio_AnwendungsfaktorArbeitsweise_4"))
        Dim arbeitsweise5 As New Arbeitsweise(Arbeitsweisen.MittlereStöße, Main.gApp.Language.Text("norrovio_AnwendungsfaktorArbeitsweise_5"))
        ' Drive IDs are 1 to 4 and application IDs are 1, 3, 5, 4. Only the filled cells can be
        ' reached, and column 2 and row 5 are never used.
        Dim antriebsmaschinen = (New Arbeitsweise() {arbeitsweise1, arbeitsweise2, arbeitsweise3, arbeitsweise4}).ToList
        Dim applikationInhalte = (New Arbeitsweise() {arbeitsweise1, arbeitsweise3, arbeitsweise5, arbeitsweise4}).ToList

        ' Assigning a DataSource can raise SelectedValueChanged, which is why the table is filled
        ' above first.
        ArbeitsweiseAntriebsmaschineDropDown.DataSource = antriebsmaschinen
        ArbeitsweiseApplikationDropDown.DataSource = applikationInhalte
    End Sub

    Private Sub SetAnwendungsfaktor()
        Dim x As Object = ArbeitsweiseAntriebsmaschineDropDown.SelectedValue
        Dim y As Object = ArbeitsweiseApplikationDropDown.SelectedValue
        ' For example, drive 2 (LeichteStöße) with application 5 (MittlereStöße) reads cell (2, 5)
        ' and gives 1.6.
        If Not x Is Nothing AndAlso Not y Is Nothing Then
            Dim val As Double = _anwendungsfaktoren(CInt(x), CInt(y))
            AnwendungsfaktorTextBox.Text = DriveControl.ZahlenformatManager.Instance.GetZahlFormatiert(val)
            Anwendungsfaktor = val
            ÜbernehmenButton.Enabled = True
        Else
            AnwendungsfaktorTextBox.Text = Nothing
            ÜbernehmenButton.Enabled = False
        End If
    End Sub

    Private Class Arbeitsweise
        Public Sub New(ByVal id As Arbeitsweisen, ByVal bezeichnung As String)
            ' The ID is stored as an Integer so that CInt on SelectedValue can index the table
            ' directly.
            Me.ID = CInt(id)
            Me.Bezeichnung = bezeichnung
        End Sub

        Public Property ID() As Integer

        Public Property Bezeichnung() As String
    End Class

    ''' <summary>
    ''' These values are used directly as table indexes, so renumbering them means moving the table
    ''' cells as well.
    ''' </summary>
    Private Enum Arbeitsweisen
        Gleichmäßig = 1
        LeichteStöße = 2
        MäßigeStöße = 3
        StarkeStöße = 4
        MittlereStöße = 5
    End Enum
End Class
End Namespace
