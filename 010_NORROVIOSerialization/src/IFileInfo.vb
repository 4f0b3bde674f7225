''' <summary>
''' This interface can me added to NORROVIO objects. This will get the file name.
''' </summary>
Public Interface IFileInfo

    ''' <summary>
    ''' Read and write, so the name can be set after the object is created.
    ''' </summary>
    Property FileName As String

End Interface
