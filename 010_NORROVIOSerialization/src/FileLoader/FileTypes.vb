' Reads and writes versioned NORROVIO files as XML strings, with one loader per root data type. On
' load, the FileVersion attribute is read from the root and a five-dot product-key defect is
' patched. The XML is then deserialized into the model type whose version matches. When the file
' is older, the loader walks back through each entity's previous type, deserializes into the
' matching one, and fills each newer model from it on the way back. The same previous-type chain,
' walked newest first, supplies the readable extensions, while only the newest type's extension is
' writable. Each concrete loader is a lazily created singleton that fixes the root type and its
' TypeLanguageCodeName, and RegelstreckenLoader adds overloads that wrap lists, single items and
' test data into its root type before writing.
Imports System.Globalization
Imports NORROVIO.[Lib]
Imports PELNOVAN.Tools
Imports PELNOVAN.Tools.Extensions
Imports Nova.Types
Imports NORROVIO.Serialization.Extensions

Namespace FileLoader

    ''' <summary>
    ''' TResult is the newest model version of one file kind. It needs a parameterless constructor
    ''' because Activator creates instances of it to learn the version chain and extensions, and to
    ''' serve as the upgrade target on load.
    ''' </summary>
    Public MustInherit Class FileLoaderBase(Of TResult As {New, NorrovioFileBase})
        Implements INCPFileReader, INCPFileWriter, IFileWriter(Of TResult)

        ''' <summary>
        ''' Prepends a dot, so "abc" becomes ".abc"; a value that already starts with a dot would
        ''' get a second one.
        ''' </summary>
        Private Shared Function GetExtensionWithDot([extension] As String) As String
            Return $".{[extension]}"
        End Function

        ''' <summary>
        ''' Sets the file name only on entities that also implement IFileInfo; other entities are
        ''' left as they are without error. A null entity is rejected first.
        ''' </summary>
        Private Shared Sub TrySetFileInfo(entity As IUpgradeInfo, fileName As String)
            entity.Check4ArgumentNull(NameOf(entity), Nothing)
            Dim instance As IFileInfo = TryCast(entity, IFileInfo)
            If instance IsNot Nothing
                instance.FileName = fileName
            End If
        End Sub

        ''' <summary>
        ''' Both extension lists are built on first request, not here, so constructing a loader
        ''' creates no model instances. Field initializers run before this body, so
        ''' _norrovioFileInstances is already set when the lambdas are created.
        ''' </summary>
        Public Sub New()
            _readableExtensions = New Lazy(Of IEnumerable(Of String))(Function()
                                                                          ' Distinct collapses versions that share an
                                                                          ' extension, e.g. versions with "x", "x", "y" yield
                                                                          ' ".x" and ".y". The Lazy caches this query rather
                                                                          ' than a list, so each enumeration walks the version
                                                                          ' chain again and creates fresh instances.
                                                                          Dim fileExtensions = _norrovioFileInstances.Value.Select(Function(instance) instance.FileExtension).Distinct()
                                                                          Return fileExtensions.Select(AddressOf GetExtensionWithDot)
                                                                      End Function)
            ' Only the first element of the chain, a fresh TResult, decides the write extension,
            ' so writing always uses the newest format's extension.
            _writableExtensions = New Lazy(Of IEnumerable(Of String))(Function() {GetExtensionWithDot(_norrovioFileInstances.Value.First().FileExtension)})
        End Sub

