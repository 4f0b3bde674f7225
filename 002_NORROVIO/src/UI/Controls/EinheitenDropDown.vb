' Drop-down that lists units from the unit repository, filtered by the measure set in MassID, and
' reports user selections through EinheitChanged. Setting MassID loads the metric and US standard
' units of that measure and rebinds the list with nothing selected. Rebinding sets _changeIntern
' so the selection changes it causes raise no EinheitChanged; Einheit reads the bound item of the
' current selection and selects by EinheitenID.
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Entities
Imports NORROVIO.Lib
Imports NORROVIO.Lib.EventArgs
Imports Telerik.WinControls.UI

Namespace UI.Controls
''' <summary>
''' User control zur Darstellung von Einheiten als DropDown 
''' </summary>
<System.[ComponentModel].DefaultEvent("EinheitChanged")>
Public Class EinheitenDropDown
    Inherits NORROVIO.UI.Common.NorrovioControl

    Private ReadOnly _isInDesignMode As Boolean

    ''' <summary>
    ''' True while SetDropDownDataSource rebinds; suppresses EinheitChanged for those selection
    ''' changes.
    ''' </summary>
    Private _changeIntern As Boolean

#Region "Properties"

    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        Me.InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        _isInDesignMode = ComponentModel.LicenseManager.UsageMode = ComponentModel.LicenseUsageMode.Designtime OrElse _
            Me.DesignMode
    End Sub

    Private _massID As DriveControl.Einheiten.Maß
    Private _standardEinheitMetrisch As Einheit
    Private _standardEinheitAmerikanisch As Einheit

    Public ReadOnly Property StandardEinheitMetrisch As Einheit
        Get
            Return _standardEinheitMetrisch
        End Get
    End Property

    Public ReadOnly Property StandardEinheitAmerikanisch As Einheit
        Get
            Return _standardEinheitAmerikanisch
        End Get
    End Property

    ''' <summary>
    ''' der Typ einer Einheit (Zeit, Arbeit, Drehmoment etc.)
    ''' </summary>
    Public Property MassID As DriveControl.Einheiten.Maß
        Get
            Return Me._massID
        End Get
        Set(value As DriveControl.Einheiten.Maß)

            Me._massID = value

            ' At design time only the value is stored, without repository access.
            If _isInDesignMode Then Exit Property

            ' For Undefiniert the standard units keep whatever an earlier measure set; the list
            ' then shows all units.
            If Me.MassID <> DriveControl.Einheiten.Maß.Undefiniert Then

                Dim mass = Repositories.Repositories.Current.EinheitRepository.GetMaß(Me.MassID)

                Me._standardEinheitMetrisch = Repositories.Repositories.Current.EinheitRepository.GetEinheit(mass, mass.DefaultEinheitenIDMetrisch)
                Me._standardEinheitAmerikanisch = Repositories.Repositories.Current.EinheitRepository.GetEinheit(mass, mass.DefaultEinheitenIDUS)

            End If

            SetDropDownDataSource()

        End Set
    End Property

    ''' <summary>
    ''' die Einheit
    ''' </summary>
    <System.[ComponentModel].Browsable(False)>
    <System.ComponentModel.ReadOnly(True)>
    Public Property Einheit As Einheit
        Get
            Return GetAusgewählteEinheit()
        End Get
        Set(value As Einheit)
            ' Nothing is ignored, so the current selection stays; a new selection raises
            ' EinheitChanged like a user choice.
            If value IsNot Nothing Then
                Me.DropDown.SelectedValue = value.EinheitenID
            End If
        End Set
    End Property

#End Region

#Region "Events"


    Private Sub DropDown_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DropDown.SelectedValueChanged
        ' Rebinding in progress, so no event is raised.
        If _changeIntern Then Exit Sub
        Cursor.Current = Cursors.WaitCursor
        RaiseEvent EinheitChanged(Me, New EinheitChangedEventArgs(GetAusgewählteEinheit()))
    End Sub

    ''' <summary>
    ''' Tritt ein, wenn sich die ausgewählte Einheit ändert.
    ''' </summary>
    <System.ComponentModel.Description("Tritt ein, wenn sich die ausgewählte Einheit ändert.")>
    Public Event EinheitChanged As EventHandler(Of EinheitChangedEventArgs)

#End Region

#Region "Funktionen"

    Private Function GetAusgewählteEinheit() As Einheit

        ' Returns Nothing when no entry is selected or the entry carries no bound object.
        If DropDown.SelectedItem Is Nothing OrElse DropDown.SelectedItem.DataBoundItem Is Nothing Then Return Nothing

        Return DirectCast(DropDown.SelectedItem.DataBoundItem, Einheit)

    End Function
    ''' <summary>
    ''' setzt die Datenquelle des DropDown
    ''' </summary>
    Private Sub SetDropDownDataSource()

        Dim einheitenListe As List(Of Einheit)
        If Me._massID = DriveControl.Einheiten.Maß.Undefiniert Then
            einheitenListe = Repositories.Repositories.Current.EinheitRepository.GetEinheiten()
        Else
            einheitenListe = Repositories.Repositories.Current.EinheitRepository.GetEinheiten(Me._massID)
        End If

        With Me


            ' The previous flag is saved and restored in Finally rather than reset to False, so a
            ' call made while the flag is already set leaves it set; the Finally also runs on the
            ' Exit Sub below.
            Dim changeIntern = _changeIntern

            Try

                _changeIntern = True

                If einheitenListe Is Nothing Then
                    .DropDown.DataSource = Nothing

                    Exit Sub
                End If

                .DropDown.DataSource = einheitenListe
                ' Binding may select the first entry; clearing it leaves no unit preselected until
                ' Einheit is set.
                .DropDown.SelectedValue = Nothing

            Finally

                _changeIntern = changeIntern

            End Try

        End With

    End Sub

#End Region

End Class
End Namespace
