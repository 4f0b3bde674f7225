' Builds a lookup from gear ID to product key out of embedded CSV text.
Imports System.IO
Imports System.Text
Imports Nova.Import.CSV
Imports NORROVIO.Lib.Extensions

Namespace V3.Regelstrecke.Mappings

    Public Class GetriebeID_Produktschluessel

        Private Shared _Get As Dictionary(Of Integer, String)
        ''' <summary>
        ''' A shared constructor runs once, before the first use of Get, so the resource is parsed
        ''' only once per application domain.
        ''' </summary>
        Shared Sub New()

            ' Every column is read as a string, and ToDictionary then yields integer keys.
            Dim reader As New Reader(ReaderSchema.AllString)

            Using stream = New MemoryStream(Encoding.UTF8.GetBytes(My.Resources.GetriebeID_Produktschluessel))
                Using str = New StreamReader(stream)
                    _Get = reader.Import(str).ToDictionary(Of Integer, String)
                End Using
            End Using

        End Sub

        ''' <summary>
        ''' Indexing with an ID that is not in the table throws KeyNotFoundException.
        ''' </summary>
        Public Shared ReadOnly Property [Get] As Dictionary(Of Integer, String)
            Get
                Return _Get
            End Get
        End Property

    End Class
End Namespace
