Imports System.Security.Cryptography
Imports System.Text
Namespace Utility.CheckSum
	Public MustInherit Class CheckSumBase
		Implements ICheckSum

		Private mbIsValid As Boolean?
		Private mbSalted As Boolean
		Private Const mstrSaltedValue As String = "<CHECKSUM-SALT>"

		''' <summary>
		''' Der Rohtext incl. Prüfsumme
		''' </summary>
		''' <remarks></remarks>
		Private mstrDataWithChecksum As String

		''' <summary>
		'''  Der noch nicht auf CheckSum geprüfte RohTexte
		''' </summary>
		''' <remarks></remarks>
		Private mstrRawData As String


		''' <summary>
		''' Die Prüfsumme
		''' </summary>
		''' <remarks></remarks>
		Private mstrCheckSum As String

		''' <summary>
		''' Ermittelt die rohdaten (noch nicht auf prüfsumme geprüft). Daten aus <see cref="DataWithChecksum">ChecksumDaten</see>
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Protected MustOverride Function GetRawData() As String
		''' <summary>
		''' Ermittelt die CheckSum aus den <see cref="DataWithChecksum">ChecksumDaten</see>
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Protected MustOverride Function GetCheckSum() As String

		''' <summary>
		''' Ermittelt die Rohdaten incl. berechneter Pürfsumme. Das Ergebnis kann als Ausgangspunkt in <see cref="DataWithChecksum">ChecksumDaten</see> kopiert werden
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Protected MustOverride Function GetRawDataWithCheckSumBase() As String

		''' <summary>
		''' Die Text mit Prüfsumme
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Protected Property DataWithChecksum() As String
			Get
				Return mstrDataWithChecksum
			End Get
			Set(ByVal pstrValue As String)
				mstrDataWithChecksum = pstrValue
				Refresh()
			End Set
		End Property

		''' <summary>
		''' Diese Methode aktualisiert die unterschiedlichen CheckSum informationen.
		''' Sie sind erst nach dem Aufruf gültig verfügbar
		''' </summary>
		''' <remarks></remarks>
		Protected Sub Refresh()
			OnRefresh()
			mbIsValid = Nothing
			mstrRawData = GetRawData()
			mstrCheckSum = GetCheckSum()
		End Sub

		''' <summary>
		''' Ausgelöst wenn sich die Daten geändert haben
		''' </summary>
		''' <remarks></remarks>
		Protected Overridable Sub OnRefresh()

		End Sub

		Public ReadOnly Property CheckSum() As String Implements ICheckSum.CheckSum
			Get
				Return GetCheckSum()
			End Get
		End Property

		''' <summary>
		''' Prüft, ob die CheckSum korrekt ist. Die berechnetet Summe wird mit <see cref="GetCalculatedCheckSumFromRawData">GetCalculatedCheckSumFromRawData()</see> provitional berechnet
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public ReadOnly Property IsValid() As Boolean Implements ICheckSum.IsValid
			Get
				If Not mbIsValid.HasValue Then
					mbIsValid = Me.CheckSum = GetCalculatedCheckSumFromRawData()
				End If
				Return mbIsValid
			End Get
		End Property

		''' <summary>
		''' Text ohne CheckSum. Gibt <b>lediglich</b> die Rohdaten ohne Pürfsumme zurück. Die Informationen, wie die Prüfsumme errechnet wurde, befinden sich in der Prüfsume, weshalb sich nich nicht nötig ist
		''' ist, diese Information zurückzugeben.
		''' <seealso cref="GetRawDataWithCheckSum">Daten und Prüfsumme</seealso>
		''' </summary>
		''' <value></value>
		''' <returns></returns>
		''' <remarks></remarks>
		Public ReadOnly Property RawData() As String Implements ICheckSum.RawData
			Get
				Return mstrRawData
			End Get
		End Property


		''' <summary>
		''' Der Wert, der bei <see cref="SaltedCheckSum"/> an die Rohdaten gehängt wird.
		''' </summary>
		Public Property SaltedValue As String = mstrSaltedValue

		Public Property SaltedCheckSum As Boolean Implements ICheckSum.SaltedCheckSum
			Set(value As Boolean)
				mbSalted = value
				mbIsValid = Nothing
			End Set
			Get
				Return mbSalted
			End Get
		End Property

		''' <summary>
		''' Gibt den CheckSum der rohdata in <see cref="RawData">Rohdaten ohne CheckSum</see> zurück.
		''' Der String, von dem die Checksummer berechnet werden soll, kann mit <see cref="GetRawDataWithCheckSumBase">GetRawDataWithCheckSumBase</see> ermittelt.
		''' <seealso cref="CheckSum">CheckSum Eigenschaft</seealso>
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetCalculatedCheckSumFromRawData() As String Implements ICheckSum.GetCalculatedCheckSumFromRawData
			Using oSHA = System.Security.Cryptography.SHA1.Create
				Dim bVal As Byte()
				If Me.SaltedCheckSum Then
					bVal = oSHA.ComputeHash(Encoding.UTF8.GetBytes(Me.RawData & Me.SaltedValue))
				Else
					bVal = oSHA.ComputeHash(Encoding.UTF8.GetBytes(Me.RawData))
				End If
				Return BitConverter.ToString(bVal).Replace("-", String.Empty)
			End Using
		End Function

		''' <summary>
		''' Gibt der Text incl. der berechneten Prüfsumme zurück. Die Text kann mit <see cref="DataWithChecksum">ChecksumDaten</see> als Basis übernommen werden
		''' </summary>
		''' <returns></returns>
		''' <remarks></remarks>
		Public Function GetRawDataWithCheckSum() As String Implements ICheckSum.GetRawDataWithCheckSum
			Return GetRawDataWithCheckSumBase()
		End Function
	End Class
End Namespace
