Imports System.Security.Cryptography
Imports System.Xml
Imports System.IO

Namespace Utility.CheckSum
	Public Class XMLCheckSum
		Inherits CheckSumBase

		Private mstrCheckSumNodeName As String = "checkSum"
		Private mDok As XmlDocument
		Private mCheckSumNode As XmlNode

		''' <summary>
		''' Liest die Informationen aus dem XML Text incl. CheckSum ein.
		''' <example>Erwartete Muster: <code>&lt;root&gt;&lt;checkSum&gt;B6BA7F4823B9131AAA195D5D35387FEEB8CC4AD7&lt;/checkSum&gt;&lt;/root&gt;</code></example></summary>
		''' <param name="pstrXml">Der XmlText, welcher die Checksumme enthält.
		''' <example>Information: Der XMLNoeName kann mit der Einstellung von <see cref="CheckSumNodeName">CheckSumNodeName</see> angepasst werden.</example>
		''' </param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function FromXml(ByVal pstrXml As String) As XMLCheckSum
			Return New XMLCheckSum With {.DataWithChecksum = pstrXml}
		End Function

		''' <summary>
		''' Liest die Informationen aus dem XML Text incl. CheckSum ein.
		''' </summary>
		''' <param name="pstrPath">Der Pfad, welcher zu einer Datei zeigt, die Relevante Information enthält</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Shared Function FromFile(ByVal pstrPath As String) As XMLCheckSum
			Return FromXml(File.ReadAllText(pstrPath))
		End Function

		Private Sub New()

		End Sub

		''' <summary>
		''' Name des Knotens im XML Doc. Defaulut: "checkSum"
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Property CheckSumNodeName() As String
			Get
				Return mstrCheckSumNodeName
			End Get
			Set(ByVal value As String)
				mstrCheckSumNodeName = value
				Refresh()
			End Set
		End Property

		Protected Overrides Function GetCheckSum() As String
			If mCheckSumNode Is Nothing Then Return Nothing
			Return mCheckSumNode.InnerText
		End Function

		Protected Overrides Sub OnRefresh()
			mDok = New XmlDocument

			mDok.LoadXml(Me.DataWithChecksum)

			Dim lst = mDok.DocumentElement.SelectNodes(Me.CheckSumNodeName)
			If lst.Count = 1 Then
				mCheckSumNode = lst(0)
				mDok.DocumentElement.RemoveChild(mCheckSumNode)
			Else
				mCheckSumNode = Nothing
			End If

			MyBase.OnRefresh()
		End Sub

		''' <summary>
		''' Rohdaten, Daten, welche auch ohne Kenntnis über die Checksum Lesbar sind.
		''' Ob Inhalte signiert sind, kann nicht unbedingt aus diesen Text erkannt werden
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Protected Overrides Function GetRawData() As String
			Return mDok.OuterXml
		End Function

		''' <summary>
		''' Stellt die Rohdaten inkl. der Prüfsumme so bereit, dass sie als Ausgangspunkt für <see cref="DataWithChecksum">ChecksumDaten</see> genutzt werden können.
		''' </summary>
		''' <returns></returns>
		''' <remarks>Dokument klonen und Checksumme ergänzen</remarks>
		Protected Overrides Function GetRawDataWithCheckSumBase() As String
			Dim dok = DirectCast(mDok.Clone, XmlDocument)

			Dim node = dok.CreateElement(CheckSumNodeName)
			node.InnerText = Me.GetCalculatedCheckSumFromRawData
			dok.DocumentElement.AppendChild(node)
			Return dok.OuterXml
		End Function
	End Class
End Namespace
