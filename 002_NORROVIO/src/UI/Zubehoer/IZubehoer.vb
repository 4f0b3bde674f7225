Imports NORROVIO.DriveControl.Regelstrecke.Getriebe
Imports NORROVIO.UI.Controls
Imports NORROVIO.Lib.Filter
Imports NORROVIO.Lib.Filter.Auswahl
Imports NORROVIO.Serialization.V5.Regelstrecke.Zubehoer
Imports NORROVIO.DriveControl.Entities

Namespace UI.Zubehoer
  ''' <summary>
  ''' Besides container behaviour, an accessory also acts as a field filter factory over gearbox
  ''' fields.
  ''' </summary>
  Public Interface IZubehoer
    Inherits IContainerInformation
    Inherits IFeldFilterFactory(Of GetriebeFeld, DriveControl.Entities.Getriebe)
    ''' <summary>
    ''' The signature has the shape of an event handler, so it can be attached directly to a gearbox
    ''' selection change event.
    ''' </summary>
    Sub GetriebeAuswahlGeaendert(ByVal sender As Object, ByVal e As GetriebeAuswahlGeaendertEventArgs)


    ''' <summary>
    ''' SetZubehoer and GetZubehoer convert between the control and the V5 serialization entity.
    ''' </summary>
    Sub SetZubehoer(ByVal zubehoerEntity As Serialization.V5.Regelstrecke.Zubehoer.Zubehoer)
    Function GetZubehoer() As Serialization.V5.Regelstrecke.Zubehoer.Zubehoer

    ''' <summary>
    ''' The design's state that ApplikationsManagerBase hands to every accessory, and the accessory
    ''' type it serialises (matched against the Zubehoer entity's type).
    ''' </summary>
    Event ValueChanged As EventHandler
    Property LetzteKalkulation As Manager.RegelstreckeKalkuliertEventArgs
    ReadOnly Property UnterstuetzerZubehoerTyp As Type

  End Interface
End Namespace