#Region "Implementation of Interfaces"

        Public ReadOnly Property ReadableFileExtensions As IEnumerable(Of String) Implements INCPFileReader.ReadableFileExtensions
            Get
                Return _readableExtensions.Value
            End Get
        End Property

        Public ReadOnly Property WritableFileExtensions As IEnumerable(Of String) Implements INCPFileWriter.WritableFileExtensions
            Get
                Return _writableExtensions.Value
            End Get
        End Property

        ''' <summary>
        ''' The fresh TResult supplies ModelVersion and EnumsAsString and serves as the upgrade
        ''' target. When the file already matches its version, it is discarded and a newly
        ''' deserialized object is returned instead. The cast relies on TResult implementing
        ''' IUpgradeInfo.
        ''' </summary>
        Public Function FromXml(fileName As String, xml As String) As TResult
            Dim source As IUpgradeInfo = CType(Activator.CreateInstance(Of TResult)(), IUpgradeInfo)
            Return CType(LoadXmlIntoNorrovioFile(source, GetFileVersion(xml), xml, fileName), TResult)
        End Function

        ''' <summary>
        ''' The Object-based INCPFileWriter.ToXML dispatches here, so an override in a derived
        ''' loader also applies to that path.
        ''' </summary>
        Public Overridable Function ToXML(source As TResult) As String Implements IFileWriter(Of TResult).ToXML
            Return ToXMLString(source)
        End Function

        Public Function ToXML(source As TResult, projekt As V5.Projekt) As String Implements IFileWriter(Of TResult).ToXML
            Return ToXMLString(source)
        End Function

        ''' <summary>
        ''' Parsing with the en-US number format makes "4.2" read as 4.2 even under cultures that
        ''' use a comma decimal separator. A root without a FileVersion attribute makes Attribute
        ''' return Nothing, and the .Value access then throws; malformed XML throws from Parse.
        ''' </summary>
        Public Function GetFileVersion(xml As String) As Double

            Dim doc = XDocument.Parse(xml)

            Return Double.Parse(doc.Root.Attribute("FileVersion").Value, NumberStyles.Number, New CultureInfo("en-US").NumberFormat)

        End Function

        ''' <summary>
        ''' The string is encoded to UTF-8 bytes because the serializer reads from a stream.
        ''' enumsAsStrings is handed to the serializer unchanged.
        ''' </summary>
        Protected Function FromXMLString(Of T As {New, NorrovioFileBase})(xml As String, Optional enumsAsStrings As Boolean = False) As T
            Dim XMLSerializing As New NovaXMLSerializer(Of T)(enumsAsStrings)
            Using ms As New System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(xml))
                Return XMLSerializing.Deserialize(ms)
            End Using
        End Function

        ''' <summary>
        ''' Runtime-type variant used by the load path, where the target type comes from GetType()
        ''' on an instance rather than from a type parameter.
        ''' </summary>
        Protected Function FromXMLString(type As Type, xml As String, enumsAsStrings As Boolean) As Object
            Dim xmlSerializing As New NovaXMLSerializer(type, enumsAsStrings)
            Using ms As New System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(xml))
                Return xmlSerializing.Deserialize(ms)
            End Using
        End Function

        ''' <summary>
        ''' Serializes into memory, then decodes the written bytes back as UTF-8 text.
        ''' </summary>
        Protected Function ToXMLString(Of T As NorrovioFileBase)(norrovioData As T) As String
            Dim XMLSerializing As New NovaXMLSerializer(Of T)
            Using ms As New System.IO.MemoryStream
                XMLSerializing.Serialize(ms, norrovioData)
                ' Rewinds after writing; without this, the reader would start at the end and
                ' return an empty string.
                ms.Position = 0
                Using SR As New System.IO.StreamReader(ms, System.Text.Encoding.UTF8)
                    Return SR.ReadToEnd
                End Using
            End Using
        End Function

#End Region

