''' <summary>
''' Runs an update as three chained phases of file actions: downloads, then optional unzipping, then
''' installation. The constructor builds one download per file. Each phase's Finished handler builds
''' the next phase's list, raises the matching public event and then clears its own field. Progress
''' from every phase is forwarded, and each action that reaches 100 percent adds one localized line
''' to the report text.
''' </summary>
Public Class UpdateProcess

    Private mFilelist As Model.FileList
    Private mReport As Text.StringBuilder
    Private mReported As ArrayList

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new list inside a Finished handler
    ''' automatically hooks that list's Finished and PercentageChanged events to the Handles clauses
    ''' below.
    ''' </summary>
    Private WithEvents mDownloads As Actions.Base.FileActionList
    Private WithEvents mZips As Actions.Base.FileActionList
    Private WithEvents mInstallations As Actions.Base.FileActionList

    Public Event ZipsFinished As EventHandler
    Public Event DownloadsFinished As EventHandler
    Public Event InstallationsFinished As EventHandler

    Public Event PercentageChanged As EventHandler

    Friend Sub New(ByVal pFileList As Model.FileList)
        Me.mFilelist = pFileList
        mDownloads = New Actions.Base.FileActionList()
        For Each oDatei As Model.File In mFilelist
            mDownloads.Add(New Actions.FileDownload(oDatei))
        Next
        Me.mReport = New Text.StringBuilder
        Me.mReported = New ArrayList
    End Sub

    Public ReadOnly Property Report() As String
        Get
            Return Me.mReport.ToString
        End Get
    End Property

    Public ReadOnly Property Downloads() As Actions.Base.FileActionList
        Get
            Return Me.mDownloads
        End Get
    End Property

    Public ReadOnly Property Installations() As Actions.Base.FileActionList
        Get
            Return Me.mInstallations
        End Get
    End Property

    Public ReadOnly Property Zips() As Actions.Base.FileActionList
        Get
            Return Me.mZips
        End Get
    End Property

    Private Sub mDownloads_Finished(ByVal sender As Object, ByVal e As EventArgs) Handles mDownloads.Finished
        ' Each file gets three actions in this order: unzip, clean up, rename. When the context
        ' says responses are not zipped, the list stays empty.
        Me.mZips = New Actions.Base.FileActionList
        If Application.Current.Context.FileResponseAsZip Then
            For Each oDatei As Model.File In Me.mFilelist
                Me.mZips.Add(New Actions.FileUnzip(oDatei))
                Me.mZips.Add(New Actions.FileCleanUp(oDatei))
                Me.mZips.Add(New Actions.FileZipRename(oDatei))
            Next
        End If
        RaiseEvent DownloadsFinished(sender, e)
        ' The field is cleared only after the event, so DownloadsFinished subscribers can still
        ' read Downloads. After that, Downloads returns Nothing.
        Me.mDownloads = Nothing
    End Sub

    Private Sub mZips_Finished(ByVal sender As Object, ByVal e As EventArgs) Handles mZips.Finished
        Me.mInstallations = New Actions.Base.FileActionList()
        For Each oDatei As Model.File In Me.mFilelist
            ' Each file gets security copy, install and clean up in this order, and the files
            ' follow the order of the file list.
            Me.mInstallations.Add(New Actions.FileSecurityCopy(oDatei))
            Me.mInstallations.Add(New Actions.FileInstall(oDatei))
            Me.mInstallations.Add(New Actions.FileCleanUp(oDatei))
        Next
        RaiseEvent ZipsFinished(sender, e)
        Me.mZips = Nothing
    End Sub

    Private Sub mInstallations_Finished(ByVal sender As Object, ByVal e As EventArgs) Handles mInstallations.Finished
        RaiseEvent InstallationsFinished(sender, e)
        Me.mInstallations = Nothing
    End Sub

    Private Sub OnPercentageChanged(ByVal sender As Object, ByVal e As EventArgs) Handles mDownloads.PercentageChanged, mZips.PercentageChanged, mInstallations.PercentageChanged
        Dim oFileAction As Actions.Base.FileAction = CType(sender, Actions.Base.FileAction)
        ' mReported ensures that an action raising 100 percent more than once is reported only
        ' once. ArrayList.Contains compares by Equals.
        If oFileAction.Percentage = 100 AndAlso Not Me.mReported.Contains(oFileAction) Then
            If Me.mReport.Length > 0 Then
                Me.mReport.Append(vbNewLine)
            End If
            Dim typeName As String = oFileAction.GetType.Name
            ' For example, a FileInstall action looks up "Report_Type_FileInstall" and appends
            ' "<Report_File text> [name]: <result>", with a newline before every entry except the
            ' first.
            typeName = "Report_Type_" & typeName
            Dim result As String = Application.Current.Customization.GetString(typeName)
            Me.mReport.Append(Application.Current.Customization.GetString("Report_File") & " [" & oFileAction.File.Name & "]: " & result)
            Me.mReported.Add(oFileAction)
        End If
        ' This is forwarded for every progress change, not only at 100 percent.
        RaiseEvent PercentageChanged(sender, e)
    End Sub

End Class
