' Keeps an undo/redo history of a controlled system as GZip-compressed XML snapshots in an
' UndoRedoStack of byte arrays. Init clears the history and stores the starting state as a
' baseline snapshot. Each NeueAenderung serializes the system and its project, compresses the XML
' and pushes it. Undo steps back and rebuilds the system from the snapshot then on top, and Redo
' rebuilds it from the snapshot the stack hands back.
Namespace ChangeManagement
Public Class ChangeManager
    Private Shared ReadOnly Logger As NLog.Logger = NLog.LogManager.GetCurrentClassLogger()
    Private ReadOnly _stack As UndoRedoStack(Of Byte())

    Public Sub New(Optional maxAenderungsAnzahl As Integer = 5)
        ' One is added because one slot holds the current state, so the default of 5 passes 6 to
        ' the stack.
        _stack = New UndoRedoStack(Of Byte())(maxAenderungsAnzahl + 1)
    End Sub

    Public ReadOnly Property UndoAvailable As Boolean
        Get
            ' The top snapshot is the current state, so undo needs at least two entries to have an
            ' earlier one to return to.
            Return _stack.UndoCount > 1
        End Get
    End Property

    Public ReadOnly Property RedoAvailable As Boolean
        Get
            Return _stack.RedoAvailable
        End Get
    End Property

    Public Sub Init(regelstrecke As Serialization.V5.Regelstrecke.Regelstrecke, projekt As Serialization.V5.Projekt)
        _stack.Clear()
        'Initialen Stand speichern
        NeueAenderung(regelstrecke, projekt)
    End Sub

    ''' <summary>
    ''' A snapshot is taken only when resetRedoStack is True; passing False makes the call do
    ''' nothing.
    ''' </summary>
    Public Sub NeueAenderung(regelstrecke As Serialization.V5.Regelstrecke.Regelstrecke, projekt As Serialization.V5.Projekt, Optional resetRedoStack As Boolean = True)
        If resetRedoStack Then
            Logger.Trace("Neue Änderung speichern...")
            'Neue Änderung pushen
            Logger.Trace("Regelstrecken-Status wird serialisiert...")
            Dim serializedChange As String = NORROVIO.Serialization.FileLoader.RegelstreckenLoader.Instance.ToXML(regelstrecke, projekt)
            Logger.Trace("Regelstrecken-Status wurde serialisiert.")
            Dim compressedChange = Compress(serializedChange)
            _stack.Push(compressedChange)
            Logger.Trace("Neue Änderung wurde gespeichert.")
        End If
    End Sub

    Public Function Undo() As Serialization.V5.Regelstrecke.Regelstrecke
        ' Undo moves off the current snapshot, then UndoPeek reads the new top without removing
        ' it, so that state stays current; Single throws unless the XML holds exactly one
        ' controlled system.
        _stack.Undo()
        Return NORROVIO.Serialization.FileLoader.RegelstreckenLoader.Instance.FromXml(Nothing, Decompress(_stack.UndoPeek())).Regelstrecken.Single()
    End Function

    Public Function Redo() As Serialization.V5.Regelstrecke.Regelstrecke
        Return NORROVIO.Serialization.FileLoader.RegelstreckenLoader.Instance.FromXml(Nothing, Decompress(_stack.Redo())).Regelstrecken.Single()
    End Function

    Private Shared Function Compress(value As String) As Byte()
        ' An empty or Nothing string becomes an empty array, which Decompress turns back into
        ' Nothing.
        If String.IsNullOrEmpty(value) Then Return New Byte() {}

        Logger.Trace("Regelstrecke wird komprimiert...")

        Dim compressed As Byte()
        Using original As New IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(value))
            Using result As New IO.MemoryStream()
                ' The GZip stream must be disposed before result.ToArray so its final block and
                ' footer are written; ToArray still works after the MemoryStream is closed.
                Using zipStream As New IO.Compression.GZipStream(result, IO.Compression.CompressionMode.Compress)
                    original.CopyTo(zipStream)
                End Using

                compressed = result.ToArray()
            End Using
        End Using

        Logger.Trace("Regelstrecke wurde komprimiert.")
        Return compressed
    End Function

    Private Shared Function Decompress(value As Byte()) As String
        ' An empty array returns Nothing, the counterpart of Compress's empty result.
        If value?.Length = 0 Then Return Nothing

        Logger.Trace("Regelstrecke wird dekomprimiert...")

        Dim decompressed As String
        Using original As New IO.MemoryStream(value)
            Using result As New IO.MemoryStream()
                Using zipStream As New IO.Compression.GZipStream(original, IO.Compression.CompressionMode.Decompress)
                    zipStream.CopyTo(result)
                End Using

                decompressed = System.Text.Encoding.UTF8.GetString(result.ToArray())
            End Using
        End Using

        Logger.Trace("Regelstrecke wurde dekomprimiert.")
        Return decompressed
    End Function
End Class
End Namespace
