' Converts a list of per-row change records to and from XML. FromXML parses a document whose root
' holds only child elements and passes each one to Child.FromXML. GetDocument does the reverse: it
' builds a childreninfo root and appends the element that each Child produces in GetElement. A
' Child can be built from XML, from a DataRow's RowState, from a DBObject list item state, or
' through the public constructors. The row-based and item-based factories take the modifying user
' and the timestamp from the shared Environment. Dates and the ';'-joined client list are written
' and read with the same format string and separator.
Imports System.Xml

Namespace NDM
	Public Class ChildrenInfo
		' Private Members
		Private ReadOnly mChildren As List(Of Child)

		' Shared Public Methods
		Public Shared Function FromXML(ByVal pstrXML As String) As ChildrenInfo

			Dim objDocument As Xml.XmlDocument = New XmlDocument()
			Dim objChildrenInfo As New ChildrenInfo
			Dim objNode As Xml.XmlElement

			objDocument.LoadXml(pstrXML)

			' Only the root's children are checked, not the root's name. Any child element other
			' than "child" throws and aborts the whole parse, so no partial list is ever returned.
			For Each objNode In objDocument.DocumentElement.ChildNodes
				Select Case objNode.Name

					Case "child"
						objChildrenInfo.mChildren.Add(Child.FromXML(objNode))

					Case Else
						Throw New Exception("Unbekanntes Element [" & objNode.Name & "]")

				End Select
			Next

			Return objChildrenInfo

		End Function

		' Public Methods
		Public Sub New()

			mChildren = New List(Of Child)

		End Sub

		' Public Properties
		Public ReadOnly Property Children() As List(Of Child)

			Get
				' Returns the internal list itself, so callers that add or remove entries change
				' what GetDocument will write.
				Return mChildren
			End Get

		End Property

		' Public Methods
		Public Function GetDocument() As Xml.XmlDocument

			Dim objDocument As XmlDocument = New XmlDocument()

			' The root has to exist before the loop, because each child element is appended to
			' DocumentElement.
			objDocument.AppendChild(objDocument.CreateElement("childreninfo"))

			For Each objChild As Child In mChildren
				' Each Child creates its element with this document as owner, which AppendChild
				' requires.
				objDocument.DocumentElement.AppendChild(objChild.GetElement(objDocument))
			Next

			Return objDocument

		End Function

		''' <summary>
		''' One change record: which row (table plus object GUID) was inserted, updated or deleted,
		''' by whom and when, with an optional display value and the client GUIDs it affects.
		''' </summary>
		Public Class Child
			' Private Members
			Private mObjectGUID As Guid
			Private menActionType As Generation.ActionTypeID
			Private mstrTable As String
			Private mstrDisplayValue As String
			Private mstrModifiedUser As String
			Private mModifiedDate As Date
			''' <summary>
			''' Nothing when the record was read from XML without the attribute or built by the row
			''' or item-state factories; an empty array when built with the six-argument
			''' constructor.
			''' </summary>
			Private _affectedClients As Guid()
			Private Const AffectedClientsSeparator As Char = ";"c

			' Shared Public Methods
			Public Shared Function FromXML(ByVal pElement As Xml.XmlElement) As Child

				Dim objChild As New Child
				Dim objDateTimeFormatInfo As New Globalization.DateTimeFormatInfo

				objDateTimeFormatInfo.DateSeparator = "."

				objChild.mstrTable = pElement.GetAttribute("table")
				' GetAttribute yields an empty string for a missing attribute, so a missing or
				' malformed objectguid makes New Guid throw; actiontype and modifieddate fail the
				' same way.
				objChild.mObjectGUID = New Guid(pElement.GetAttribute("objectguid"))
				objChild.menActionType = CType(Integer.Parse(pElement.GetAttribute("actiontype")), Generation.ActionTypeID)
				objChild.mstrDisplayValue = pElement.GetAttribute("displayvalue")
				objChild.mstrModifiedUser = pElement.GetAttribute("modifieduser")
				' Matches the format GetElement writes. No fractional seconds are stored, so a
				' date that goes through XML loses its milliseconds.
				objChild.mModifiedDate = Date.ParseExact(pElement.GetAttribute("modifieddate"), "dd.MM.yyyy HH:mm:ss", objDateTimeFormatInfo)
				' The private setter is used here, so the client check in the public constructor
				' does not apply to XML input.
				objChild.AffectedClients = GetAffectedClients(pElement)

				Return objChild

			End Function

			Private Shared Function GetAffectedClients(element As XmlElement) As Guid()
				' A missing attribute reads as an empty string, so both missing and empty give
				' Nothing rather than an empty array.
				If String.IsNullOrEmpty(element.GetAttribute("affectedclients")) Then
					Return Nothing
				End If
				Dim stringGuids As String() = element.GetAttribute("affectedclients").Split(AffectedClientsSeparator)
				' Two GUID strings joined by ';' split into two parts and give two GUIDs. An empty
				' part, as from a trailing ';', makes Guid.Parse throw.
				Return stringGuids.Select(Function(c) Guid.Parse(c)).ToArray
			End Function

			Public Shared Function FromRowV2(ByVal pstrTable As String, ByVal pRow As DataRow, ByVal pstrNDMObjectColumnName As String) As Child
				' Passing Nothing means no display value is stored, even for deleted rows.
				Return _
						FromRowV2(pstrTable, pRow, pstrNDMObjectColumnName, Nothing)
			End Function

			Public Shared Function FromRowV2(ByVal pstrTable As String, ByVal pRow As DataRow, ByVal pstrNDMObjectColumnName As String, ByVal pstrDisplayValue As String) As Child

				Dim objChild As New Child
				objChild.mstrTable = pstrTable
				' A deleted row's current values cannot be read, so the GUID comes from the
				' Original version.
				If pRow.RowState = DataRowState.Deleted Then
					objChild.mObjectGUID = CType(pRow(pstrNDMObjectColumnName, DataRowVersion.Original), Guid)
				Else
					objChild.mObjectGUID = CType(pRow(pstrNDMObjectColumnName), Guid)
				End If

				' Unchanged or Detached rows match no case and keep the enum's default value as
				' their action type.
				Select Case pRow.RowState
					Case DataRowState.Added
						objChild.menActionType = Generation.ActionTypeID.Insert
					Case DataRowState.Deleted
						objChild.menActionType = Generation.ActionTypeID.Delete
					Case DataRowState.Modified
						objChild.menActionType = Generation.ActionTypeID.Update
				End Select

				' Only deletions record a display value; every other state leaves it Nothing.
				If pRow.RowState = DataRowState.Deleted Then
					If pstrDisplayValue IsNot Nothing Then objChild.mstrDisplayValue = pstrDisplayValue
				End If

				objChild.mstrModifiedUser = Environment.Get().User
				' Every child built within the same transaction gets that transaction's start
				' time, not the moment of this call.
				objChild.mModifiedDate = Environment.Get().DataFactory.TransactionStartDate

				Return objChild

			End Function

			Public Shared Function FromItemState(Of T As DBObject.DBObject)(ByVal ItemState As DBObject.DBObjectList(Of T).ItemState, ByVal pstrDisplayValue As String) As Child

				Dim objChild As New Child
				objChild.mstrTable = ItemState.Item.Mapping.TableName
				objChild.mObjectGUID = CType(ItemState.Item.Row(ItemState.Item.Mapping.NDMObjectColumn), Guid)

				' Removed maps to Delete and keeps the display value only when it is non-empty.
				' Any other state becomes Update only if the row changed; otherwise it keeps the
				' default action type.
				Select Case ItemState.State
					Case DBObject.DBObjectList(Of T).StateID.Added
						objChild.menActionType = Generation.ActionTypeID.Insert
					Case DBObject.DBObjectList(Of T).StateID.Removed
						objChild.menActionType = Generation.ActionTypeID.Delete
						If Not String.IsNullOrEmpty(pstrDisplayValue) Then objChild.mstrDisplayValue = pstrDisplayValue

					Case Else
						If ItemState.Item.IsRowChanged() Then
							objChild.menActionType = Generation.ActionTypeID.Update
						End If
				End Select

				objChild.mstrModifiedUser = Environment.Get().User
				objChild.mModifiedDate = Environment.Get().DataFactory.TransactionStartDate

				Return objChild

			End Function

			' Private Methods
			Private Sub New()

			End Sub

			' Public Methods
			Public Sub New(ByVal pstrTable As String,
									ByVal pObjectGUID As Guid,
									ByVal penActionType As Generation.ActionTypeID,
									ByVal pstrDisplayValue As String,
									ByVal pstrModifiedUser As String,
									ByVal pModifiedDate As Date)
				' The empty array fails the client check in the other constructor, so in a
				' client-dependent environment this overload always throws.
				Me.New(pstrTable, pObjectGUID, penActionType, pstrDisplayValue, pstrModifiedUser, pModifiedDate, Array.Empty(Of Guid))
			End Sub

			''' <summary>Creates a new ChildInfo for client dependent systems.</summary>
			''' <param name="affectedClients">The Clients this change affects for. Must not be empty for client dependent systems.</param>
			Public Sub New(ByVal pstrTable As String,
									ByVal pObjectGUID As Guid,
									ByVal penActionType As Generation.ActionTypeID,
									ByVal pstrDisplayValue As String,
									ByVal pstrModifiedUser As String,
									ByVal pModifiedDate As Date,
									affectedClients As Guid())
				mstrTable = pstrTable
				mObjectGUID = pObjectGUID
				menActionType = penActionType
				mstrDisplayValue = pstrDisplayValue
				mstrModifiedUser = pstrModifiedUser
				mModifiedDate = pModifiedDate

				' In a client-dependent environment a Nothing or empty client list is rejected.
				' Otherwise any value, including Nothing, is stored as given.
				If Environment.Get.IsClientDependent Then
					If affectedClients Is Nothing OrElse Not affectedClients.Any Then
						Throw New ArgumentException("NDM wurde als mandantenfähiges System definiert (NDM.Environment.Get().IsClientDependent)." & System.Environment.NewLine &
										"Beim Generieren der ChildrenInfo muss angegeben sein, auf welche Mandant (Client) sich die Änderung auswirkt.",
										NameOf(affectedClients))
					End If
				End If
				Me.AffectedClients = affectedClients
			End Sub

			' Public Properties
			Public ReadOnly Property Table() As String
				Get
					Return mstrTable
				End Get
			End Property

			Public ReadOnly Property ObjectGUID() As Guid
				Get
					Return mObjectGUID
				End Get
			End Property

			Public ReadOnly Property ActionType() As Generation.ActionTypeID
				Get
					Return menActionType
				End Get
			End Property

			Public ReadOnly Property DisplayValue() As String
				Get
					Return mstrDisplayValue
				End Get
			End Property

			Public ReadOnly Property ModifiedUser() As String
				Get
					Return mstrModifiedUser
				End Get
			End Property

			Public ReadOnly Property ModifiedDate() As Date
				Get
					Return mModifiedDate
				End Get
			End Property

			Public Property AffectedClients As Guid()
				Get
					Return _affectedClients
				End Get
				Private Set(value As Guid())
					_affectedClients = value
				End Set
			End Property

			' Public Methods
			Public Function GetElement(ByVal pDocument As Xml.XmlDocument) As Xml.XmlElement

				Dim objElement As Xml.XmlElement = pDocument.CreateElement("child")
				Dim objAttribute As Xml.XmlAttribute

				objAttribute = pDocument.CreateAttribute("table")
				objAttribute.Value = Table
				objElement.Attributes.Append(objAttribute)

				objAttribute = pDocument.CreateAttribute("objectguid")
				objAttribute.Value = ObjectGUID.ToString
				objElement.Attributes.Append(objAttribute)

				objAttribute = pDocument.CreateAttribute("actiontype")
				' CByte limits action type values to 0 to 255, and a larger value throws
				' OverflowException; FromXML reads the number back with Integer.Parse.
				objAttribute.Value = CStr(CByte(ActionType))
				objElement.Attributes.Append(objAttribute)

				objAttribute = pDocument.CreateAttribute("displayvalue")
				objAttribute.Value = DisplayValue
				objElement.Attributes.Append(objAttribute)

				objAttribute = pDocument.CreateAttribute("modifieduser")
				objAttribute.Value = ModifiedUser
				objElement.Attributes.Append(objAttribute)

				objAttribute = pDocument.CreateAttribute("modifieddate")
				' InvariantCulture keeps the output independent of the thread culture, so
				' FromXML's ParseExact accepts it.
				objAttribute.Value = ModifiedDate.ToString("dd.MM.yyyy HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
				objElement.Attributes.Append(objAttribute)

				' The attribute is left out outside client-dependent environments and for Nothing
				' or empty lists; FromXML reads its absence back as Nothing.
				If Environment.Get().IsClientDependent AndAlso AffectedClients IsNot Nothing AndAlso AffectedClients.Any Then
					objAttribute = pDocument.CreateAttribute("affectedclients")
					' Each GUID is written in its default hyphenated form, which Guid.Parse
					' accepts.
					objAttribute.Value = String.Join(AffectedClientsSeparator, AffectedClients)
					objElement.Attributes.Append(objAttribute)
				End If
				Return objElement

			End Function

		End Class

	End Class

End Namespace
