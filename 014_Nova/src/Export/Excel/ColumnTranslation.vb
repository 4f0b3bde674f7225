' Pairs a DataColumn with a display caption and a lookup from raw cell values to display text:
' FillTranslation loads the lookup from a two-column table, and Translate returns the mapped text
' or the value's own ToString.
Namespace Export.Excel
	Public Class ColumnTranslation
	
#Region "Objekt-Variablen"
		Private mstrCaption As String
		Private mColumn As DataColumn
		Private mTranslations As New Dictionary(Of Object, String)
		
#End Region
		

#Region "Constructors"
        Public Sub New(ByVal pColumn As DataColumn)
            Me.New(pColumn, Nothing)
        End Sub

        ''' <summary>
        ''' A Nothing caption falls back to the column's Caption.
        ''' </summary>
        Public Sub New(ByVal pColumn As DataColumn, ByVal pstrCaption As String)
            MyBase.New()
            mColumn = pColumn
            If pstrCaption Is Nothing Then
                mstrCaption = mColumn.Caption
            Else
                mstrCaption = pstrCaption
            End If
        End Sub
#End Region 'Constructors


#Region "Properties"
        Public Property Caption() As String
            Get
                Return Me.mstrCaption
            End Get
            Set(ByVal Value As String)
                Me.mstrCaption = Value
            End Set
        End Property 'Caption


        Public ReadOnly Property Translations() As Dictionary(Of Object, String)
            Get
                Return Me.mTranslations
            End Get
        End Property 'Translations
#End Region 'Properties


#Region "Methodes"
        ''' <summary>
        ''' Keys match by Equals on the boxed value, so an Integer 1 does not find a Long 1 entry; a
        ''' Nothing key makes ContainsKey throw ArgumentNullException.
        ''' </summary>
        Public Function Translate(ByVal pKey As Object) As String
            If mTranslations.ContainsKey(pKey) Then
                Translate = mTranslations(pKey)
            Else
                Translate = pKey.ToString
            End If
        End Function 'Translate


        ''' <summary>
        ''' Column 0 is the key and column 1 the text; a key already present makes Dictionary.Add
        ''' throw ArgumentException.
        ''' </summary>
        Public Sub FillTranslation(ByVal pTable As DataTable)
            Dim objRow As DataRow

            For Each objRow In pTable.Rows
                Me.mTranslations.Add(objRow(0), objRow(1).ToString)
            Next objRow
        End Sub 'FillTranslation
#End Region 'Methodes

    End Class
End Namespace
