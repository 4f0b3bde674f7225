' Reads the activation data from a License store, derives a product ID bound to this machine and
' user, checks the stored activation key, and ends with one ActivationState. Callers read that
' state through AktivierungsStatus and turn it into text with GetAktivierungsStatus. The key has a
' fixed layout: characters 0–46 must equal the hash derived from the product ID, character 48
' holds the mode digit, 49 the usage group, 51 the period code, and from index 54 on a CRC32 over
' the first 53 characters plus a fixed suffix. First-use, last-use and product-ID generation dates
' are stored encrypted as dd.MM.yyyy strings and compared with today to detect expiry and a clock
' set back. Almost every member changes the shared License.IsSecret and Section flags, so the
' order of calls decides whether a value is read encrypted or plain, and from which section.
Option Strict On
Option Explicit On

Imports NORROVIO.Lib.KeyGeneration

Namespace Activation
Public Class ActivationManager
    ''' <summary>
    ''' Values are day counts added to the first-use date. CheckActivatePeriod picks one from key
    ''' character 51.
    ''' </summary>
    Enum ACTIVATE_PERIOD_days
        P_1Year = 1 * 365
        P_3Months = 1 * 91
        P_4Weeks = 1 * 28
        p_2Weeks = 1 * 14
    End Enum
    ''' <summary>
    ''' Key names in the license file. The first-use, last-use, drive-serial and generation-date
    ''' entries are read and written with IsSecret set to True, so they are stored encrypted.
    ''' </summary>
    Public Const LabelFirstUse As String = "Genesis"
    Public Const LabelLastUse As String = "Apollo"
    Public Const LabelDriveSerialno As String = "Pluto"
    Public Const LabelGenPid As String = "Saturn"
    Public Const LabelActivationPath As String = "Pfad"
    Private Const ACTIVATE_PERIOD As Integer = 365
    ''' <summary>
    ''' Usage group decoded from key character 49 by CheckProduktEinsatz.
    ''' </summary>
    Public Enum ProduktEinsatzID
        EINSATZ_KUNDE = 0
        EINSATZ_VERTRETER = 1
        EINSATZ_INTERN = 2
    End Enum
    ''' <summary>
    ''' These numbers are compared as single digits with key character 48. NON_EEXPERT is the digit
    ''' written into a regenerated auto-activation key.
    ''' </summary>
    Public Enum ProduktModus
        NON_EEXPERT = 3
        EXPERT = 7
        AUTOACTIVATION = 4
    End Enum
    ''' <summary>
    ''' The one License instance. Its Section and IsSecret flags are shared state that most members
    ''' set before they read or write.
    ''' </summary>
    Private ReadOnly _license As License
    Private ReadOnly _expertenmodus As Boolean
    Private ReadOnly _produkteinsatz As ProduktEinsatzID
    ''' <summary>
    ''' Stays 0 until AktivierungszeitraumAktualisieren decodes it from the current key.
    ''' </summary>
    Private _aktivierungszeitraum As ACTIVATE_PERIOD_days
    Private _aktivierungOK As Boolean = False
    Private _aktivierungsstatus As ActivationState
    Private _produktID As String
    Private _aktivierungsschlüssel As String
    Private _persönlicheDatenVorhanden As Boolean
    Private _gültigBis As Date
    ''' <summary>
    ''' Filled as a side effect of every MakeProductID call with the volume serial of drive C.
    ''' </summary>
    Private mstrDriveSerialNo As String

    ''' <summary>
    ''' Runs the checks in a fixed order. Each failed check sets the status and returns at once, so
    ''' the expert mode, usage group and validity end stay at their defaults unless the key fully
    ''' passes.
    ''' </summary>
    Public Sub New()
        ''Originalcode
        _license = New License()
        ' Must be set before any read with IsSecret set to True; until then Value returns the
        ' stored text without decrypting it.
        _license.SecretKey = GetCle()
        ' Read while Section still holds the License default and IsSecret is still False.
        If String.IsNullOrEmpty(_license.EMail) Then
            'Nur für Registrierung, Dongle
            Me._persönlicheDatenVorhanden = False
        Else
            Me._persönlicheDatenVorhanden = True
        End If
        'Ende Nur für Registrierung, Dongle
        _license.Section = "NORROVIO"
        'Originalcode
        Dim strVersion = Nova.Tools.GetExeVersion().FileVersion
        Dim licVal As String = _license.Value("ActivationVersion")
        ' An empty version, or one starting with 1 or 2, clears every stored activation entry, so
        ' old-format data forces a new activation.
        If licVal Is Nothing OrElse licVal.Length = 0 _
            OrElse licVal.Substring(0, 1) = "1" _
            OrElse licVal.Substring(0, 1) = "2" Then
            _license.Value("ActivationVersion") = strVersion
            _license.Value(LabelGenPid) = ""
            _license.Value("ProductID") = ""
            _license.Value("ActivationKey") = ""
            _license.Value(LabelFirstUse) = ""
            _license.Value(LabelLastUse) = ""
        End If
        'Ende Originalcode
        'wird NORROVIO überhaupt angewendet?
        licVal = _license.Value("NORROVIOVersion")
        If licVal Is Nothing OrElse licVal.Length = 0 _
            OrElse licVal = strVersion = False Then
            _license.Value("NORROVIOVersion") = strVersion
        End If

        ' Keeps the previously stored product ID, because GetProductID overwrites that entry on
        ' the next line.
        Me.ProductIDAlt = _license.Value("ProductID")
        Me._produktID = Me.GetProductID()
        ' GetProductID reports WrongDate when the stored generation date cannot be parsed. That is
        ' turned into Undefined here and no key is checked.
        If Me._aktivierungsstatus = ActivationState.WrongDate Then
            Me._aktivierungsstatus = ActivationState.Undefined
            Return
        End If
        ' The activation key is stored in plain text.
        _license.IsSecret = False
        Me._aktivierungsschlüssel = _license.Value("ActivationKey")
        If Me._aktivierungsschlüssel Is Nothing Or Me._aktivierungsschlüssel.Length = 0 Then
            Me._aktivierungsstatus = ActivationState.NoKey
            Return
        End If

        ' Checks only the length and the CRC. An auto-activation key (mode digit 4) is replaced by
        ' a key bound to this machine with mode digit 3, so it is converted only once.
        If Me.CheckActivationKey(Me._aktivierungsschlüssel) = True Then
            If Me.CheckAutoActivationMode(Me._aktivierungsschlüssel) Then
                Me._aktivierungsschlüssel = Me.GenerateAutoActivationKey(Me._aktivierungsschlüssel)
            End If
        Else
            Me._aktivierungsstatus = ActivationState.WrongKeyStructure
            Return
        End If
        ' Runs after a possible regeneration. The new key copies characters 49–52 from the old
        ' one, so the period digit is kept.
        Me.AktivierungszeitraumAktualisieren()

        ' With no stored first use this is today minus 366 days. For a 365-day period that gives
        ' yesterday as the end date, so the key counts as expired at once.
        Dim datActivierungsDatum = ReadFirstUse()
        If ((Date.Today > datActivierungsDatum.AddDays(_aktivierungszeitraum))) Then
            'Neue Prodid wegen Verschlüsselung: muß verändert werden
            _license.Value(LabelGenPid) = Date.Today.ToString("dd.MM.yyyy")
            Dim ct As String = ""
            Me._produktID = MakeProductID(Date.Today.ToString("dd.MM.yyyy"), ct)

            _license.IsSecret = False
            _license.Value("ProductID") = Me._produktID
            Me._aktivierungsstatus = ActivationState.NoTime
            Return
        End If

        ' The first 47 key characters must equal the hash of the current product ID. A key made
        ' for another machine, user or generation date fails here.
        If Me.CheckActivationKey(Me._produktID, Me._aktivierungsschlüssel) = True Then
            Me._aktivierungsstatus = ActivationState.OK
        Else
            Me._aktivierungsstatus = ActivationState.InvalidKey

            'Ergänzung für Netzwerklizenz oder Laufwerkswechsel
            Dim bOK = CheckActivationDrive()
            If bOK Then
                'Gültige Lauferneridentität (Drive, Network)
                Return
            End If
            'Ende Ergänzung für Netzwerklizenz oder Laufwerkswechsel
            Me._aktivierungsstatus = ActivationState.InvalidDrive
            Return
        End If

        ' Both are decoded only from a key that passed the full check.
        Me._expertenmodus = Me.CheckExpertmode(Me._aktivierungsschlüssel)
        Me._produkteinsatz = Me.CheckProduktEinsatz(Me._aktivierungsschlüssel)

        Dim datLastUse As Date = ReadLastUse()
        Me._gültigBis = datActivierungsDatum.AddDays(Me._aktivierungszeitraum)

        ' Paßt die heute gelesen Datum in der Serie?
        If Date.Today < datLastUse Then
            Me._aktivierungsstatus = ActivationState.TimeBack
            Return
        End If

        ' Paßt das aktuelle Datum zu der Prodid
        If datActivierungsDatum > datLastUse Then
            If GetDateProdID() <> Date.Today Then
                Me._aktivierungsstatus = ActivationState.TimeBack
                Return
            End If
        End If

        ' Only here does last use move forward to today and ActivationOK become True.
        If Me._aktivierungsstatus = ActivationState.OK Then
            _license.Value(LabelLastUse) = Date.Today.ToString("dd.MM.yyyy")
            Me._aktivierungOK = True
        End If
    End Sub

    ''' <summary>
    ''' Genesis, Apollo and Pluto read and write the encrypted entries and leave IsSecret set to
    ''' True afterwards.
    ''' </summary>
    Public Property Genesis As String
        Get
            _license.IsSecret = True
            Return _license.Value(LabelFirstUse)
        End Get
        Set(value As String)
            _license.IsSecret = True
            _license.Value(LabelFirstUse) = value
        End Set
    End Property

    Public Property Apollo As String
        Get
            _license.IsSecret = True
            Return _license.Value(LabelLastUse)
        End Get
        Set(value As String)
            _license.IsSecret = True
            _license.Value(LabelLastUse) = value
        End Set
    End Property

    Public Property Pluto As String
        Get
            _license.IsSecret = True
            Return _license.Value(LabelDriveSerialno)
        End Get
        Set(value As String)
            _license.IsSecret = True
            _license.Value(LabelDriveSerialno) = value
        End Set
    End Property

    ReadOnly Property ActivationDriveSerialNo As String
        Get
            Return mstrDriveSerialNo
        End Get
    End Property

    Property ActivationOK() As Boolean
        Set(value As Boolean)
            Me._aktivierungOK = value
        End Set
        Get
            Return Me._aktivierungOK
        End Get
    End Property

    ReadOnly Property IsExpertModeFromKey() As Boolean
        Get
            ' The command-line flag turns on expert mode even when the key does not.
            Return CommandLine.Expertenmodus OrElse Me._expertenmodus
        End Get
    End Property
    ReadOnly Property ProduktEinsatzFromKey() As ProduktEinsatzID
        Get
            Return Me._produkteinsatz
        End Get
    End Property
    Public Property AktivierungsStatus() As ActivationState
        Get
            Return Me._aktivierungsstatus
        End Get
        Set(value As ActivationState)
            Me._aktivierungsstatus = value
        End Set
    End Property
    Private _ProductIDAlt As String
    Public Property ProductIDAlt() As String
        Get
            Return _ProductIDAlt
        End Get
        Set(value As String)
            _ProductIDAlt = value
        End Set
    End Property
    Public Property ProductID() As String
        Get
            Return Me._produktID
        End Get
        Set(value As String)
            Me._produktID = value
        End Set
    End Property

    ''' <summary>
    ''' The setter also persists the key through License.ActivationKey, which leaves IsSecret set to
    ''' False.
    ''' </summary>
    Public Property ActivationKey() As String
        Get
            Return Me._aktivierungsschlüssel
        End Get
        Set(value As String)
            Me._aktivierungsschlüssel = value
            _license.ActivationKey = value
        End Set
    End Property

    ReadOnly Property IsFENSANIAExperteFromKey() As Boolean
        Get
            Dim bOK As Boolean
            ' True only for an expert key (or the command-line flag) whose usage group is
            ' internal.
            If Me.IsExpertModeFromKey And Me._produkteinsatz = ProduktEinsatzID.EINSATZ_INTERN Then
                bOK = True
            Else
                bOK = False
            End If
            Return bOK
        End Get
    End Property

    Property HasLicUserData() As Boolean
        Set(value As Boolean)
            Me._persönlicheDatenVorhanden = value
        End Set
        Get
            Return Me._persönlicheDatenVorhanden
        End Get
    End Property

    ReadOnly Property GueltigBis() As Date
        Get
            ' Recomputed from the stored first use on every call, not taken from the field the
            ' constructor fills.
            Return Me.ReadFirstUse().AddDays(Me._aktivierungszeitraum)
        End Get
    End Property

    ReadOnly Property PLZ As String
        Get
            _license.IsSecret = False
            ' PLZ and LandID switch Section to USER and leave it there. Later one-argument Value
            ' calls then read USER until Section is set back.
            _license.Section = "USER"
            Return _license.Value("PLZ")
        End Get
    End Property

    ReadOnly Property LandID As Integer
        Get
            _license.IsSecret = False
            _license.Section = "USER"
            ' CInt raises an exception when the stored value is empty or not numeric.
            Return CInt(_license.Value("LandID"))
        End Get
    End Property

    ''' <summary>
    ''' Must be called again after the key changes, or the period from the old key stays in effect.
    ''' </summary>
    Public Overloads Sub AktivierungszeitraumAktualisieren()
        Me._aktivierungszeitraum = Me.CheckActivatePeriod(Me._aktivierungsschlüssel)
    End Sub


    Private Function CheckActivationDrive() As Boolean
        Try
            _license.IsSecret = True
            Dim driveSerialNoLic = _license.Value(LabelDriveSerialno)
            ' An empty stored serial counts as a match.
            If String.IsNullOrEmpty(driveSerialNoLic) Then
                'Keine Laufwerksseriennummer gespeichert
                Return True
            End If
            If mstrDriveSerialNo = driveSerialNoLic Then
                Return True
            End If
        Catch ex As Exception
            Return True
        End Try
        Return True
    End Function


    ''' <summary>
    ''' Turns a structurally valid auto-activation key into a key bound to this machine. It stores
    ''' today as first and last use, plus the drive serial (encrypted), then the user path and
    ''' product ID (plain), and persists the new key.
    ''' </summary>
    Private Function GenerateAutoActivationKey(strActKey As String) As String
        If Not Me.CheckActivationKey(strActKey) Then
            Return strActKey
        End If
        Dim strGenpid As String
        Dim strProductID As String
        Dim strSecPID As String
        Dim strNewActKey As String
        Dim ckronosSecret As String
        Dim strCrc32 As String
        Dim strValueSerialNo = ""
        _license.IsSecret = True
        strGenpid = _license.Value(LabelGenPid)
        ' Uses the stored generation date. The ByRef argument receives the drive C serial for
        ' storing.
        strProductID = Me.MakeProductID(strGenpid, strValueSerialNo)
        _license.Value(LabelFirstUse) = Date.Today.ToString("dd.MM.yyyy")
        _license.Value(LabelLastUse) = Date.Today.ToString("dd.MM.yyyy")
        _license.Value(LabelDriveSerialno) = strValueSerialNo
        _license.IsSecret = False
        _license.Value(LabelActivationPath) = Tools.GetUserPath()
        _license.Value("ProductID") = strProductID
        strSecPID = NetSecureHash.MakeActivationKey(strProductID)
        ' Layout: 47 hash characters, "-" at 47, digit 3 at 48, and the old characters 49–52 at
        ' 49–52. Appending "-" and the CRC puts the separator at 53 and the checksum from 54 on,
        ' the same positions CheckActivationKey reads.
        strNewActKey = strSecPID & "-" & CStr(CInt(ProduktModus.NON_EEXPERT)) & strActKey.Substring(49, 4)
        ckronosSecret = "NORROVIO29"
        strCrc32 = Crc32.MakeChecksum_Crc32(strNewActKey & ckronosSecret)
        strNewActKey &= "-" & strCrc32
        _license.Value("ActivationKey") = strNewActKey
        Return strNewActKey
    End Function

    ''' <summary>
    ''' Writes under whatever Section and IsSecret the License currently holds.
    ''' </summary>
    Public Sub SetProductID(ByVal newProductId As String)
        _produktID = newProductId
        _license.Value("ProductID") = newProductId
    End Sub

    ''' <summary>
    ''' A missing generation date becomes today and is stored. An unparseable one also becomes today
    ''' but sets WrongDate. A valid one is normalised to dd.MM.yyyy before hashing.
    ''' </summary>
    Private Function GetProductID() As String
        Dim strpid, strGenPid, strValueSerialNo As String

        strValueSerialNo = ""
        _license.IsSecret = True
        _license.Section = "NORROVIO"
        strGenPid = ReadGenPIDDate()
        If strGenPid Is Nothing Then
            Me._aktivierungsstatus = ActivationState.WrongDate
            strGenPid = Date.Today.ToString("dd.MM.yyyy")
            _license.Value(LabelGenPid) = strGenPid
        ElseIf strGenPid.Length = 0 Then
            strGenPid = Date.Today.ToString("dd.MM.yyyy")
            _license.Value(LabelGenPid) = strGenPid
        End If
        strpid = MakeProductID(strGenPid, strValueSerialNo)
        _license.IsSecret = False
        _license.Value("ProductID") = strpid
        Return strpid
    End Function

    ''' <summary>
    ''' Hashes machine name, drive C serial, user name and generation date. For a network-folder
    ''' install the machine part is the constant "Network", so the same user and date give the same
    ''' ID on every machine. The serial is still recorded.
    ''' </summary>
    Private Overloads Function MakeProductID(ByVal strGenProdID As String, ByRef pstrValueSerialNo As String) As String
        Dim strCpuInf As String = "Unknown"
        Dim strComputerName As String
        Dim strGenProd As String = strGenProdID
        Dim strPWRInf As String = System.Environment.UserName
        Dim strGenPidUser As String

        strCpuInf = System.Environment.MachineName
        Dim strVolumeSerialNo As String = GetVolSerialNo("C")

        strGenPidUser = strPWRInf & strGenProd

        If Tools.GetInstallType() = DriveControl.InstallType.NetzwerkOrdner Then
            strComputerName = "Network"
        Else
            strComputerName = strCpuInf & strVolumeSerialNo
        End If

        mstrDriveSerialNo = strVolumeSerialNo : pstrValueSerialNo = strVolumeSerialNo
        Return NetSecureHash.ProgCodeProf(NetSecureHash.MakeSHA1HashString(strComputerName & strGenPidUser))
    End Function

    Public Shared Function GetVolSerialNo(ByVal strDriveLetter As String) As String
        Return GetVolumeSerialViaAPI(strDriveLetter)
    End Function

    <System.Runtime.InteropServices.DllImport("kernel32.dll", EntryPoint:="GetVolumeInformation")>
    Private Shared Function GetVolumeInformation(ByVal PathName As String, ByVal VolumeNameBuffer As System.Text.StringBuilder,
        ByVal VolumeNameSize As UInt32, ByRef VolumeSerialNumber As UInt32,
        ByRef MaximumComponentLength As UInt32, ByRef FileSystemFlags As UInt32,
        ByVal FileSystemNameBuffer As System.Text.StringBuilder,
        ByVal FileSystemNameSize As UInt32) As Long
    End Function

    ''' <summary>
    ''' Returns the 32-bit serial as a decimal string. The API result is not checked, so a failed
    ''' call returns "0".
    ''' </summary>
    Friend Shared Function GetVolumeSerialViaAPI(ByVal strDriveLetter As String) As String
        Dim iVolSerialNo As UInt32 = 0
        Dim iMaxCmpLen As UInt32 = 0
        Dim sbVolName As System.Text.StringBuilder = New System.Text.StringBuilder(256)
        Dim iFlags As UInt32 = New UInt32()
        Dim sbName As System.Text.StringBuilder = New System.Text.StringBuilder(256)
        GetVolumeInformation(strDriveLetter, sbVolName, CType(sbVolName.Capacity, UInt32), iVolSerialNo, iMaxCmpLen, iFlags, sbName, CType(sbName.Capacity, UInt32))
        Return Convert.ToString(iVolSerialNo)
    End Function

    ''' <summary>
    ''' Builds the key used to encrypt and decrypt the secret license entries. It must not change,
    ''' or existing encrypted entries can no longer be read.
    ''' </summary>
    Public Function GetCle() As String

        Dim sSecretKey As String = ""
        Dim oList As Collections.ArrayList
        oList = New Collections.ArrayList()

        oList.Add("P"c)
        oList.Add("L"c)
        oList.Add("A"c)
        oList.Add("C"c)
        oList.Add("E"c)
        oList.Add("H"c)
        oList.Add("O"c)
        oList.Add("L"c)
        oList.Add("D"c)
        oList.Add("R"c)

        For i As Integer = 0 To oList.Count - 1
            sSecretKey += oList.Item(i).ToString
        Next

        Return sSecretKey
    End Function

    Public Function CheckAutoActivationMode(ByVal strIstActivationKey As String) As Boolean
        If Not Me.CheckActivationKey(strIstActivationKey) Then
            Return False
        End If
        ' Runs only after the length and CRC check, so character 48 is known to exist.
        If strIstActivationKey.Substring(48, 1) = CStr(CInt(ProduktModus.AUTOACTIVATION)) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CheckExpertmode(ByVal strIstActivationKey As String) As Boolean
        ' Does no length check. The constructor calls it only after the full key check has passed.
        If strIstActivationKey.Substring(48, 1) = CInt(ProduktModus.EXPERT).ToString Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function CheckProduktEinsatz(ByVal strIstActivationKey As String) As ProduktEinsatzID
        ' 8 is internal, 6 is agent, and 4 or any other character is customer.
        Select Case strIstActivationKey.Substring(49, 1)
            Case "8"
                Return ProduktEinsatzID.EINSATZ_INTERN
            Case "6"
                Return ProduktEinsatzID.EINSATZ_VERTRETER
            Case "4"
                Return ProduktEinsatzID.EINSATZ_KUNDE
            Case Else
                Return ProduktEinsatzID.EINSATZ_KUNDE
        End Select
    End Function

    Public Function CheckActivatePeriod(ByVal strIstActivationKey As String) As ACTIVATE_PERIOD_days
        ' 9 maps to 365 days, 6 to 91, 3 to 28, and anything else to 14.
        Select Case strIstActivationKey.Substring(51, 1)
            Case "9"
                Return ACTIVATE_PERIOD_days.P_1Year
            Case "6"
                Return ACTIVATE_PERIOD_days.P_3Months
            Case "3"
                Return ACTIVATE_PERIOD_days.P_4Weeks
            Case Else
                Return ACTIVATE_PERIOD_days.p_2Weeks
        End Select
    End Function

    ''' <summary>
    ''' A missing or unparseable generation date yields tomorrow, which never equals today in the
    ''' constructor's rollback check.
    ''' </summary>
    Private Function GetDateProdID() As Date
        Dim datProdID As Date
        _license.IsSecret = True
        Dim strTmpProdID = _license.Value(LabelGenPid)
        If strTmpProdID Is Nothing Or strTmpProdID.Length = 0 Then
            datProdID = Date.Today
            datProdID = datProdID.AddDays(1)
            strTmpProdID = datProdID.ToString("dd.MM.yyyy")
        ElseIf Date.TryParseExact(strTmpProdID, "dd.MM.yyyy", Nothing, Globalization.DateTimeStyles.None, datProdID) = False Then
            datProdID = Date.Today
            datProdID = datProdID.AddDays(1)
            strTmpProdID = datProdID.ToString("dd.MM.yyyy")
        End If
        Return CDate(strTmpProdID)
    End Function

    Public Function CheckActivationKey(ByVal strProductID As String, ByVal strIstActivationKey As String) As Boolean
        Dim strSecPID As String
        Dim ckronosSecret As String
        Dim strCrc32 As String
        Dim testActivationKey As String
        Dim strTestCrcCode As String
        Dim strSollPid As String
        Dim strIstPid As String

        strSollPid = NetSecureHash.MakeActivationKey(strProductID)

        ' Needs at least 56 characters. The hash is characters 0–46, the CRC text is everything
        ' from index 54, and the CRC input is characters 0–52 plus the suffix, so character 53
        ' (the separator) is not covered.
        If strIstActivationKey.Length > 55 Then
            strIstPid = strIstActivationKey.Substring(0, 47)
        Else
            Return False
        End If

        If strSollPid = strIstPid Then
            strTestCrcCode = strIstActivationKey.Substring(54)
            ckronosSecret = "NORROVIO29"
            testActivationKey = strIstActivationKey.Substring(0, 53) & ckronosSecret
            strCrc32 = Crc32.MakeChecksum_Crc32(testActivationKey)
            If strTestCrcCode = strCrc32 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The same CRC check without comparing against a product ID. GenerateAutoActivationKey and
    ''' CheckAutoActivationMode use it to test only the structure.
    ''' </summary>
    Public Function CheckActivationKey(ByVal strIstActivationKey As String) As Boolean
        Dim strIstPid As String

        If strIstActivationKey.Length > 55 Then
            strIstPid = strIstActivationKey.Substring(0, 47)
        Else
            Return False
        End If

        If String.IsNullOrEmpty(strIstPid) = False Then
            Dim strTestCrcCode As String = strIstActivationKey.Substring(54)
            Dim testActivationKey As String = strIstActivationKey.Substring(0, 53) & "NORROVIO29"
            Dim strCrc32 As String = Crc32.MakeChecksum_Crc32(testActivationKey)
            If strTestCrcCode = strCrc32 Then
                Return True
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

