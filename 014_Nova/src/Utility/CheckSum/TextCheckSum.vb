Imports System.IO

Namespace Utility.CheckSum
	Public Class TextCheckSum
		Inherits CheckSumBase

		Private mstrCheckSumKey As String = vbCrLf & "Checksum="

		''' <summary>
		''' Liest einen Text (Klartext) mit CheckSum ein.
		''' </summary>
		''' <param name="pstrText">Der Text, welcher die Checksumme beinhaltet. <example>Erwartete Muster:
		'''</example> Bsp.: Text::Checksum=B6BA7F4823B9131AAA195D5D35387FEEB8CC4AD7        
		''' </param>
		''' <returns></returns>
		''' <remarks>Das Prüfsummen Tag kann mit <see cref="CheckSumKey">CheckSumKey</see> verändert werden.</remarks>
		Public Shared Function FromText(ByVal pstrText As String) As TextCheckSum
			Return New TextCheckSum With {.DataWithChecksum = pstrText}
		End Function

		''' <summary>
		''' Liest eine Textdatei (Klartext) mit CheckSum ein.
		''' </summary>
		''' <param name="pstrPath">Der Dateipfad zum Checksum-Text</param>
		''' <returns></returns>
		''' <remarks>Das Prüfsummen Tag kann mit <see cref="CheckSumKey">CheckSumKey</see> verändert werden.</remarks>
		Public Shared Function FromFile(ByVal pstrPath As String) As TextCheckSum
			Return FromText(File.ReadAllText(pstrPath))
		End Function

		Private Sub New()

		End Sub

		''' <summary>
		''' Default: Vbcrlf & "Checksum="
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Property CheckSumKey() As String
			Get
				Return mstrCheckSumKey
			End Get
			Set(ByVal value As String)
				mstrCheckSumKey = value
				Refresh()
			End Set
		End Property

		Protected Overrides Function GetCheckSum() As String
			Dim i As Integer = DataWithChecksum.LastIndexOf(CheckSumKey)
			If i = -1 Then
				Return Nothing
			Else
				i = DataWithChecksum.LastIndexOf(CheckSumKey) + CheckSumKey.Length
				Return DataWithChecksum.Substring(i)
			End If
		End Function

		Protected Overrides Function GetRawData() As String
			Dim i As Integer = DataWithChecksum.LastIndexOf(CheckSumKey)
			If i = -1 Then
				Return DataWithChecksum
			Else
				Return DataWithChecksum.Substring(0, i)
			End If
		End Function

		''' <summary>
		''' Gibt den Text mit enthaltener Prüfsumme zurück, für Einfügen in <see cref="DataWithChecksum">ChecksumDaten</see>
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Protected Overrides Function GetRawDataWithCheckSumBase() As String
			Return RawData & CheckSumKey & GetCalculatedCheckSumFromRawData()
		End Function
	End Class
End Namespace
