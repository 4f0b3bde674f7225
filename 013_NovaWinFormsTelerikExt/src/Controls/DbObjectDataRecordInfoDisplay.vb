' A user control shows a record's tracking data (GUID, creator, creation date, last modifier,
' modification date) in text boxes inside a group box. The caption properties pass straight
' through to designer controls. Either ReadData overload stores a DataRecordInfo and fills the
' boxes. SetDateValue and SetUserName supply fallback text when a value is missing. SetUserName
' also swaps stored user names for display names.
Imports Nova.DBObject
Imports Nova.NDM
Imports Telerik.WinControls.UI

Namespace Controls
Public Class DbObjectDataRecordInfoDisplay

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        NoInformationsText = "Keine Information vorhanden"
        RecordNotHandledByNdmText = "Datensatz wird nicht NDM-verwaltet"
        ' Starts empty, so names show as stored; SetUserName also tolerates this being set to
        ' Nothing.
        UsernameReplacements = New Dictionary(Of String, String)

    End Sub

    ''' <summary>
    ''' Has no storage of its own; it reads and writes the group box caption directly.
    ''' </summary>
    Public Property GroupBoxTitle As String
        Get
            Return DataRecordInfoRadGroupBox.Text
        End Get
        Set(value As String)
            DataRecordInfoRadGroupBox.Text = value
        End Set
    End Property

    Public Property GuidLabelText As String
        Get
            Return GuidRadLabel.Text
        End Get
        Set(value As String)
            GuidRadLabel.Text = value
        End Set
    End Property

    Public Property CreatedByLabelText As String
        Get
            Return CreatedByRadLabel.Text
        End Get
        Set(value As String)
            CreatedByRadLabel.Text = value
        End Set
    End Property

    Public Property CreatedAtLabelText As String
        Get
            Return CreatedAtRadLabel.Text
        End Get
        Set(value As String)
            CreatedAtRadLabel.Text = value
        End Set
    End Property

    Public Property ModifiedByLabelText As String
        Get
            Return ModifiedByRadLabel.Text
        End Get
        Set(value As String)
            ModifiedByRadLabel.Text = value
        End Set
    End Property

    Public Property ModifiedAtLabelText As String
        Get
            Return ModifiedAtRadLabel.Text
        End Get
        Set(value As String)
            ModifiedAtRadLabel.Text = value
        End Set
    End Property

    Public Property NoInformationsText As String

    Public Property RecordNotHandledByNdmText As String

    Public Property UsernameReplacements As IDictionary(Of String, String)

    Private _dataRecordInfo As DataRecordInfo
    ''' <summary>
    ''' Holds the record from the last ReadData call; Nothing until the first call.
    ''' </summary>
    Public ReadOnly Property DataRecordInfo As DataRecordInfo
        Get
            Return _dataRecordInfo
        End Get
    End Property

    Public Sub ReadData(dbo As DBObject.DBObject)
        ' Converts first, so both overloads fill the boxes by the same path.
        ReadData(DataRecordInfo.FromDbObject(dbo))
    End Sub

    Public Sub ReadData(recordInfo As DataRecordInfo)
        ' Stored before the NDM check, so this property also reflects untracked records;
        ' recordInfo must not be Nothing, since it is dereferenced at once.
        _dataRecordInfo = recordInfo
        ' A HandledByNdm of Nothing counts as tracked; only an explicit False shows the
        ' placeholder, in the GUID box too, so no earlier record's GUID stays; it returns before
        ' the GUID box is set from the record.
        If _dataRecordInfo.HandledByNdm.HasValue AndAlso Not _dataRecordInfo.HandledByNdm.Value Then
            ' Record is not managed by NDM
            For Each txb As RadTextBox In {GuidRadTextBox, ErstelltVonRadTextBox, ErstelltAmRadTextBox,
                    GeaendertVonRadTextBox, GeaendertAmRadTextBox}

                txb.Text = RecordNotHandledByNdmText
            Next
            Return
        End If

        GuidRadTextBox.Text = recordInfo.ObjectGuid.ToString

        SetDateValue(_dataRecordInfo.CreatedAt, ErstelltAmRadTextBox)
        SetUserName(_dataRecordInfo.CreatedBy, ErstelltVonRadTextBox)
        ' A never-changed record gets blank modification boxes, not the no-information text, so
        ' blank means "unchanged" and the placeholder means "changed, but data missing".
        If _dataRecordInfo.NoChanges Then
            GeaendertAmRadTextBox.Text = ""
            GeaendertVonRadTextBox.Text = ""
        Else
            SetDateValue(_dataRecordInfo.ModifiedAt, GeaendertAmRadTextBox)
            SetUserName(_dataRecordInfo.ModifiedBy, GeaendertVonRadTextBox)
        End If
    End Sub

    Private Sub SetDateValue(dateValue As DateTime?, textBox As RadTextBox)
        If dateValue.HasValue Then
            ' Shows only the date part, formatted for the current culture.
            textBox.Text = dateValue.Value.ToShortDateString
        Else
            textBox.Text = NoInformationsText
        End If
    End Sub

    Private Sub SetUserName(stringValue As String, textBox As RadTextBox)
        ' Nothing and an empty string both count as missing.
        If String.IsNullOrEmpty(stringValue) Then
            textBox.Text = NoInformationsText
        Else
            ' Use the display name configured for this user, if any
            If UsernameReplacements IsNot Nothing AndAlso UsernameReplacements.ContainsKey(stringValue) Then
                stringValue = UsernameReplacements(stringValue)
            End If

            textBox.Text = stringValue
        End If
    End Sub

End Class
End Namespace
