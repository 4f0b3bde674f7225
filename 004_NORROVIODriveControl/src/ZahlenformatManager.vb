' Formats doubles for display and input, choosing the number of decimals from the value's
' magnitude, and checks keystrokes in numeric text boxes. Shared functions do the work; an
' instance only stores separator settings and forwards them. The shared Instance property holds
' the current instance, which ChangeInstance replaces. Separators come from a clone of the current
' culture's NumberFormatInfo, overridden by explicit characters unless the operating system's
' separators are requested.
Imports System.Globalization
Imports System.Text
Imports NORROVIO.DriveControl.Einheiten
Imports Nova.Extensions
Imports PELNOVAN.Tools.Extensions

Public Class ZahlenformatManager

    ''' <summary>
    ''' Guards writes to _instance; reads through Instance take no lock.
    ''' </summary>
    Private Shared ReadOnly InstanceLock As New Object
    ''' <summary>
    ''' Starts as the private default: operating-system separators and no explicit characters.
    ''' </summary>
    Private Shared _instance As New ZahlenformatManager
    Private ReadOnly _trennzeichenDesBetriebsSystemsVerwenden As Boolean
    Private ReadOnly _tausenderTrennzeichen As Char
    Private ReadOnly _dezimalTrennzeichen As Char

    Public Shared ReadOnly Property Instance As ZahlenformatManager
        Get
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' Replaces the shared instance under InstanceLock; later Instance reads return the new object.
    ''' </summary>
    Public Shared Sub ChangeInstance(newInstance As ZahlenformatManager)
        newInstance.Check4ArgumentNull("newInstance")
        SyncLock InstanceLock
            _instance = newInstance
        End SyncLock
    End Sub
#Region "Shared Functions"

    Public Shared Function GetZahlFuerEingabeFormatiert(zahl As Double, trennzeichenVomBetriebssystemVerwenden As Boolean, Optional tausenderTrennzeichen As Char = Nothing, Optional dezimalTrennzeichen As Char = Nothing) As String
        ' Input form omits group separators; e.g. 12.3456 gets 2 decimals and the format "#0.##",
        ' giving 12.35.
        Return zahl.ToString(GetZahlenFormat(tausenderTrennzeichenAnzeigen:=False, anzahlNachkommastellen:=GetEingabezahlNachkommastellen(zahl)), GetEffektivesZahlenFormat(trennzeichenVomBetriebssystemVerwenden, tausenderTrennzeichen, dezimalTrennzeichen))
    End Function

    Public Shared Function GetZahlFormatiert(zahl As Double, trennzeichenVomBetriebssystemVerwenden As Boolean, Optional tausenderTrennzeichen As Char = Nothing, Optional dezimalTrennzeichen As Char = Nothing) As String
        ' Display form adds group separators; e.g. 123.456 gets 1 decimal and the format
        ' "#,##0.#", giving 123.5.
        Return zahl.ToString(GetZahlenFormat(tausenderTrennzeichenAnzeigen:=True, anzahlNachkommastellen:=GetAnzeigeZahlNachkommastellen(zahl)), GetEffektivesZahlenFormat(trennzeichenVomBetriebssystemVerwenden, tausenderTrennzeichen, dezimalTrennzeichen))
    End Function

    ''' <summary>
    ''' Prüft ob ein Text eine Gültige Dezimalzahl ist.
    ''' </summary>
    Public Shared Function IsValidDecimalNumber(text As String, character As Char, cursorPosition As Integer, selectionLength As Integer, decimalPlaces As Integer, maxValue? As Decimal, numberFormatInfo As NumberFormatInfo) As Boolean
        ' Applies the keystroke to a copy of the text, then checks whether the result would still
        ' be an acceptable number.
        Dim newText As String = text

        ' Code 8 is backspace: it deletes the selection, or else the character before the cursor;
        ' at position 0 with no selection the text is unchanged.
        If Asc(character) = 8 Then
            If selectionLength > 0 Then
                newText = newText.Remove(cursorPosition, selectionLength)
            ElseIf cursorPosition > 0 Then
                newText = newText.Remove(cursorPosition - 1, 1)
            End If
        Else
            ' Any other character replaces the selection and is then inserted at the cursor;
            ' cursorPosition and selectionLength must lie within the text, or Remove and Insert
            ' throw ArgumentOutOfRangeException.
            If selectionLength > 0 Then
                newText = newText.Remove(cursorPosition, selectionLength)
            End If

            newText = newText.Insert(cursorPosition, character)
        End If

        ' An empty field and a lone sign pass, as intermediate states while typing.
        If newText.Equals(String.Empty) Then
            Return True
        End If

        If newText.Equals(numberFormatInfo.PositiveSign) OrElse newText.Equals(numberFormatInfo.NegativeSign) Then
            Return True
        End If

        Dim newValue As Decimal
        ' Only a leading sign, a decimal point and group separators are allowed, so exponents,
        ' leading or trailing spaces and currency symbols fail to parse.
        Dim styles As NumberStyles = NumberStyles.AllowLeadingSign Or NumberStyles.AllowDecimalPoint Or NumberStyles.AllowThousands

        If Decimal.TryParse(newText, styles, numberFormatInfo, newValue) Then
            ' Only an upper bound is checked here; there is no lower limit.
            If maxValue.HasValue AndAlso newValue > maxValue.Value Then
                Return False
            Else
                Return newValue.GetDecimalPlaces(True) <= decimalPlaces
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Rounds to the input decimal count; Math.Round with a digit count rounds midpoints to even.
    ''' </summary>
    Public Shared Function GetEingabezahlGerundet(value As Double) As Double
        Return Math.Round(value, GetEingabezahlNachkommastellen(value))
    End Function

    ''' <summary>
    ''' Ermittelt die Nachkommastellen, die für Eingabefelder verwendet werden.
    ''' </summary>
    Public Shared Function GetEingabezahlNachkommastellen(value As Double) As Integer
        ' Fewer decimals as the magnitude grows, sign ignored: 0.05 gives 5, 42.7 gives 2, 1500
        ' gives 0. NaN fails every comparison and yields 0, as does infinity.
        Dim wert = Math.Abs(value)
        If wert < 0.01 Then
            Return 6
        ElseIf wert < 0.1 Then
            Return 5
        ElseIf wert < 1 Then
            Return 4
        ElseIf wert < 10 Then
            Return 3
        ElseIf wert < 100 Then
            Return 2
        ElseIf wert < 1000 Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Public Shared Function ZahlAufrunden(value As Double) As Double
        ' Rounds up to the display decimals: 1.2341 has 3, so 1234.1 is ceiled to 1235, giving
        ' 1.235.
        Return ZahlenformatManager.RoundUp(value, ZahlenformatManager.GetAnzeigeZahlNachkommastellen(value))
    End Function


    Private Shared Function RoundUp(value As Double, decimalPlaces As Integer) As Double
        ' The count here is at most 6, so the factor is at most 1,000,000 and fits in Integer.
        Dim power = CInt(Math.Pow(10, decimalPlaces))
        value *= power
        ' Ceiling moves toward positive infinity, so negatives shrink in magnitude: -1.2349
        ' becomes -1.234.
        value = Math.Ceiling(value)
        value /= power

        Return value
    End Function

    ''' <summary>
    ''' Ermittelt die Nachkommastellen, die für die Anzeige verwendet werden.
    ''' </summary>
    Public Shared Function GetAnzeigeZahlNachkommastellen(zahl As Double) As Integer
        ' Same thresholds as GetEingabezahlNachkommastellen; changing one does not change the
        ' other.
        Dim wert = Math.Abs(zahl)
        If wert < 0.01 Then
            Return 6
        ElseIf wert < 0.1 Then
            Return 5
        ElseIf wert < 1 Then
            Return 4
        ElseIf wert < 10 Then
            Return 3
        ElseIf wert < 100 Then
            Return 2
        ElseIf wert < 1000 Then
            Return 1
        Else
            Return 0
        End If
    End Function

    Public Shared Function GetEffektivesZahlenFormat(tausenderTrennzeichenVomBetriebsSystemVerwenden As Boolean, Optional tausenderTrennzeichen As Char = Nothing, Optional dezimalTrennzeichen As Char = Nothing) As NumberFormatInfo
        ' Works on a clone so the overrides below never alter the culture's shared, possibly
        ' read-only CurrentInfo.
        Dim numberFormat = DirectCast(NumberFormatInfo.CurrentInfo.Clone(), NumberFormatInfo)
        ' The flag governs both separators, not only the thousands one; a separator left as
        ' Nothing, i.e. Chr(0), keeps the culture's value.
        If Not tausenderTrennzeichenVomBetriebsSystemVerwenden Then
            If Not tausenderTrennzeichen = Nothing Then
                numberFormat.NumberGroupSeparator = tausenderTrennzeichen
            End If
            If Not dezimalTrennzeichen = Nothing Then
                numberFormat.NumberDecimalSeparator = dezimalTrennzeichen
            End If
        End If
        Return numberFormat
    End Function

    ''' <summary>
    ''' Builds a custom format, with groups "#,##0." plus one "#" per decimal, e.g. 2 decimals give
    ''' "#,##0.##"; "#" drops trailing zeros, so 1.50 prints as 1.5.
    ''' </summary>
    Private Shared Function GetZahlenFormat(tausenderTrennzeichenAnzeigen As Boolean, anzahlNachkommastellen As Integer) As String
        Dim sb = New StringBuilder()

        If tausenderTrennzeichenAnzeigen Then
            sb.Append("#,#")
        End If

        sb.Append("#0.")

        sb.Append("#"c, anzahlNachkommastellen)

        Return sb.ToString()
    End Function

#End Region

#Region "Functions for Interface compatibility"

    ''' <summary>
    ''' Private parameterless constructor used for the initial shared instance.
    ''' </summary>
    Private Sub New()
        Me.New(True, Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Fields are read-only, so separators are fixed per instance; ChangeInstance swaps whole
    ''' instances instead.
    ''' </summary>
    Public Sub New(trennzeichenDesBetriebsSystemsVerwenden As Boolean, tausenderTrennzeichen As Char, dezimalTrennzeichen As Char)
         _trennzeichenDesBetriebsSystemsVerwenden = trennzeichenDesBetriebsSystemsVerwenden
        _tausenderTrennzeichen = tausenderTrennzeichen
        _dezimalTrennzeichen = dezimalTrennzeichen
    End Sub

    Public Function GetZahlFuerEingabeFormatiert(zahl As Double) As String
        Return ZahlenformatManager.GetZahlFuerEingabeFormatiert(zahl, _trennzeichenDesBetriebsSystemsVerwenden, _tausenderTrennzeichen, _dezimalTrennzeichen)
    End Function

    Public Function GetZahlFormatiert(zahl As Double) As String
        Return ZahlenformatManager.GetZahlFormatiert(zahl, _trennzeichenDesBetriebsSystemsVerwenden, _tausenderTrennzeichen, _dezimalTrennzeichen)
    End Function

    ''' <summary>
    ''' Formats the value with the display rules and appends wert.Einheit.Einheit after a single
    ''' space.
    ''' </summary>
    Public Function GetZahlMitEinheitFormatiert(wert As TechnischerWert) As String

        Dim sZahl = Me.GetZahlFormatiert(wert.Wert)

        Return String.Format("{0} {1}", sZahl, wert.Einheit.Einheit)
    End Function

    Public Function GetEffektivesZahlenFormat() As NumberFormatInfo
        ' Returns a fresh clone on each call, so callers may modify it without affecting later
        ' calls.
        Return GetEffektivesZahlenFormat(_trennzeichenDesBetriebsSystemsVerwenden, _tausenderTrennzeichen, _dezimalTrennzeichen)
    End Function

#End Region


End Class
