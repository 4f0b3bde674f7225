' Loads the column map for the 1.02 motor table copy from an embedded CSV resource. The update
' reads each key as a column of the new table and each value as a column of the old one.
Imports Nova.Import
Imports NORROVIO.Lib.Extensions
Imports System.Text

Namespace DBUpdate.Helper
    Public Class MotorenBenutzer2ImportHelper
        Public Shared Function GetDataFromCsv() As Dictionary(Of String, String)
            Dim templateReader As New CSV.Reader(CSV.ReaderSchema.NameTypeBezeichner)

            Using memory As New IO.MemoryStream(Encoding.UTF8.GetBytes(My.Resources._1_02_Motoren_BenutzerErweitern))
                Using reader As New IO.StreamReader(memory)
                    Return templateReader.Import(reader).ToDictionary(Of String, String)()
                End Using
            End Using
        End Function
    End Class
End Namespace
