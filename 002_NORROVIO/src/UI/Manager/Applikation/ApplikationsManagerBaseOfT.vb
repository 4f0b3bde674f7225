Imports System.ComponentModel
Imports NORROVIO.DriveControl
Imports NORROVIO.DriveControl.Regelstrecke
Imports NORROVIO.DriveControl.Regelstrecke.Last
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast.AppKabel
Imports NORROVIO.DriveControl.Regelstrecke.Last.AppLast.RitzelZahnstange
Imports NORROVIO.DriveControl.Regelstrecke.Meldungen
Imports NORROVIO.Load.LastProfiler
Imports NORROVIO.Load.Zeitverlauf
Imports NORROVIO.UI.Controls
''' <summary>
''' Beschreibt die Schnittstelle einer ApplikationManager-Klasse für die Behandlung einer bestimmten Applikation
''' </summary>
''' <typeparam name="TDriveControlEntity"></typeparam>
''' <remarks>
''' Die Klasse definiert, welche UserControls auf den Container ablegt werden sollen und wann diese sichtbar 
''' bzw. unsichtbar sind
''' </remarks>
Namespace UI.Manager.Applikation
    ''' <summary>
    ''' Typed layer over the non-generic base. It hands the two type arguments to the base as Type
    ''' values and casts Object arguments back to TDriveControlEntity before forwarding them.
    ''' </summary>
    Public MustInherit Class ApplikationsManagerBase(Of 
        TDriveControlEntity As New, 
        TBasicAppLastType As BasicAppLast)
        Inherits NORROVIO.UI.Manager.Applikation.ApplikationsManagerBase

        Public Sub New()
            MyBase.New(GetType(TDriveControlEntity), GetType(TBasicAppLastType))
        End Sub

        Protected Overrides Sub FillDriveControlEntityInstance(containerControl As IContainerInformation, driveControlEntity As Object)
            ' The container must implement IContainerInformation(Of TDriveControlEntity), or
            ' DirectCast throws InvalidCastException.
            DirectCast(containerControl, IContainerInformation(Of TDriveControlEntity)).FillDriveControlEntityInstance(CType(driveControlEntity, TDriveControlEntity))
        End Sub
        ''' <summary>
        ''' Setzt den Zusatzdaten Wert für Zeitverlaufseinträge
        ''' </summary>
        ''' <param name="driveControlEntity"></param>
        ''' <param name="neuEinseg"></param>
        ''' <param name="pause"></param>
        ''' <param name="neuBewegung"></param>
        ''' <remarks></remarks>
        Public MustOverride Overloads Sub SetZusatzdaten(driveControlEntity As TDriveControlEntity, neuEinseg As EinzelSegment, pause As Boolean, neuBewegung As Bewegung)
        ''' <summary>
        ''' Setzt den Zusatzdaten Wert für Zeitverlaufseinträge
        ''' </summary>
        ''' <param name="driveControlEntity"></param>
        ''' <param name="neuEinSeg"></param>
        ''' <param name="pause"></param>
        ''' <param name="neuBewegung"></param>
        ''' <remarks></remarks>
        Public NotOverridable Overrides Overloads Sub SetZusatzdaten(driveControlEntity As Object, neuEinSeg As EinzelSegment, pause As Boolean, neuBewegung As Bewegung)
            ' The cast to TDriveControlEntity makes overload resolution pick the typed
            ' MustOverride version. Passed as Object, the call would select this method again and
            ' recurse without end.
            SetZusatzdaten(CType(driveControlEntity, TDriveControlEntity), neuEinSeg, pause, neuBewegung)
        End Sub
    End Class
End Namespace