#Region "Hilfsprogramme"
    ''' <summary>
    ''' A missing or unparseable first-use date yields today minus 366 days, which counts as expired
    ''' for every period in the enum.
    ''' </summary>
    Private Function ReadFirstUse() As Date

        Try
            _license.IsSecret = True
            Dim strT = _license.Value(LabelFirstUse)
            If strT Is Nothing Or strT.Length = 0 Then
                Return Date.Today.AddDays(-366)  ' 1 Jahr plus 1 Tag in der Vergangenheit
            End If
            Return Date.ParseExact(strT, "dd.MM.yyyy", Nothing)
        Catch ex As Exception
            Return Date.Today.AddDays(-366) ' 1 Jahr plus 1 Tag in der Vergangenheit
        End Try
    End Function

    ''' <summary>
    ''' A missing or unparseable last use yields today, which passes the rollback check.
    ''' </summary>
    Private Function ReadLastUse() As Date
        Try
            _license.IsSecret = True
            Dim strT = _license.Value(LabelLastUse)
            If strT Is Nothing Or strT.Length = 0 Then
                Return Date.Today
            End If
            Return Date.ParseExact(strT, "dd.MM.yyyy", Nothing)
        Catch ex As Exception
            Return Date.Today
        End Try
    End Function

    ''' <summary>
    ''' Returns "" for a missing entry, Nothing for an unparseable one, and otherwise the date in
    ''' dd.MM.yyyy. GetProductID treats these three results differently.
    ''' </summary>
    Private Function ReadGenPIDDate() As String
        Dim strGenPID As String
        Try
            _license.IsSecret = True
            Dim strT = _license.Value(LabelGenPid)
            If strT Is Nothing OrElse (strT IsNot Nothing AndAlso strT.Length = 0) Then
                Return ""
            End If
            Return Date.ParseExact(strT, "dd.MM.yyyy", Nothing).ToString("dd.MM.yyyy")
        Catch
            strGenPID = Nothing
        End Try
        Return strGenPID
    End Function

    ''' <summary>
    ''' Maps each failure state to localized text looked up by resource key. OK has no case, so
    ''' calling this with status OK raises UnhandledEnumValueException.
    ''' </summary>
    Public Function GetAktivierungsStatus() As String
        Dim str = ""
        Select Case Me.AktivierungsStatus
            Case ActivationState.NoKey
                str = Gip("norrovio_lblHinweisNeedCode") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetCode")
            Case ActivationState.WrongDate
                str = Gip("norrovio_lblHinweisWrongPIDDate") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetNewCode")
            Case ActivationState.WrongKeyStructure
                str = Gip("norrovio_lblHinweisWRONGKEYSTRUCTURE") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetNewCode")
            Case ActivationState.InvalidKey
                str = Gip("norrovio_lblHinweisINVALIDKEY") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetNewCode")
            Case ActivationState.InvalidDrive
                str = Gip("norrovio_lblHinweisINVALIDDRIVE") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetNewCode")
            Case ActivationState.NoTime
                str = Gip("norrovio_lblHinweisCodeExpired") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetNewCode")
            Case ActivationState.TimeBack
                str = Gip("norrovio_lblHinweisTIMEBACK") & vbNewLine
                str &= Gip("norrovio_lblHinweisGetNewCode")
            Case ActivationState.Undefined
                str = Gip("norrovio_lblHinweisAKTUNDEF") & vbNewLine
            Case Else
                Throw New PELNOVAN.Tools.UnhandledEnumValueException(Me.AktivierungsStatus)
        End Select
        Return str
    End Function
#End Region
End Class
End Namespace
