''' <summary>
''' Version eines .NET-Frameworks
''' </summary>
Public Class FrameworkVersion

  ''' <summary>
  ''' ExecutingFramework reports the runtime running this code via Environment.Version; the others
  ''' map to fixed registry keys under HKLM.
  ''' </summary>
  Public Enum FrameworkVersionID
    ExecutingFramework = 1
    V1_1 = 2
    V2_0 = 3
    V3_0 = 4
    V3_5 = 5
    V4 = 6
  End Enum

  'Full: Installer: SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full
  'Client: Installer: SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Client

  Public Shared Function IsFrameworkInstalled(ByVal penFrameworkVersionID As FrameworkVersionID) As Boolean
    ' Installed means the registry key exists and holds a parseable Version value.
    Return GetVersionFromRegistry(penFrameworkVersionID) IsNot Nothing
  End Function


  ''' <summary>
  ''' Liefert die Versionsinformation des übergebenen Frameworks
  ''' </summary>
  ''' <param name="penFrameworkVersionID">Framework einer bestimmten Version, dessen Version ermittelt werden soll</param>
  ''' <returns>FrameworkVersion</returns>
  Public Shared Function GetFrameworkVersion(ByVal penFrameworkVersionID As FrameworkVersionID) As FrameworkVersion
    ' Wraps the found version; the constructor then reads the profile and service pack from the
    ' registry.
    Dim v As Version = GetVersionFromRegistry(penFrameworkVersionID)
    If v Is Nothing Then
      Return Nothing
    Else
      Return New FrameworkVersion(v)
    End If

  End Function

  ''' <summary>
  ''' Probes V1_1 through V4 in ascending order and keeps only those found; ExecutingFramework is
  ''' not included.
  ''' </summary>
  Public Shared Function GetInstalledFrameworkVersions() As List(Of FrameworkVersion)

    Dim frameworkVersion As FrameworkVersion
    Dim result As New List(Of FrameworkVersion)

    frameworkVersion = GetFrameworkVersion(FrameworkVersionID.V1_1)
    If frameworkVersion IsNot Nothing Then result.Add(frameworkVersion)
    frameworkVersion = GetFrameworkVersion(FrameworkVersionID.V2_0)
    If frameworkVersion IsNot Nothing Then result.Add(frameworkVersion)
    frameworkVersion = GetFrameworkVersion(FrameworkVersionID.V3_0)
    If frameworkVersion IsNot Nothing Then result.Add(frameworkVersion)
    frameworkVersion = GetFrameworkVersion(FrameworkVersionID.V3_5)
    If frameworkVersion IsNot Nothing Then result.Add(frameworkVersion)
    frameworkVersion = GetFrameworkVersion(FrameworkVersionID.V4)
    If frameworkVersion IsNot Nothing Then result.Add(frameworkVersion)

    Return result
  End Function

  ''' <summary>
  ''' Liefert, ob das Full-Profil des .NET-Frameworks 4 installiert ist
  ''' </summary>
  Private Shared Function GetIsFullProfile() As Boolean

    ' Using accepts a Nothing key, so a missing subkey needs no separate dispose handling.
    Using rv4full As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full")
    Dim strInstall As String = Nothing
    If rv4full IsNot Nothing Then strInstall = CType(rv4full.GetValue("Install"), String)
    ' CType converts a numeric registry value to its text, so a DWORD 1 compares equal to "1"; a
    ' missing key, a missing Install value or any other value gives False.
    If rv4full Is Nothing OrElse strInstall Is Nothing OrElse strInstall <> "1" Then
      Return False
    Else
      Return True
    End If
    End Using

  End Function

  ''' <summary>
  ''' Liefert ein Version-Objekt der Versionsnummer des angegeben Frameworks, sofern vorhanden.
  ''' </summary>
  ''' <param name="penFrameworkVersionID">Angabe Framework, für welches die Version gesucht wird</param>
  Private Shared Function GetVersionFromRegistry(ByVal penFrameworkVersionID As FrameworkVersionID) As Version

    Dim strVersionKeyPath As String
    Select Case penFrameworkVersionID
      ' Returned directly without a registry lookup.
      Case FrameworkVersionID.ExecutingFramework : Return Environment.Version
      Case FrameworkVersionID.V1_1 : strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v1.1.4322"
      Case FrameworkVersionID.V2_0 : strVersionKeyPath = "Software\Microsoft\NET Framework Setup\NDP\v2.0.50727"
      Case FrameworkVersionID.V3_0 : strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.0"
      Case FrameworkVersionID.V3_5 : strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5"
      Case FrameworkVersionID.V4

        ' For version 4 the Full key is used whenever its Install flag is 1; otherwise the Client
        ' key is read.
        If GetIsFullProfile() Then
          strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full"
        Else
          strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Client"
        End If

      ' Reached only for values outside the enum, such as a cast integer.
      Case Else : Throw New Exception("Unbekannte FrameworkVersionID [" & Nova.Tools.GetEnumValueName(penFrameworkVersionID) & "]")
    End Select

    Using RV As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strVersionKeyPath)
    Dim strVersion As String
    Dim vVersion As Version
    If RV Is Nothing Then
      Return Nothing
    Else
      strVersion = CType(RV.GetValue("Version"), String)
      If strVersion Is Nothing Then
        Return Nothing
      ElseIf Version.TryParse(strVersion, vVersion) Then
        Return vVersion
      Else
        Return Nothing
      End If
    End If
    End Using
  End Function


  ''' <summary>
  ''' Private, so instances come only from GetFrameworkVersion.
  ''' </summary>
  Private Sub New(ByVal pVersion As Version)
    Me.mVersion = pVersion
    ' Majors above 4 are flagged unknown; GetServicePack then falls into Case Else and returns
    ' Nothing.
    If Me.mVersion.Major > 4 Then
      Me.mbUnknownVersion = True
    End If
    ' Must run before GetServicePack, which chooses between the Full and Client keys from this
    ' flag. Example: Environment.Version 4.0.30319 with Full installed sets the flag, and the SP
    ' is read from the v4\Full key.
    If Me.mVersion.Major = 4 Then
      Me.mbIsFullProfile = GetIsFullProfile()
    End If

    Me.mintServicePack = GetServicePack()

  End Sub

  ''' <summary>
  ''' False for every major other than 4.
  ''' </summary>
  Private mbIsFullProfile As Boolean
  Private mbUnknownVersion As Boolean
  ''' <summary>
  ''' Nothing when no SP value is found, when it is not an integer, or when it is 0 or below.
  ''' </summary>
  Private mintServicePack As Nullable(Of Integer)
  Private mVersion As Version


  ''' <summary>
  ''' Ist das Full-Profil des Frameworks 4 installiert?
  ''' </summary>
  ''' <returns>false, wenn auf Grund einer höheren Version keine Auskunft möglich ist.</returns>
  Public ReadOnly Property IsFullProfile() As Boolean
    Get
      Return Me.mbIsFullProfile
    End Get
  End Property

  ''' <summary>
  ''' Ist das Framework größer 4 und kann daher nicht ausgewertet werden.
  ''' </summary>
  Public ReadOnly Property UnknownVersion() As Boolean
    Get
      Return Me.mbUnknownVersion
    End Get
  End Property

  Public ReadOnly Property Build() As Integer
    Get
      Return mVersion.Build
    End Get
  End Property

  Public ReadOnly Property Major() As Integer
    Get
      Return mVersion.Major
    End Get
  End Property

  Public ReadOnly Property MajorRevision() As Short
    Get
      Return mVersion.MajorRevision
    End Get
  End Property

  Public ReadOnly Property Minor() As Integer
    Get
      Return mVersion.Minor
    End Get
  End Property

  Public ReadOnly Property MinorRevision() As Short
    Get
      Return mVersion.MinorRevision
    End Get
  End Property

  Public ReadOnly Property Revision() As Integer
    Get
      Return mVersion.Revision
    End Get
  End Property

  ''' <summary>
  ''' Liefert die ServicePackNummer (Fullversion Angabe nur accurate bis aktuell verfügbares Framework 4)
  ''' </summary>
  Public ReadOnly Property ServicePack() As Nullable(Of Integer)
    Get
      Return mintServicePack
    End Get
  End Property


  ''' <summary>
  ''' Service Pack - Ermittlung
  ''' </summary>
  ''' <returns>Servicepack-Nummer oder Nothing</returns>
  Private Function GetServicePack() As Nullable(Of Integer)

    Dim strVersionKeyPath As String
    ' Chooses the key from the parsed major and minor, so an ExecutingFramework result also gets a
    ' service pack lookup.
    Select Case mVersion.Major
      Case 1 : strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v1.1.4322"
      Case 2 : strVersionKeyPath = "Software\Microsoft\NET Framework Setup\NDP\v2.0.50727"
      Case 3
        ' Any 3.x minor other than 0 is read from the v3.5 key.
        If mVersion.Minor = 0 Then
          strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.0"
        Else
          strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v3.5"
        End If
      Case 4
        If mbIsFullProfile Then
          strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Full"
        Else
          strVersionKeyPath = "SOFTWARE\Microsoft\NET Framework Setup\NDP\v4\Client"
        End If
      Case Else
        Return Nothing
    End Select

    Using RV As Microsoft.Win32.RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(strVersionKeyPath)
    Dim strServicePack As String
    Dim intServicePack As Integer
    If RV Is Nothing Then
      Return Nothing
    Else
      strServicePack = CType(RV.GetValue("SP"), String)
      If strServicePack Is Nothing Then
        Return Nothing
      ElseIf Integer.TryParse(strServicePack, intServicePack) Then
        ' An SP value of 0 is reported as Nothing, so ToString omits the SP suffix for it.
        If intServicePack > 0 Then
          Return intServicePack
        Else
          Return Nothing
        End If
      Else
        Return Nothing
      End If
    End If
    End Using


  End Function

  ''' <summary>
  ''' Formatierte Ausgabe (mit Service Pack, FullBased)
  ''' </summary>
  Public Overrides Function ToString() As String


    'Versionsnummer
    Dim strResult As String = mVersion.ToString
    'Bei 4 . Einstellung
    If mVersion.Major = 4 Then
      ' Example: 4.0.30319 on a Full install gives "4.0.30319 (Full)", followed by " SP n" when a
      ' positive SP was found.
      If mbIsFullProfile Then
        strResult &= " (Full)"
      Else
        strResult &= " (Client)"
      End If
    End If

    ' Unknown versions never carry a service pack, so this branch replaces the SP suffix.
    If Me.UnknownVersion Then
      strResult &= " Unknown Version SP cannot be detected"
    ElseIf Me.mintServicePack.HasValue Then
      strResult &= " SP " & Me.mintServicePack.ToString
    End If

    Return strResult
  End Function

End Class
