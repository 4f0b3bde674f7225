' Builds RitzelSchluesselFilterManager instances from a list of Ritzel entities and hands each one
' the field-filter factory injected at construction. The full overload passes the usage flag and
' the type, module, tooth-count and helix-angle criteria through unchanged. The two-argument
' overload forwards Nothing for all four criteria. The single-argument overload calls a separate
' manager constructor that receives neither the flag nor any criteria.
Imports System.Collections.ObjectModel

Namespace Filter.Ritzel
Public Class RitzelSchluesselFilterManagerFactory
    ''' <summary>
    ''' Set once in the constructor and passed to every manager this factory creates, so all of them
    ''' share the same factory instance.
    ''' </summary>
    Private ReadOnly _feldFilterFactory As IFeldFilterFactory(Of RitzelFeld, NORROVIO.DriveControl.Entities.Ritzel)

    Public Sub New(feldFilterFactory As IFeldFilterFactory(Of RitzelFeld, NORROVIO.DriveControl.Entities.Ritzel))
        _feldFilterFactory = feldFilterFactory
    End Sub

    Public Function Create(entities As ReadOnlyCollection(Of NORROVIO.DriveControl.Entities.Ritzel),
                           ritzelVerwenden As Boolean,
                           ritzelTyp As String,
                           modul As Double?,
                           zaehnezahl As Integer?,
                           schraegungswinkel As Double?) As RitzelSchluesselFilterManager
        Return New RitzelSchluesselFilterManager(entities,
                                                 ritzelVerwenden,
                                                 ritzelTyp,
                                                 modul,
                                                 zaehnezahl,
                                                 schraegungswinkel,
                                                 _feldFilterFactory)
    End Function

    ''' <summary>
    ''' Delegates to the full overload, so changes there also apply here; the nullable criteria
    ''' arrive without a value.
    ''' </summary>
    Public Function Create(entities As ReadOnlyCollection(Of NORROVIO.DriveControl.Entities.Ritzel),
                           ritzelVerwenden As Boolean) As RitzelSchluesselFilterManager
        Return Create(entities,
                      ritzelVerwenden,
                      Nothing,
                      Nothing,
                      Nothing,
                      Nothing)
    End Function

    Public Function Create(entities As ReadOnlyCollection(Of NORROVIO.DriveControl.Entities.Ritzel)) As RitzelSchluesselFilterManager
        Return New RitzelSchluesselFilterManager(entities,
                                                 _feldFilterFactory)
    End Function
End Class
End Namespace
