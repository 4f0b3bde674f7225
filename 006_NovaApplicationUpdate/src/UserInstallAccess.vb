' Decides whether the current user may install into, and uninstall from, a directory by reading
' its access rights through UserDirectoryAccess. For a directory that does not exist yet, the
' rights of its nearest existing ancestor are used instead, with a second check made as creator
' owner. The results are fixed at construction and read through CanInstall and CanUninstall.
Imports Nova.ApplicationUpdate.Utility
Imports System.Security

Public Class UserInstallAccess

#Region "prv Member"
	Private mUserAccess As UserDirectoryAccess
	Private mbAllowInstall As Boolean
	Private mbAllowUninstall As Boolean
#End Region

#Region "Constructor"
	''' <summary>
	''' If no ancestor exists at all, both flags stay False and ToString returns "None".
	''' </summary>
	Public Sub New(ByVal pstrPath As String)
		Dim xDiO As IO.DirectoryInfo
		Dim xOwnerSID As Principal.SecurityIdentifier
		xDiO = New IO.DirectoryInfo(pstrPath)
		If xDiO.Exists Then
			mUserAccess = New UserDirectoryAccess(xDiO)
			mbAllowInstall = mUserAccess.CanCreateDirectories And mUserAccess.CanCreateFiles And mUserAccess.CanWrite
			mbAllowUninstall = mUserAccess.CanDelete And mUserAccess.CanDeleteSubdirectoriesAndFiles
		Else
			' find the top directory that exists
            xDiO = GetTopDirectory(xDiO)
			If Not xDiO Is Nothing Then
				mUserAccess = New UserDirectoryAccess(xDiO)
				' The ancestor must let the user create the target and write its files; where it only
				' lets them create directories, the rights of the creator owner decide below.
				mbAllowInstall = mUserAccess.CanCreateDirectories And mUserAccess.CanCreateFiles And mUserAccess.CanWrite
				mbAllowUninstall = mUserAccess.CanDelete And mUserAccess.CanDeleteSubdirectoriesAndFiles
				' Only install is rechecked as creator owner. The uninstall flag keeps the
				' ancestor's result, and ToString now reports the creator-owner rights.
				If (Not mbAllowInstall) AndAlso mUserAccess.CanCreateDirectories Then
					xOwnerSID = New System.Security.Principal.SecurityIdentifier(Principal.WellKnownSidType.CreatorOwnerSid, Nothing)
					mUserAccess = New UserDirectoryAccess(xDiO, xOwnerSID)
					mbAllowInstall = mUserAccess.CanCreateDirectories And mUserAccess.CanCreateFiles And mUserAccess.CanWrite
				End If
			End If
		End If
	End Sub
#End Region

#Region "Public Properties"
	Public ReadOnly Property CanInstall() As Boolean
		Get
			Return mbAllowInstall
		End Get
	End Property

	Public ReadOnly Property CanUninstall() As Boolean
		Get
			Return mbAllowUninstall
		End Get
	End Property

	Public Overrides Function ToString() As String
		If mUserAccess Is Nothing Then Return "None"
		Return mUserAccess.ToString
	End Function
#End Region

#Region "Private Functions"
    ''' <summary>
    ''' Recurses upward: for C:\A\B\C where only C:\A exists it returns C:\A, and it returns Nothing
    ''' when even the root is missing.
    ''' </summary>
    Private Function GetTopDirectory(pDirectory As IO.DirectoryInfo) As IO.DirectoryInfo
        If pDirectory.Exists Then
            Return pDirectory
        ElseIf pDirectory.Parent Is Nothing Then
            Return Nothing
        Else
            Return GetTopDirectory(pDirectory.Parent)
        End If
    End Function
#End Region


End Class
