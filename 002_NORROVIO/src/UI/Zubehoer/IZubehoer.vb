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
    Inherits IFeldFilterFactory(Of GetriebeFeld, Getriebe)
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

  End Interface
End Namespace
