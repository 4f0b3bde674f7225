' Turns the controlled system's connecting elements from the drive-control model into V5
' serialization objects. The dispatcher switches on the element's type tag and hands the element
' to one builder per kind. Each builder casts to the concrete class and copies its values. Most
' values take the same chain: convert with ToTechnischerWert under a named measure, switch to the
' display form with ToAnzeigeWert, then wrap with FromDriveControl. The builders are Shared and
' keep no state, so they can be called in any order. The partial class also declares the public
' MessuhrOeffnen event.
Imports Nova.UI.Printing
Imports NORROVIO.Lib
Imports NORROVIO.DriveControl.Einheiten
Imports NORROVIO.DriveControl.Extensions
Imports NORROVIO.Extensions
Imports PELNOVAN.Tools

Namespace UI.Controls
Partial Public Class Regelstrecke
    Inherits NORROVIO.UI.Common.NorrovioControl
    Implements IReagiereAufMeldungenControl, IRegelstrecke

#Region "Component-designer-erstellter code"

#End Region

    ''' <summary>
    ''' Selects the builder from the Typ tag alone. The tag must therefore agree with the element's
    ''' runtime class, or the DirectCast in the chosen builder throws InvalidCastException.
    ''' </summary>
    Private Shared Function CreateSerializationVerbindungselement(verbindungselement As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As NORROVIO.Serialization.V5.Regelstrecke.Verbindungselement

        Select Case verbindungselement.Typ

            ' For example, a DurchgehendeWelle tag sends the element to the continuous-shaft
            ' builder, which returns a V5 DurchgehendeWelle.
            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.DurchgehendeWelle
                Return CreateSerializationVerbindungselementDurchgehendeWelle(verbindungselement)

            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Wellenkupplung
                Return CreateSerializationVerbindungselementWellenkupplung(verbindungselement)

            ' The Zahnradstufe tag maps to the Stirnradstufe builder and the V5 Stirnradstufe
            ' type, so the model and serialized names differ here.
            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Zahnradstufe
                Return CreateSerializationVerbindungselementStirnradstufe(verbindungselement)

            ' Belt stages go to their own builder, so each of the four listed tags has exactly one
            ' target.
            Case DriveControl.Regelstrecke.Verbindungselemente.VerbindungselementTyp.Riemenstufe
                Return CreateSerializationVerbindungselementRiemenstufe(verbindungselement)

            ' Any other tag value, including one added to the enum later, raises
            ' UnhandledEnumValueException rather than returning Nothing, so callers never get an
            ' empty result.
            Case Else
                Throw New UnhandledEnumValueException(verbindungselement.Typ)
        End Select

    End Function
    ''' <summary>
    ''' Serializes a continuous shaft as two converted technical values plus a whole-system inertia
    ''' record.
    ''' </summary>
    Private Shared Function CreateSerializationVerbindungselementDurchgehendeWelle(verbindungselement As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As NORROVIO.Serialization.V5.Regelstrecke.Verbindungselement

        Dim abtriebsWelle_Dweller = DirectCast(verbindungselement, DriveControl.Regelstrecke.Verbindungselemente.DurchgehendeWelle)

        ' MassenträgheitGesamtsystem (with umlaut) and MassentraegheitGesamtsystem (with ae) are
        ' distinct properties. The first holds Jk converted under Maß.Trägheit. The second is
        ' built by GesamtSystem.AusEntitaetEinlesen from the model's own whole-system entity.
        Return New NORROVIO.Serialization.V5.Regelstrecke.VerbindungselementTypen.DurchgehendeWelle With
            {
                    .MassenträgheitGesamtsystem = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(abtriebsWelle_Dweller.Jk.ToTechnischerWert(Maß.Trägheit).ToAnzeigeWert),
                    .Verdrehsteifigkeit = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(abtriebsWelle_Dweller.C.ToTechnischerWert(Maß.Drehsteifigkeit).ToAnzeigeWert),
                    .MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(abtriebsWelle_Dweller.MassentraegheitGesamtsystem)
            }

    End Function
    ''' <summary>
    ''' Same shape as the continuous shaft, plus S serialized as Verdrehspiel under
    ''' Maß.Verdrehspiel.
    ''' </summary>
    Private Shared Function CreateSerializationVerbindungselementWellenkupplung(verbindungselement As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As NORROVIO.Serialization.V5.Regelstrecke.Verbindungselement

        Dim abtriebsWelleKupplung = DirectCast(verbindungselement, DriveControl.Regelstrecke.Verbindungselemente.Wellenkupplung)

        ' Each measure passed to ToTechnischerWert picks the quantity the value is converted as.
        ' Swapping measures would save a value under the wrong quantity's display unit.
        Return New NORROVIO.Serialization.V5.Regelstrecke.VerbindungselementTypen.Wellenkupplung With
            {
                .MassenträgheitGesamtsystem = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(abtriebsWelleKupplung.Jk.ToTechnischerWert(Maß.Trägheit).ToAnzeigeWert),
                .Verdrehsteifigkeit = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(abtriebsWelleKupplung.C.ToTechnischerWert(Maß.Drehsteifigkeit).ToAnzeigeWert),
                .Verdrehspiel = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(abtriebsWelleKupplung.S.ToTechnischerWert(Maß.Verdrehspiel).ToAnzeigeWert),
                .MassentraegheitGesamtsystem = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(abtriebsWelleKupplung.MassentraegheitGesamtsystem)
            }

    End Function
    ''' <summary>
    ''' Builds the richest record: two pitch diameters, two inertias, stiffness, helix angle,
    ''' friction torque, efficiency, backlash, axial load point and two whole-system inertia
    ''' records.
    ''' </summary>
    Private Shared Function CreateSerializationVerbindungselementStirnradstufe(verbindungselement As DriveControl.Regelstrecke.Verbindungselemente.Verbindungselement) As NORROVIO.Serialization.V5.Regelstrecke.Verbindungselement

        Dim zahnradstufe = DirectCast(verbindungselement, DriveControl.Regelstrecke.Verbindungselemente.Zahnradstufe)

        ' The efficiency alone skips ToTechnischerWert and ToAnzeigeWert. A TechnischerWert is
        ' built directly from ni with the WirkungsgradProzent unit and Maß.Wirkungsgrad, so the
        ' value is taken as already in percent. Both JM3 and JM4 are read separately through
        ' GesamtSystem.AusEntitaetEinlesen.
        Dim r As New NORROVIO.Serialization.V5.Regelstrecke.VerbindungselementTypen.Stirnradstufe With
            {
                .TeilkreisZahnrad1 = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.d01.ToTechnischerWert(Maß.Länge).ToAnzeigeWert),
                .TeilkreisZahnrad2 = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.d02.ToTechnischerWert(Maß.Länge).ToAnzeigeWert),
                .MassenträgheitZahnrad1 = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.J1.ToTechnischerWert(Maß.Trägheit).ToAnzeigeWert),
                .MassenträgheitZahnrad2 = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.J2.ToTechnischerWert(Maß.Trägheit).ToAnzeigeWert),
                .Torsionssteifigkeit = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.c2.ToTechnischerWert(Maß.Drehsteifigkeit).ToAnzeigeWert),
                .SchrägungswinkelVerzahnung = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.Beta.ToTechnischerWert(Maß.Winkel).ToAnzeigeWert),
                .Reibmoment = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.Tr.ToTechnischerWert(Maß.Drehmoment).ToAnzeigeWert),
                .Wirkungsgrad = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(New NORROVIO.DriveControl.Einheiten.TechnischerWert(zahnradstufe.ni, Einheitensystem.Instance.WirkungsgradProzent, Maß.Wirkungsgrad)),
                .Verdrehspiel = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.s2.ToTechnischerWert(Maß.Verdrehspiel).ToAnzeigeWert),
                .AxialerLastangriffspunkt = NORROVIO.Serialization.V5.Regelstrecke.TechnischerWert.FromDriveControl(zahnradstufe.X2.ToTechnischerWert(Maß.Länge).ToAnzeigeWert),
                .MassentraegheitGesamtsystemJM3 = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(zahnradstufe.MassentraegheitGesamtsystemJM3),
                .MassentraegheitGesamtsystemJM4 = NORROVIO.Serialization.V5.MassentraegheitsRechner.GesamtSystem.AusEntitaetEinlesen(zahnradstufe.MassentraegheitGesamtsystemJM4)
            }

        ' The object is returned as its base type Verbindungselement, matching the dispatcher's
        ' return type.
        Return r

    End Function

#Region "Events"

#Region "Public events"

    ''' <summary>
    ''' Tritt ein, wenn der Messuhr-Dialog geöffnet werden soll.
    ''' </summary>
    <ComponentModel.Description("Tritt ein, wenn eine Berechnung der Ergebniswerte erfolgt ist.")>
    Public Event MessuhrOeffnen As MessuhrOeffnenEventHandler

#End Region

#End Region

#Region "PrintPreview"

#End Region

End Class
End Namespace
