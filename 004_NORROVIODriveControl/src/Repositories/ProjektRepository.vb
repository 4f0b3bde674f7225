Imports NORROVIO.DriveControl.Entities

Namespace Repositories
''' <summary>
''' Holds the project data (creator and last editor) of the open project. A new project starts
''' empty; opening or saving a file replaces it.
''' </summary>
Public Class ProjektRepository
    Public Property Projekt As Projekt = New Projekt
End Class
End Namespace