#Region "Implementation of Interfaces INCPFileReader and INCPFileWriter"

        ''' <summary>
        ''' Explicit implementation for callers holding only INCPFileWriter. A source that is not a
        ''' TResult fails the CType with an InvalidCastException.
        ''' </summary>
        Private Function ToXML(source As Object) As String Implements INCPFileWriter.ToXML
            Return ToXML(CType(source, TResult))
        End Function

        ''' <summary>
        ''' Explicit INCPFileReader entry that returns the typed result as Object.
        ''' </summary>
        Private Function INCPFileReader_FromXml(fileName As String, xml As String) As Object Implements INCPFileReader.FromXml
            Return FromXml(fileName, xml)
        End Function

#End Region

        ''' <summary>
        ''' Finds a GetriebeProduktschlüssel starting with five dots and moves the key that follows
        ''' into a Zubehoer of type RitzelZahnstange.RitzelAuswahl, adding Applikation 4. The
        ''' Boolean tells whether a repair was made, and Comment carries the XML to use, repaired or
        ''' unchanged.
        ''' </summary>
        Private Function CheckAndRepairRitzelXml(xml As String) As CommentedValue(Of Boolean)
            ' Correct Ritzel -> ZubehörCollection
            ' Test Links:
            '   - XML-Editor: V2014\EV Ritzel 1_XML.xml
            '   - XML-Editor: V2014\EV Ritzel 2_XML.xml
            '   - NORROVIO: V2014\EV Ritzel 1.norrovio
            '   - XML-Editor: V3.4.2\V3.4.2 Ritzel V2013 mit40_XML.xml
            '   - NORROVIO: V3.4.2\V3.4.2 Ritzel V2013 mit40.norrovio

            If xml.Contains(".....") Then

                ' Restores the xmlns: prefix of the two namespace declarations.
                xml = xml.Replace(
                    "<NORROVIOData xsi=""http://www.w3.org/2001/XMLSchema-instance"" xsd=""http://www.w3.org/2001/XMLSchema""",
                    "<NORROVIOData xmlns:xsi=""http://www.w3.org/2001/XMLSchema-instance"" xmlns:xsd=""http://www.w3.org/2001/XMLSchema""")

                ' Takes the text between the first "....." and the next closing
                ' GetriebeProduktschlüssel tag and drops its first character, the hyphen. For
                ' example, ".....-ABC-1</GetriebeProduktschlüssel>" yields "ABC-1". Only the first
                ' occurrence is examined.
                Dim getriebe As String = xml.Split(New String() {"....."}, 2, StringSplitOptions.None)(1) _
                                            .Split(New String() {"</GetriebeProduktschlüssel>"}, 2, StringSplitOptions.None)(0).Remove(0, 1)

                ' Closes the now empty GetriebeProduktschlüssel element and inserts the Zubehoere
                ' block with the extracted key as Ritzel, then Applikation 4. The xsi:type
                ' attribute depends on the xmlns:xsi declaration restored above.
                Dim ritzelContent As String = $"</GetriebeProduktschlüssel>
                                                <Zubehoere>
                                                   <Zubehoer xsi:type=""RitzelZahnstange.RitzelAuswahl"">
                                                   <Ritzel>{getriebe}</Ritzel>
                                                   </Zubehoer>
                                                </Zubehoere>
                                                   <Applikation>4</Applikation>"

                ' Rebuilds the exact original text so Replace finds it. String.Replace changes
                ' every occurrence of that text, not just the first.
                Dim getriebeProduktschlüssel = $".....-{getriebe}</GetriebeProduktschlüssel>"
                Return New CommentedValue(Of Boolean)(True, xml.Replace(getriebeProduktschlüssel, ritzelContent))

            End If

            ' Without a five-dot key the XML is returned untouched with False, so the caller keeps
            ' the file version it read.
            Return New CommentedValue(Of Boolean)(False, xml)
        End Function

        ''' <summary>
        ''' Recursive loader that either deserializes directly, upgrades through the previous entity
        ''' type, or refuses a file newer than the model. Example: if the newest model is 5.0 and
        ''' the file is 4.2, the previous type is created and loaded recursively until a type with
        ''' ModelVersion 4.2 deserializes the XML. Each newer instance is then filled from the one
        ''' below it on the way back.
        ''' </summary>
        Private Function LoadXmlIntoNorrovioFile(source As IUpgradeInfo, fileVersion As Double, xml As String, fileName As String) As IUpgradeInfo

            source.Check4ArgumentNull(NameOf(source), Nothing)
            xml.Check4ArgumentNullOrEmpty(NameOf(xml), "String must not be empty.")

            ' The runtime type is used rather than TResult because recursive calls pass instances
            ' of older types.
            Dim destinationType = source.GetType()

            ' Erweiterung, um Produktschlüssel mit 5 Punkten (.....-) zu korrigieren.
            ' Beispiel: .....-LGR-3750445559510a-ZWB.133-VAV.1.133.1.9.EB2-0150,0000-V1-000-0000-00,0,0000,0000,0000-00000-00-2,1-3-00 
            Dim correctedRitzelFile = CheckAndRepairRitzelXml(xml)
            ' A repaired file is treated as at least 4.2, e.g. a file marked 4.0 is loaded as 4.2,
            ' so models older than 4.2 are never reached in the chain below.
            If correctedRitzelFile.Value Then
                ' Mit Nr. 940 ins Modell 4.2 kommen.
                If fileVersion < 4.2 Then fileVersion = 4.2
            End If

            ' From here on the repaired or unchanged XML is used, including in the recursive
            ' calls, which receive the possibly raised file version as well.
            xml = correctedRitzelFile.Comment

            ' This is exact Double equality: on a match, a new object is deserialized from the XML
            ' and source itself is not filled.
            If (source.ModelVersion.Equals(fileVersion)) Then ' Same file and entity version -> Load
                Dim result As IUpgradeInfo = CType(FromXMLString(destinationType, xml, source.EnumsAsString), IUpgradeInfo)
                TrySetFileInfo(result, fileName)
                Return result

            ElseIf source.ModelVersion > fileVersion Then ' File version smaller than Entity version -> Upgrade

                ' Upgrading needs IUpgradableEntity on the newer type. A type without it cannot be
                ' loaded from an older file, and the call throws.
                Dim destination As IUpgradableEntity = TryCast(source, IUpgradableEntity)
                If destination Is Nothing Then
                    Throw New InvalidOperationException($"Das Interface [{NameOf(IUpgradableEntity)}] wurde im Typ [{destinationType.FullName}] nicht implementiert.")
                End If

                ' The older type is created fresh and loaded with the same file version and XML,
                ' recursing until the versions match, a type lacks the interface, or the file is
                ' newer than that type.
                Dim previousVersion As IUpgradeInfo = CType(Activator.CreateInstance(destination.GetPreviousEntityType()), IUpgradeInfo)
                previousVersion = LoadXmlIntoNorrovioFile(previousVersion, fileVersion, xml, fileName)

                ' The newer instance copies its state from the older one, and source itself is the
                ' returned object, with the file name set on it.
                destination.FillFromPreviousVersion(previousVersion)
                TrySetFileInfo(destination, fileName)

                Return destination

            Else 'modelVersion vs fileVersion --> source.ModelVersion < fileVersion
                ' Reached when the file is newer than the model this call was given, e.g. a 6.0
                ' file against a 5.0 model.
                Throw New ArgumentException($"Die angegebene Dateiversion [{fileVersion}] überschreitet den Wert des angegebenen Models [{source.ModelVersion}]",
                                           NameOf(fileVersion))
            End If

        End Function


