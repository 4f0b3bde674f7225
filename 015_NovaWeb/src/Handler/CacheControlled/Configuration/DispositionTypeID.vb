Namespace Handler.CacheControlled.Configuration

    Public Enum DispositionTypeID As Integer
        inline = 1 'Der Browser zeigt den Inhalt innerhalb sich selbst an
        attachment = 2 'Der Browser zeigt den Inhalt als Datei (und blendet ggf. einen Downloaddialog ein)
    End Enum
End Namespace
