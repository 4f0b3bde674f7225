' Stores license and user data as INI-style sections and keys in one file under the user path.
' Values are encrypted with the secret key when IsSecret is set. The default Value indexer uses
' the current Section, so callers set Section and IsSecret before reading. ActivationKey and the
' user-data properties pass an explicit section; ActivationKey also resets IsSecret. The file is
' created or copied from a local copy when it is opened and before each write, and can be
' rewritten as UTF-16 when AutoConvert2Unicode is set.
Imports System.IO
Imports System.Text
Imports Nova.Tools
Imports Nova.Utility.Encryption
Imports Nova.Web


Namespace Activation
Public Class License
    ''' <summary>
    ''' Section used by the one-argument Value indexer until a caller changes it.
    ''' </summary>
    Private _section As String = "NORROVIO"
    Public Const LizenzdateiName As String = "NORROVIO-License.txt"
    Public Const UserSection As String = "USER"
    Private _secretKey As String
    Private _isSecret As Boolean
    Private _autoConvertToUnicode As Boolean

    Public Shared Function GetLizenzdateiPfad() As String
        ' Every Read and Write goes through this path, so the file is re-resolved on each call.
        Return Path.Combine(Tools.GetUserPath(), License.LizenzdateiName)
    End Function

    Public Shared Sub CopyLocalLicenseFileTo(ByVal targetFile As String)
        ' Acts only for network-folder installs, and never overwrites an existing target. There
        ' the per-user local file seeds the shared license file.
        If Tools.GetInstallType() <> DriveControl.InstallType.NetzwerkOrdner OrElse File.Exists(targetFile) Then Return
        Dim dateiname = System.IO.Path.Combine(Main.gApp.Environment.Config.UserLocalFilePath, LizenzdateiName)
        If File.Exists(dateiname) Then
            File.Copy(dateiname, targetFile)
        End If
    End Sub

    Public Shared Function GetTitelText(titelIndex As String) As String
        If titelIndex = "2" Then Return Gip("norrovio_Prof") ' Prof.
        If titelIndex = "1" Then Return Gip("norrovio_Dr") ' Dr.
        Return ""
    End Function

    Public Shared Function GetAnredeText(anredeIndex As String) As String
        If anredeIndex = "2" Then Return Gip("norrovio_Frau") ' Frau
        Return Gip("norrovio_Herr") ' Herr.
    End Function

    ''' <summary>
    ''' Joins salutation, optional title and names. For example, anrede "2", titel "1", vorname "A"
    ''' and nachname "B" give the Frau text, a space, the Dr text, then " A B".
    ''' </summary>
    Public Shared Function GetFullName(anredeIndex As String, titelIndex As String, vorname As String, nachname As String) As String
        Dim titel = GetTitelText(titelIndex)
        If Not String.IsNullOrEmpty(titel) Then
            titel = " " & titel
        End If
        Dim fullName = $"{GetAnredeText(anredeIndex)}{titel} {vorname} {nachname}"
        Return fullName
    End Function

    Public Sub New()
        ' Runs while _autoConvertToUnicode is still False, so no conversion happens during
        ' construction.
        OpenFile()
    End Sub

    Public Property Section() As String
        Get
            Return _section
        End Get
        Set(value As String)
            _section = value
        End Set
    End Property

    ''' <summary>
    ''' Encryption applies only when this is not Nothing and IsSecret is True.
    ''' </summary>
    Public Property SecretKey As String
        Get
            Return _secretKey
        End Get
        Set(value As String)
            _secretKey = value
        End Set
    End Property

    Public Property IsSecret() As Boolean
        Get
            Return _isSecret
        End Get
        Set(value As Boolean)
            _isSecret = value
        End Set
    End Property

    Public Property AutoConvert2Unicode() As Boolean
        Get
            Return _autoConvertToUnicode
        End Get
        Set(value As Boolean)
            _autoConvertToUnicode = value
        End Set
    End Property

    ''' <summary>
    ''' Wrapper, um die Lizenzdaten verschlüsselt abzuspeichern
    ''' </summary>
    Default Public Property Value(key As String) As String
        Get
            Return Me.Value(key, _section)
        End Get
        Set(newValue As String)
            Me.Value(key, _section) = newValue
        End Set
    End Property

    Default Public Property Value(key As String, section As String) As String
        Get
            Dim strValue As String = Me.Read(section, key, "")
            ' Empty values are neither encrypted nor decrypted. A missing key reads as "" because
            ' Read substitutes its default.
            If _secretKey IsNot Nothing And _isSecret Then
                If strValue IsNot Nothing AndAlso strValue.Length > 0 Then
                    strValue = Decrypt(strValue, _secretKey)
                End If
            End If
            Return strValue
        End Get
        Set(newValue As String)
            If _secretKey IsNot Nothing And _isSecret Then
                If newValue IsNot Nothing AndAlso newValue.Length > 0 Then
                    newValue = Encrypt(newValue, _secretKey)
                End If
            End If

            Me.Write(section, key, newValue)
        End Set
    End Property

    Public Property ActivationKey As String
        Get
            ' Forces plain text in section NORROVIO and leaves IsSecret False for later calls.
            _isSecret = False
            Return Me.Value("ActivationKey", "NORROVIO")
        End Get
        Set(value As String)
            _isSecret = False
            Me.Value("ActivationKey", "NORROVIO") = value
        End Set
    End Property
    Public Property Anrede As String
        Get
            ' The user-data properties pass the USER section explicitly but use whatever IsSecret
            ' is currently set.
            Return Me.Value("Anrede", UserSection)
        End Get
        Set(value As String)
            Me.Value("Anrede", UserSection) = value
        End Set
    End Property
    Public Property Titel As String
        Get
            Return Me.Value("Titel", UserSection)
        End Get
        Set(value As String)
            Me.Value("Titel", UserSection) = value
        End Set
    End Property
    Public Property Vorname As String
        Get
            Return Me.Value("Vorname", UserSection)
        End Get
        Set(value As String)
            Me.Value("Vorname", UserSection) = value
        End Set
    End Property
    Public Property Nachname As String
        Get
            Return Me.Value("Nachname", UserSection)
        End Get
        Set(value As String)
            Me.Value("Nachname", UserSection) = value
        End Set
    End Property
    Public Property Firma As String
        Get
            Return Me.Value("Firma", UserSection)
        End Get
        Set(value As String)
            Me.Value("Firma", UserSection) = value
        End Set
    End Property
    Public Property Strasse As String
        Get
            Return Me.Value("Strasse", UserSection)
        End Get
        Set(value As String)
            Me.Value("Strasse", UserSection) = value
        End Set
    End Property
    Public Property PLZ As String
        Get
            Return Me.Value("PLZ", UserSection)
        End Get
        Set(value As String)
            Me.Value("PLZ", UserSection) = value
        End Set
    End Property
    Public Property Ort As String
        Get
            Return Me.Value("Ort", UserSection)
        End Get
        Set(value As String)
            Me.Value("Ort", UserSection) = value
        End Set
    End Property
    Public Property Land As String
        Get
            Return Me.Value("Land", UserSection)
        End Get
        Set(value As String)
            Me.Value("Land", UserSection) = value
        End Set
    End Property
    Public Property LandID As String
        Get
            Return Me.Value("LandID", UserSection)
        End Get
        Set(value As String)
            Me.Value("LandID", UserSection) = value
        End Set
    End Property
    Public Property Telefon As String
        Get
            Return Me.Value("Telefon", UserSection)
        End Get
        Set(value As String)
            Me.Value("Telefon", UserSection) = value
        End Set
    End Property
    Public Property Fax As String
        Get
            Return Me.Value("Fax", UserSection)
        End Get
        Set(value As String)
            Me.Value("Fax", UserSection) = value
        End Set
    End Property
    Public Property EMail As String
        Get
            Return Me.Value("EMail", UserSection)
        End Get
        Set(value As String)
            Me.Value("EMail", UserSection) = value
        End Set
    End Property
    Public Property Funktion As String
        Get
            Return Me.Value("Funktion", UserSection)
        End Get
        Set(value As String)
            Me.Value("Funktion", UserSection) = value
        End Set
    End Property
    Public Property Branche As String
        Get
            Return Me.Value("Branche", UserSection)
        End Get
        Set(value As String)
            Me.Value("Branche", UserSection) = value
        End Set
    End Property
    Public Property BrancheID As String
        Get
            Return Me.Value("BrancheID", UserSection)
        End Get
        Set(value As String)
            Me.Value("BrancheID", UserSection) = value
        End Set
    End Property
    Public Property KommSpracheID As String
        Get
            Return Me.Value("KommSpracheID", UserSection)
        End Get
        Set(value As String)
            Me.Value("KommSpracheID", UserSection) = value
        End Set
    End Property
    Public Property KommSprache As String
        Get
            Return Me.Value("KommSprache", UserSection)
        End Get
        Set(value As String)
            Me.Value("KommSprache", UserSection) = value
        End Set
    End Property
    Public Property Staat As String
        Get
            Return Me.Value("Staat", UserSection)
        End Get
        Set(value As String)
            Me.Value("Staat", UserSection) = value
        End Set
    End Property
    Public Property Telecode As String
        Get
            Return Me.Value("Telecode", UserSection)
        End Get
        Set(value As String)
            Me.Value("Telecode", UserSection) = value
        End Set
    End Property

    ''' <summary>
    ''' Copies a local file if needed. It converts an existing file only when it lacks the UTF-16
    ''' marker and conversion is enabled. A missing file is created empty with a UTF-16 byte order
    ''' mark.
    ''' </summary>
    Public Sub OpenFile()
        Dim targetFile = GetLizenzdateiPfad()
        CopyLocalLicenseFileTo(targetFile)
        If File.Exists(targetFile) Then
            If Not IsCurrentFileUnicode(targetFile) AndAlso _autoConvertToUnicode Then
                ConvertFile2Unicode(targetFile)
            End If
        Else
            Using sw As StreamWriter = New StreamWriter(targetFile, False, Encoding.Unicode)
            End Using
        End If
    End Sub

    Public Function Read(pstrSection As String, pstrKey As String, Optional pstrDefault As String = "") As String
        Dim strValue As String = ReadIniFile(GetLizenzdateiPfad, pstrSection, pstrKey)
        ' An empty result returns the default, so a stored empty string and a missing key look the
        ' same.
        If strValue.Length = 0 Then
            Return pstrDefault
        Else
            Return strValue
        End If
    End Function

    Public Sub Write(pstrSection As String, pstrKey As String, pstrValue As String)
        ' Creates the file and folder first, so a write works even after the file was removed.
        EnsureFileExists(GetLizenzdateiPfad)
        WriteIniFile(GetLizenzdateiPfad, pstrSection, pstrKey, pstrValue)
    End Sub

    Private Sub EnsureFileExists(fileName As String)
        CopyLocalLicenseFileTo(fileName)

        Try
            Dim oFileInfo As New FileInfo(fileName)
            If Not oFileInfo.Exists Then
                Dim oDirInfo As New DirectoryInfo(oFileInfo.DirectoryName)
                If Not oDirInfo.Exists Then
                    oDirInfo.Create()
                End If
                oDirInfo = Nothing
                oFileInfo.Create.Close()
            End If
            oFileInfo = Nothing
        Catch ex As System.UnauthorizedAccessException
            ex.Source = Me.GetType().FullName & ".EnsureFileExists"
            ' An access error is ignored when the path contains "ALL USERS" in any case, and
            ' rethrown otherwise.
            If fileName.ToUpper.IndexOf("ALL USERS") > -1 Then
            Else
                Throw
            End If
        Catch ex As Exception
            ex.Source = Me.GetType().FullName & ".EnsureFileExists"
            Throw
        End Try
    End Sub

    Private Function IsCurrentFileUnicode(dateiname As String) As Boolean
        Dim bytes(1) As Byte

        Using fs As New FileStream(dateiname, FileMode.Open, FileAccess.Read)
            fs.Read(bytes, 0, 2)
        End Using

        ' Bytes 255 and 254 are the UTF-16 little-endian byte order mark. A file shorter than two
        ' bytes leaves the array at zero and gives False.
        If bytes(0) = 255 AndAlso bytes(1) = 254 Then
            Return True
        ElseIf bytes(0) = 255 AndAlso bytes(1) = 254 Then
            Return True
        End If
        Return False
    End Function

    Private Sub ConvertFile2Unicode(pstrpath As String)
        ' The rewrite adds the UTF-16 byte order mark, so IsCurrentFileUnicode returns True
        ' afterwards.
        Dim strText As String = File.ReadAllText(pstrpath, Encoding.ASCII)
        'von ASCI in Unicode
        File.Delete(pstrpath)
        File.WriteAllText(pstrpath, strText, Encoding.Unicode)
    End Sub

End Class
End Namespace