#Region "NORROVIO Versions"

        ''' <summary>
        ''' Holds the version-chain query; Lazy defers creating it until an extension list is first
        ''' needed.
        ''' </summary>
        Private ReadOnly _norrovioFileInstances As New Lazy(Of IEnumerable(Of NorrovioFileBase))(AddressOf GetAllNorrovioFileVersions)
        Private ReadOnly _readableExtensions As Lazy(Of IEnumerable(Of String))
        Private ReadOnly _writableExtensions As Lazy(Of IEnumerable(Of String))

        ''' <summary>
        ''' Starts the chain at a fresh TResult, so the newest version comes first.
        ''' </summary>
        Private Shared Iterator Function GetAllNorrovioFileVersions() As IEnumerable(Of NorrovioFileBase)
            For Each instance In GetAllNorrovioFileVersions(Activator.CreateInstance(Of TResult)())
                Yield instance
            Next
        End Function

        ''' <summary>
        ''' Yields parent, then each previous type in turn until an instance lacks
        ''' IUpgradableEntity; a chain C to B to A yields C, B, A. Every step creates a new instance
        ''' with Activator, so each type in the chain needs a parameterless constructor.
        ''' </summary>
        Private Shared Iterator Function GetAllNorrovioFileVersions(parent As NorrovioFileBase) As IEnumerable(Of NorrovioFileBase)

            parent.Check4ArgumentNull(NameOf(parent), Nothing)

            Yield parent
            Dim upgradableType As IUpgradableEntity = TryCast(parent, IUpgradableEntity)
            If upgradableType Is Nothing Then Return

            Dim previousType As Type = upgradableType.GetPreviousEntityType()
            Dim previousNorrovioFile As NorrovioFileBase = CType(Activator.CreateInstance(previousType), NorrovioFileBase)

            For Each x In GetAllNorrovioFileVersions(previousNorrovioFile)
                Yield x
            Next

        End Function

