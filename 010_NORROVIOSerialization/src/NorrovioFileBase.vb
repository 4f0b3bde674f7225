' Base for file roots: FileVersion starts equal to ModelVersion and is written as an XML
' attribute.
Imports System.Xml.Serialization

Public MustInherit Class NorrovioFileBase
    Inherits UpgradeInfoBase

    Public Sub New()
        FileVersion = ModelVersion
    End Sub

    <XmlAttribute>
    Public Property FileVersion As Double

    Public MustOverride ReadOnly Property FileExtension As String

End Class
