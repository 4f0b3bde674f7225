' Works out which file-system rights one account holds on one directory. A constructor reads the
' directory's explicit and inherited access rules with identities as SIDs, then feeds each rule
' matching the account's SID, or each of its group SIDs, into the rule analysis, which only ever
' sets Allow and Deny flags to True. A Can property reports a right as held only when some
' matching rule allows it and none denies it, so a deny on any group outweighs an allow on the
' user. A missing directory reads no rules and every Can property returns False; ToString lists
' the held rights.
Imports System.IO
Imports System.Security.AccessControl
Imports System.Security.Principal

Public Class UserDirectoryAccess
  ''' <summary>
  ''' Account name shown by ToString: the identity's Name, or the translated NTAccount value of the
  ''' SID.
  ''' </summary>
  Private mstrName As String = ""
  Private mFS As DirectoryInfo
  ''' <summary>
  ''' Filled once in a constructor; stays Nothing when the directory is missing or the Unix path is
  ''' taken.
  ''' </summary>
  Private mACL As AuthorizationRuleCollection

  ''' <summary>
  ''' One Deny and one Allow flag per reported right. All start False and are only ever set to True,
  ''' so the result does not depend on the order in which rules or SIDs are visited.
  ''' </summary>
  Private mbDenyAppendData As Boolean = False
  Private mbDenyChangePermissions As Boolean = False
  Private mbDenyCreateDirectories As Boolean = False
  Private mbDenyCreateFiles As Boolean = False
  Private mbDenyDelete As Boolean = False
  Private mbDenyDeleteSubdirectoriesAndFiles As Boolean = False
  Private mbDenyExecuteFile As Boolean = False
  Private mbDenyFullControl As Boolean = False
  Private mbDenyListDirectory As Boolean = False
  Private mbDenyModify As Boolean = False
  Private mbDenyRead As Boolean = False
  Private mbDenyReadAndExecute As Boolean = False
  Private mbDenyReadAttributes As Boolean = False
  Private mbDenyReadData As Boolean = False
  Private mbDenyReadExtendedAttributes As Boolean = False
  Private mbDenyReadPermissions As Boolean = False
  Private mbDenySynchronize As Boolean = False
  Private mbDenyTakeOwnership As Boolean = False
  Private mbDenyTraverse As Boolean = False
  Private mbDenyWrite As Boolean = False
  Private mbDenyWriteAttributes As Boolean = False
  Private mbDenyWriteData As Boolean = False
  Private mbDenyWriteExtendedAttributes As Boolean = False
  Private mbAllowAppendData As Boolean = False
  Private mbAllowChangePermissions As Boolean = False
  Private mbAllowCreateDirectories As Boolean = False
  Private mbAllowCreateFiles As Boolean = False
  Private mbAllowDelete As Boolean = False
  Private mbAllowDeleteSubdirectoriesAndFiles As Boolean = False
  Private mbAllowExecuteFile As Boolean = False
  Private mbAllowFullControl As Boolean = False
  Private mbAllowListDirectory As Boolean = False
  Private mbAllowModify As Boolean = False
  Private mbAllowRead As Boolean = False
  Private mbAllowReadAndExecute As Boolean = False
  Private mbAllowReadAttributes As Boolean = False
  Private mbAllowReadData As Boolean = False
  Private mbAllowReadExtendedAttributes As Boolean = False
  Private mbAllowReadPermissions As Boolean = False
  Private mbAllowSynchronize As Boolean = False
  Private mbAllowTakeOwnership As Boolean = False
  Private mbAllowTraverse As Boolean = False
  Private mbAllowWrite As Boolean = False
  Private mbAllowWriteAttributes As Boolean = False
  Private mbAllowWriteData As Boolean = False
  Private mbAllowWriteExtendedAttributes As Boolean = False


  Public Sub New(ByVal pDirectory As DirectoryInfo)
    ' Assesses the account the current process runs as.
    Me.New(pDirectory, WindowsIdentity.GetCurrent)
  End Sub


  Public Sub New(ByVal pDirectory As DirectoryInfo, ByVal pPrincipal As WindowsIdentity)
    mFS = pDirectory
    mstrName = pPrincipal.Name

    ' A missing directory leaves every flag False, so every Can property reports False.
    If (mFS.Exists) Then
      Try
        ' True, True asks for both explicit and inherited rules; SecurityIdentifier as target type
        ' lets Initialize compare rule identities with SIDs directly.
        mACL = mFS.GetAccessControl.GetAccessRules(True, True, GetType(SecurityIdentifier))
      Catch ex As PlatformNotSupportedException
        ' Mono on Unix has no Windows ACL: the folder's owner, group or other write bit that applies to this account decides.
        Dim xUnix As New Mono.Unix.UnixDirectoryInfo(mFS.FullName)
        ' Only the effective user id and the primary effective group id are compared: an owner
        ' match picks UserWrite, else a group match picks GroupWrite, else OtherWrite.
        Dim xBit As Mono.Unix.FileAccessPermissions = If(xUnix.OwnerUserId = Mono.Unix.Native.Syscall.geteuid(), Mono.Unix.FileAccessPermissions.UserWrite, If(xUnix.OwnerGroupId = Mono.Unix.Native.Syscall.getegid(), Mono.Unix.FileAccessPermissions.GroupWrite, Mono.Unix.FileAccessPermissions.OtherWrite))
        ' The chosen write bit alone sets the write, create and delete flags; every other flag
        ' stays False, so CanRead, for example, is False on this path even for a readable folder.
        mbAllowWrite = (xUnix.FileAccessPermissions And xBit) = xBit : mbAllowCreateFiles = mbAllowWrite : mbAllowCreateDirectories = mbAllowWrite : mbAllowDelete = mbAllowWrite : mbAllowDeleteSubdirectoriesAndFiles = mbAllowWrite
        ' Leaves before Initialize, which walks mACL and would find it Nothing here.
        Return
      End Try
      Initialize(pPrincipal)
    End If
  End Sub

  Public Sub New(ByVal pDirectory As DirectoryInfo, ByVal pSid As SecurityIdentifier)
    ' Translate throws when the SID maps to no account, so this constructor fails before the
    ' directory is examined.
    Dim objNTAccount As NTAccount = pSid.Translate(GetType(NTAccount))
    mFS = pDirectory
    mstrName = objNTAccount.Value

    If (mFS.Exists) Then
      ' Only this one SID is matched; groups the account belongs to are not expanded, so rights
      ' granted only through a group are not seen.
      mACL = mFS.GetAccessControl.GetAccessRules(True, True, GetType(SecurityIdentifier))
      Initialize(pSid)
    End If
  End Sub

  ''' <summary>
  ''' Every Can property follows one rule: held only if an allow rule granted the right and no deny
  ''' rule took it away; with no matching rules both flags are False and the result is False.
  ''' </summary>
  Public ReadOnly Property CanAppendData() As Boolean
    Get
      Return (Not mbDenyAppendData And mbAllowAppendData)
    End Get
  End Property

  Public ReadOnly Property CanChangePermissions() As Boolean
    Get
      Return (Not mbDenyChangePermissions And mbAllowChangePermissions)
    End Get
  End Property

  Public ReadOnly Property CanCreateDirectories() As Boolean
    Get
      Return (Not mbDenyCreateDirectories And mbAllowCreateDirectories)
    End Get
  End Property

  Public ReadOnly Property CanCreateFiles() As Boolean
    Get
      Return (Not mbDenyCreateFiles And mbAllowCreateFiles)
    End Get
  End Property

  Public ReadOnly Property CanListDirectory() As Boolean
    Get
      Return (Not mbDenyListDirectory And mbAllowListDirectory)
    End Get
  End Property

  Public ReadOnly Property CanDelete() As Boolean
    Get
      Return (Not mbDenyDelete And mbAllowDelete)
    End Get
  End Property

  Public ReadOnly Property CanDeleteSubdirectoriesAndFiles() As Boolean
    Get
      Return (Not mbDenyDeleteSubdirectoriesAndFiles And mbAllowDeleteSubdirectoriesAndFiles)
    End Get
  End Property

  Public ReadOnly Property CanExecuteFile() As Boolean
    Get
      Return (Not mbDenyExecuteFile And mbAllowExecuteFile)
    End Get
  End Property

  ''' <summary>
  ''' Needs a single rule carrying every FullControl bit; several allow rules that only add up to
  ''' full control do not count, because Contains checks one rule at a time.
  ''' </summary>
  Public ReadOnly Property CanFullControl() As Boolean
    Get
      Return (Not mbDenyFullControl And mbAllowFullControl)
    End Get
  End Property

  Public ReadOnly Property CanModify() As Boolean
    Get
      Return (Not mbDenyModify And mbAllowModify)
    End Get
  End Property

  Public ReadOnly Property CanRead() As Boolean
    Get
      Return (Not mbDenyRead And mbAllowRead)
    End Get
  End Property

  Public ReadOnly Property CanReadAndExecute() As Boolean
    Get
      Return (Not mbDenyReadAndExecute And mbAllowReadAndExecute)
    End Get
  End Property

  Public ReadOnly Property CanReadAttributes() As Boolean
    Get
      Return (Not mbDenyReadAttributes And mbAllowReadAttributes)
    End Get
  End Property

  Public ReadOnly Property CanReadData() As Boolean
    Get
      Return (Not mbDenyReadData And mbAllowReadData)
    End Get
  End Property

  Public ReadOnly Property CanReadExtendedAttributes() As Boolean
    Get
      Return (Not mbDenyReadExtendedAttributes And mbAllowReadExtendedAttributes)
    End Get
  End Property

  Public ReadOnly Property CanReadPermissions() As Boolean
    Get
      Return (Not mbDenyReadPermissions And mbAllowReadPermissions)
    End Get
  End Property

  Public ReadOnly Property CanSynchronize() As Boolean
    Get
      Return (Not mbDenySynchronize And mbAllowSynchronize)
    End Get
  End Property

  Public ReadOnly Property CanTakeOwnership() As Boolean
    Get
      Return (Not mbDenyTakeOwnership And mbAllowTakeOwnership)
    End Get
  End Property

  Public ReadOnly Property CanTraverse() As Boolean
    Get
      Return (Not mbDenyTraverse And mbAllowTraverse)
    End Get
  End Property

  Public ReadOnly Property CanWrite() As Boolean
    Get
      Return (Not mbDenyWrite And mbAllowWrite)
    End Get
  End Property

  Public ReadOnly Property CanWriteAttributes() As Boolean
    Get
      Return (Not mbDenyWriteAttributes And mbAllowWriteAttributes)
    End Get
  End Property

  Public ReadOnly Property CanWriteData() As Boolean
    Get
      Return (Not mbDenyWriteData And mbAllowWriteData)
    End Get
  End Property

  Public ReadOnly Property CanWriteExtendedAttributes() As Boolean
    Get
      Return (Not mbDenyWriteExtendedAttributes And mbAllowWriteExtendedAttributes)
    End Get
  End Property

  ''' <summary>
  ''' Produces the account name, the directory's full path and a blank line, then one line per held
  ''' right in a fixed order; with no rights held the text ends after the blank line.
  ''' </summary>
  Public Overrides Function ToString() As String
    Dim strResult As String = ""

    If (CanAppendData) Then
      strResult = AddProp(strResult, "canAppendData")
    End If

    If (CanChangePermissions) Then
      strResult = AddProp(strResult, "canChangePermissions")
    End If

    If (CanCreateDirectories) Then
      strResult = AddProp(strResult, "canCreateDirectories")
    End If

    If (CanCreateFiles) Then
      strResult = AddProp(strResult, "canCreateFiles")
    End If

    If (CanDelete) Then
      strResult = AddProp(strResult, "canDelete")
    End If

    If (CanDeleteSubdirectoriesAndFiles) Then
      strResult = AddProp(strResult, "canDeleteSubdirectoriesAndFiles")
    End If

    If (CanExecuteFile) Then
      strResult = AddProp(strResult, "canExecuteFile")
    End If

    If (CanFullControl) Then
      strResult = AddProp(strResult, "canFullControl")
    End If

    If (CanListDirectory) Then
      strResult = AddProp(strResult, "canListDirectory")
    End If

    If (CanModify) Then
      strResult = AddProp(strResult, "canModify")
    End If

    If (CanRead) Then
      strResult = AddProp(strResult, "canRead")
    End If

    If (CanReadAndExecute) Then
      strResult = AddProp(strResult, "canReadAndExecute")
    End If

    If (CanReadAttributes) Then
      strResult = AddProp(strResult, "canReadAttributes")
    End If

    If (CanReadData) Then
      strResult = AddProp(strResult, "canReadData")
    End If

    If (CanReadExtendedAttributes) Then
      strResult = AddProp(strResult, "canReadExtendedAttributes")
    End If

    If (CanReadPermissions) Then
      strResult = AddProp(strResult, "canReadPermissions")
    End If

    If (CanSynchronize) Then
      strResult = AddProp(strResult, "canSynchronize")
    End If

    If (CanTakeOwnership) Then
      strResult = AddProp(strResult, "canTakeOwnership")
    End If

    If (CanTraverse) Then
      strResult = AddProp(strResult, "canTraverse")
    End If

    If (CanWrite) Then
      strResult = AddProp(strResult, "canWrite")
    End If

    If (CanWriteAttributes) Then
      strResult = AddProp(strResult, "canWriteAttributes")
    End If

    If (CanWriteData) Then
      strResult = AddProp(strResult, "canWriteData")
    End If

    If (CanWriteExtendedAttributes) Then
      strResult = AddProp(strResult, "canWriteExtendedAttributes")
    End If

    ' Prepended last so the rights list can be built by AddProp without a leading separator.
    strResult = mstrName & vbCrLf & mFS.FullName & vbCrLf & vbCrLf & strResult

    Return strResult
  End Function

  Private Function AddProp(ByVal pstrString As String, ByVal pstrProperty As String) As String
    ' Adds a separator only after existing text: starting empty, canRead then canWrite give
    ' canRead, a line break, canWrite, with no leading blank line.
    If (Not String.IsNullOrEmpty(pstrString)) Then
      pstrString += vbCrLf
    End If

    pstrString += pstrProperty

    Return pstrString
  End Function

  ''' <summary>
  ''' True only when every bit of pRight is in the rule: a Modify rule contains Write, Read and
  ''' ReadAndExecute, but a Write rule does not contain Modify.
  ''' </summary>
  Private Function Contains(ByVal pRight As FileSystemRights, ByVal pRule As FileSystemAccessRule) As Boolean
    Return ((pRight And pRule.FileSystemRights) = pRight)
  End Function

  ''' <summary>
  ''' Initialize the object by analyzing the file system rights.
  ''' </summary>
  ''' <param name="pPrincipal">Identity whose rights have to be assessed.</param>
  Private Sub Initialize(ByVal pPrincipal As WindowsIdentity)
    ' The user SID comes first and the group SIDs follow; since flags are only ever set, a deny
    ' found on any of them wins regardless of order.
    Initialize(pPrincipal.User)

    For Each objSID As SecurityIdentifier In pPrincipal.Groups
      Initialize(objSID)
    Next

  End Sub


  Private Sub Initialize(ByVal pSid As SecurityIdentifier)
    ' mACL is Nothing when the directory does not exist, so this must only run after the Exists
    ' check in the constructors. An inherit-only rule applies only to the children, not to this
    ' directory; CREATOR OWNER has only such rules, which give what the creator of a child gets.
    For Each objRule As FileSystemAccessRule In mACL
      ' Rules were read with SecurityIdentifier identities, so this is a SID-to-SID comparison.
      If pSid.Equals(objRule.IdentityReference) AndAlso (pSid.IsWellKnown(WellKnownSidType.CreatorOwnerSid) OrElse (objRule.PropagationFlags And PropagationFlags.InheritOnly) = 0) Then
        Initialize(objRule)
      End If
    Next
  End Sub


  ''' <summary>
  ''' Sets the flags for every right one rule carries; rules of the same type accumulate, so one
  ''' allow rule for Read and another for Write together set both groups of flags.
  ''' </summary>
  Private Sub Initialize(ByVal pRule As FileSystemAccessRule)
    ' AccessControlType has only Deny and Allow, so every matching rule lands in one of the two
    ' branches.
    Select Case pRule.AccessControlType
      Case AccessControlType.Deny
        If (Contains(FileSystemRights.AppendData, pRule)) Then
          mbDenyAppendData = True
        End If
        If (Contains(FileSystemRights.ChangePermissions, pRule)) Then
          mbDenyChangePermissions = True
        End If
        ' CreateDirectories shares its FileSystemRights value with AppendData, as do CreateFiles
        ' with WriteData, ListDirectory with ReadData and Traverse with ExecuteFile, so the
        ' directory flags are tested with the data names.
        If (Contains(FileSystemRights.AppendData, pRule)) Then
          mbDenyCreateDirectories = True
        End If
        If (Contains(FileSystemRights.WriteData, pRule)) Then
          mbDenyCreateFiles = True
        End If
        If (Contains(FileSystemRights.Delete, pRule)) Then
          mbDenyDelete = True
        End If
        If (Contains(FileSystemRights.DeleteSubdirectoriesAndFiles, pRule)) Then
          mbDenyDeleteSubdirectoriesAndFiles = True
        End If
        If (Contains(FileSystemRights.ExecuteFile, pRule)) Then
          mbDenyExecuteFile = True
        End If
        ' Set only when one deny rule holds every FullControl bit.
        If (Contains(FileSystemRights.FullControl, pRule)) Then
          mbDenyFullControl = True
        End If
        If (Contains(FileSystemRights.ReadData, pRule)) Then
          mbDenyListDirectory = True
        End If
        If (Contains(FileSystemRights.Modify, pRule)) Then
          mbDenyModify = True
        End If
        If (Contains(FileSystemRights.Read, pRule)) Then
          mbDenyRead = True
        End If
        If (Contains(FileSystemRights.ReadAndExecute, pRule)) Then
          mbDenyReadAndExecute = True
        End If
        If (Contains(FileSystemRights.ReadAttributes, pRule)) Then
          mbDenyReadAttributes = True
        End If
        If (Contains(FileSystemRights.ReadData, pRule)) Then
          mbDenyReadData = True
        End If
        If (Contains(FileSystemRights.ReadExtendedAttributes, pRule)) Then
          mbDenyReadExtendedAttributes = True
        End If
        If (Contains(FileSystemRights.ReadPermissions, pRule)) Then
          mbDenyReadPermissions = True
        End If
        If (Contains(FileSystemRights.Synchronize, pRule)) Then
          mbDenySynchronize = True
        End If
        If (Contains(FileSystemRights.TakeOwnership, pRule)) Then
          mbDenyTakeOwnership = True
        End If
        If (Contains(FileSystemRights.ExecuteFile, pRule)) Then
          mbDenyTraverse = True
        End If
        ' Write bundles WriteData, AppendData, WriteExtendedAttributes and WriteAttributes, so a
        ' rule denying only WriteData sets mbDenyWriteData and mbDenyCreateFiles but not
        ' mbDenyWrite.
        If (Contains(FileSystemRights.Write, pRule)) Then
          mbDenyWrite = True
        End If
        If (Contains(FileSystemRights.WriteAttributes, pRule)) Then
          mbDenyWriteAttributes = True
        End If
        If (Contains(FileSystemRights.WriteData, pRule)) Then
          mbDenyWriteData = True
        End If
        If (Contains(FileSystemRights.WriteExtendedAttributes, pRule)) Then
          mbDenyWriteExtendedAttributes = True
        End If

      ' Mirrors the Deny branch with the same right-to-flag mapping; both must change together
      ' when a right is added, or a Can property would read one flag that is never set.
      Case AccessControlType.Allow
        If (Contains(FileSystemRights.AppendData, pRule)) Then
          mbAllowAppendData = True
        End If
        If (Contains(FileSystemRights.ChangePermissions, pRule)) Then
          mbAllowChangePermissions = True
        End If
        ' Same shared enum values as in the Deny branch.
        If (Contains(FileSystemRights.AppendData, pRule)) Then
          mbAllowCreateDirectories = True
        End If
        If (Contains(FileSystemRights.WriteData, pRule)) Then
          mbAllowCreateFiles = True
        End If
        If (Contains(FileSystemRights.Delete, pRule)) Then
          mbAllowDelete = True
        End If
        If (Contains(FileSystemRights.DeleteSubdirectoriesAndFiles, pRule)) Then
          mbAllowDeleteSubdirectoriesAndFiles = True
        End If
        If (Contains(FileSystemRights.ExecuteFile, pRule)) Then
          mbAllowExecuteFile = True
        End If
        If (Contains(FileSystemRights.FullControl, pRule)) Then
          mbAllowFullControl = True
        End If
        If (Contains(FileSystemRights.ReadData, pRule)) Then
          mbAllowListDirectory = True
        End If
        If (Contains(FileSystemRights.Modify, pRule)) Then
          mbAllowModify = True
        End If
        If (Contains(FileSystemRights.Read, pRule)) Then
          mbAllowRead = True
        End If
        If (Contains(FileSystemRights.ReadAndExecute, pRule)) Then
          mbAllowReadAndExecute = True
        End If
        If (Contains(FileSystemRights.ReadAttributes, pRule)) Then
          mbAllowReadAttributes = True
        End If
        If (Contains(FileSystemRights.ReadData, pRule)) Then
          mbAllowReadData = True
        End If
        If (Contains(FileSystemRights.ReadExtendedAttributes, pRule)) Then
          mbAllowReadExtendedAttributes = True
        End If
        If (Contains(FileSystemRights.ReadPermissions, pRule)) Then
          mbAllowReadPermissions = True
        End If
        If (Contains(FileSystemRights.Synchronize, pRule)) Then
          mbAllowSynchronize = True
        End If
        If (Contains(FileSystemRights.TakeOwnership, pRule)) Then
          mbAllowTakeOwnership = True
        End If
        If (Contains(FileSystemRights.ExecuteFile, pRule)) Then
          mbAllowTraverse = True
        End If
        ' A rule granting Modify or FullControl also holds all Write bits, so it sets this flag
        ' too.
        If (Contains(FileSystemRights.Write, pRule)) Then
          mbAllowWrite = True
        End If
        If (Contains(FileSystemRights.WriteAttributes, pRule)) Then
          mbAllowWriteAttributes = True
        End If
        If (Contains(FileSystemRights.WriteData, pRule)) Then
          mbAllowWriteData = True
        End If
        If (Contains(FileSystemRights.WriteExtendedAttributes, pRule)) Then
          mbAllowWriteExtendedAttributes = True
        End If
    End Select
  End Sub

End Class
