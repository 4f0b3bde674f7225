' Pairs a container information control with the collapsible panel that hosts it, and passes
' translations and messages through that pair. The constructor fixes the pairing, since both
' properties are read-only and backed by fields set only there. Translation sets the panel caption
' first and then the control part. Messages come from the control alone, and only when it is
' itself a message provider.
Imports Nova.Web.Language.V2
Imports PELNOVAN.Tools.Extensions.ObjectExtensions
Imports Nova.WinForms.TelerikExt.Controls
Imports NORROVIO.UI.Controls
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.DriveControl

Namespace UI.Manager.Applikation
    Public Class ControlContainerMappingElementBase(Of T As IContainerInformation)
        Implements IMeldungenProvider

        ''' <summary>
        ''' Both arguments are passed to Check4ArgumentNull under their own parameter names before
        ''' anything is stored.
        ''' </summary>
        Public Sub New(control As T, container As CollapsiblePanel)
            control.Check4ArgumentNull(NameOf(control), Nothing)
            container.Check4ArgumentNull(NameOf(container), Nothing)

            _Container = container
            _Control = control
        End Sub
        Private _Control As T
        Public Overridable ReadOnly Property Control() As T
            Get
                Return _Control
            End Get
        End Property
        Private _Container As CollapsiblePanel

        Public ReadOnly Property Container() As CollapsiblePanel
            Get
                Return _Container
            End Get
        End Property

        Public Sub SetContainerTranslations(language As Language)
            ' The panel caption is whatever text the language returns for the control's
            ' BezeichnungSprachcode.
            Container.Text = language.Text(Control.BezeichnungSprachcode)
        End Sub

        Public Sub SetTranslations(language As Language)
            SetContainerTranslations(language)
            SetControlTranslations(language)
        End Sub

        Public Sub SetControlTranslations(language As Language)

        End Sub

        Public Iterator Function MeldungenErmitteln() As IEnumerable(Of Meldung) Implements IMeldungenProvider.MeldungenErmitteln
            ' Because this is an iterator, the cast runs only when the sequence is enumerated. A
            ' control that is not a provider yields an empty sequence.
            Dim provider = TryCast(Control, IMeldungenProvider)
            If provider IsNot Nothing Then
                For Each einzelMeldung In provider.MeldungenErmitteln
                    Yield einzelMeldung
                Next
            End If
        End Function
    End Class
End Namespace