#End Region

        ''' <summary>
        ''' Each concrete loader supplies its own constant string here.
        ''' </summary>
        Public MustOverride ReadOnly Property TypeLanguageCodeName As String Implements INCPFileHelper.TypeLanguageCodeName

    End Class

    Public Class KomplexeLastLoader
        Inherits FileLoaderBase(Of V5.KomplexeLast.NORROVIOData)

        ''' <summary>
        ''' Lazy(Of T) defaults to thread-safe creation, so concurrent first calls to Instance still
        ''' produce a single loader.
        ''' </summary>
        Private Shared ReadOnly InstanceLazy As New Lazy(Of KomplexeLastLoader)

        Public Shared ReadOnly Property Instance As KomplexeLastLoader
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        Public Overrides ReadOnly Property TypeLanguageCodeName As String
            Get
                Return "norrovio_LPD"
            End Get
        End Property
    End Class

    Public Class GesamtsystemLoader
        Inherits FileLoaderBase(Of V5.MassentraegheitsRechner.NORROVIOData)

        Private Shared ReadOnly InstanceLazy As New Lazy(Of GesamtsystemLoader)

        Public Shared ReadOnly Property Instance As GesamtsystemLoader
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        Public Overrides ReadOnly Property TypeLanguageCodeName As String
            Get
                Return "NORROVIO_MTRDateiname"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' Writes V5.Regelstrecke NORROVIOData. The overloads convert single items and test data into that
    ''' format.
    ''' </summary>
    Public Class RegelstreckenLoader
        Inherits FileLoaderBase(Of V5.Regelstrecke.NORROVIOData)
        Implements IFileWriter(Of List(Of V5.Regelstrecke.Regelstrecke))
        Implements IFileWriter(Of V5.Regelstrecke.Regelstrecke)
        Implements IFileWriter(Of V5.RegelstreckenTest.NORROVIOData)
        Implements IFileWriter(Of List(Of V5.RegelstreckenTest.RegelstreckenTest))
        Implements IFileWriter(Of V5.RegelstreckenTest.RegelstreckenTest)


        Private Shared ReadOnly InstanceLazy As New Lazy(Of RegelstreckenLoader)

        Public Shared ReadOnly Property Instance As RegelstreckenLoader
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        Public Overrides ReadOnly Property TypeLanguageCodeName As String
            Get
                Return "norrovio_Regelstrecken"
            End Get
        End Property


        ''' <summary>
        ''' Wraps the list in a V5.Regelstrecke.NORROVIOData and serializes it. MyBase calls the
        ''' base ToXML directly, bypassing any override.
        ''' </summary>
        Public Overloads Function ToXML(source As List(Of V5.Regelstrecke.Regelstrecke)) As String Implements IFileWriter(Of List(Of V5.Regelstrecke.Regelstrecke)).ToXML

            ' Without a project, Nothing is passed to the NORROVIOData constructor.
            Return MyBase.ToXML(New V5.Regelstrecke.NORROVIOData(source, Nothing))
        End Function

        Public Overloads Function ToXML(source As List(Of V5.Regelstrecke.Regelstrecke), projekt As V5.Projekt) As String Implements IFileWriter(Of List(Of V5.Regelstrecke.Regelstrecke)).ToXML
            Return MyBase.ToXML(New V5.Regelstrecke.NORROVIOData(source, projekt))
        End Function


        ''' <summary>
        ''' Forwards the test data's Regelstrecken to the list overloads, all of which end in a
        ''' V5.Regelstrecke.NORROVIOData root.
        ''' </summary>
        Public Overloads Function ToXML(source As V5.RegelstreckenTest.NORROVIOData) As String Implements IFileWriter(Of V5.RegelstreckenTest.NORROVIOData).ToXML

            Return ToXML(source.Regelstrecken)

        End Function

        Public Overloads Function ToXML(source As V5.RegelstreckenTest.NORROVIOData, projekt As V5.Projekt) As String Implements IFileWriter(Of V5.RegelstreckenTest.NORROVIOData).ToXML
            Return ToXML(source.Regelstrecken, projekt)

        End Function

        Public Overloads Function ToXML(source As List(Of V5.RegelstreckenTest.RegelstreckenTest)) As String Implements IFileWriter(Of List(Of V5.RegelstreckenTest.RegelstreckenTest)).ToXML
            ' Each test item is reduced to a base Regelstrecke copy before wrapping, so only
            ' base-class data reaches the serializer.
            Return ToXML(source.Select(Function(regelstreckenTest) regelstreckenTest.ToBaseClassCopy(Of V5.Regelstrecke.Regelstrecke)).ToList)
        End Function

        Public Overloads Function ToXML(source As List(Of V5.RegelstreckenTest.RegelstreckenTest), projekt As V5.Projekt) As String Implements IFileWriter(Of List(Of V5.RegelstreckenTest.RegelstreckenTest)).ToXML
            Return ToXML(source.Select(Function(regelstreckenTest) regelstreckenTest.ToBaseClassCopy(Of V5.Regelstrecke.Regelstrecke)).ToList, projekt)
        End Function

        Public Overloads Function ToXML(source As V5.Regelstrecke.Regelstrecke) As String Implements IFileWriter(Of V5.Regelstrecke.Regelstrecke).ToXML
            ' A RegelstreckenTest passed as its base type is routed through the test overloads, so
            ' it is converted by ToBaseClassCopy rather than serialized as the derived type.
            Dim rst = TryCast(source, V5.RegelstreckenTest.RegelstreckenTest)
            If rst IsNot Nothing Then
                Return ToXML(rst)
            End If

            Return ToXML(New List(Of V5.Regelstrecke.Regelstrecke) From {source})
        End Function
        Public Overloads Function ToXML(source As V5.Regelstrecke.Regelstrecke, projekt As V5.Projekt) As String Implements IFileWriter(Of V5.Regelstrecke.Regelstrecke).ToXML
            Dim rst = TryCast(source, V5.RegelstreckenTest.RegelstreckenTest)
            If rst IsNot Nothing Then
                Return ToXML(rst, projekt)
            End If

            Return ToXML(New List(Of V5.Regelstrecke.Regelstrecke) From {source}, projekt)
        End Function

        ''' <summary>
        ''' A single test item is wrapped in a one-element list and converted the same way as a
        ''' list.
        ''' </summary>
        Public Overloads Function ToXML(source As V5.RegelstreckenTest.RegelstreckenTest) As String Implements IFileWriter(Of V5.RegelstreckenTest.RegelstreckenTest).ToXML
            Return ToXML(New List(Of V5.RegelstreckenTest.RegelstreckenTest) From {source})
        End Function

        Public Overloads Function ToXML(source As V5.RegelstreckenTest.RegelstreckenTest, projekt As V5.Projekt) As String Implements IFileWriter(Of V5.RegelstreckenTest.RegelstreckenTest).ToXML
            Return ToXML(New List(Of V5.RegelstreckenTest.RegelstreckenTest) From {source}, projekt)
        End Function

    End Class

    ''' <summary>
    ''' Reads and writes RegelstreckenTest root data with only the base-class behavior; no
    ''' conversion overloads are added.
    ''' </summary>
    Public Class RegelstreckenTestLoader
        Inherits FileLoaderBase(Of V5.RegelstreckenTest.NORROVIOData)

        Private Shared ReadOnly InstanceLazy As New Lazy(Of RegelstreckenTestLoader)

        Public Shared ReadOnly Property Instance As RegelstreckenTestLoader
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        Public Overrides ReadOnly Property TypeLanguageCodeName As String
            Get
                Return "norrovio_RegelstreckenTest"
            End Get
        End Property
    End Class

    ''' <summary>
    ''' The base constraint requires V5.Regelstrecke.EigeneMotoren.EigeneMotoren to derive from
    ''' NorrovioFileBase and have a parameterless constructor.
    ''' </summary>
    Public Class EigeneMotorenLoader
        Inherits FileLoaderBase(Of V5.Regelstrecke.EigeneMotoren.EigeneMotoren)

        Private Shared ReadOnly InstanceLazy As New Lazy(Of EigeneMotorenLoader)

        Public Shared ReadOnly Property Instance As EigeneMotorenLoader
            Get
                Return InstanceLazy.Value
            End Get
        End Property

        Public Overrides ReadOnly Property TypeLanguageCodeName As String
            Get
                Return "Ribbon_EigeneMotoren"
            End Get
        End Property
    End Class

End Namespace
