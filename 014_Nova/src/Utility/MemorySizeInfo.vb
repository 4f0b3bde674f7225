' Holds a byte count together with a display size and its unit. Parse and TryParse turn text such
' as "2 MB" into bytes. GetSizeInfo goes the other way: it divides a byte count by a given unit
' or, for BestFit, by the first unit that brings the size below 1024, rounding to two decimals.
' The setters are private, so the three values are set together only by these shared methods.
' ToString shows the size with two decimals followed by the unit name.
Namespace Utility
Public Class MemorySizeInfo

    ''' <summary>
    ''' Each member is its factor in bytes; BestFit (1) is only a marker telling GetSizeInfo to
    ''' choose the unit.
    ''' </summary>
    Public Enum UnitID As Long
        BestFit = 1
        KB = 1024
        MB = 1024 * 1024
        GB = 1024 * 1024 * 1024
        TB = CLng(1024) * 1024 * 1024 * 1024
    End Enum

    Public Shared Function Parse(ByVal pstrSize As String) As MemorySizeInfo
        Dim Rez As New MemorySizeInfo()
        If TryParse(pstrSize, Rez) Then
            Return Rez
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Reads the leading digits, dots and commas as the number, and the trimmed rest as a unit name
    ''' matched without regard to case. For example, "512 kb" gives 512, KB and 524288 bytes. Any
    ''' exception, such as a missing number or an unknown unit, yields False.
    ''' </summary>
    Public Shared Function TryParse(ByRef pstrSize As String, _
        ByVal pSizeInfo As MemorySizeInfo) As Boolean
        Try
            Dim i As Integer
            Dim lstrInteger As String
            For Each cdecCharacter As Char In pstrSize
                If Char.IsDigit(cdecCharacter) = False AndAlso _
                    cdecCharacter <> CChar(".") AndAlso _
                    cdecCharacter <> CChar(",") Then
                    Exit For
                Else
                    lstrInteger &= cdecCharacter
                    i += 1
                End If
            Next
            Dim decSize As Decimal = Decimal.Parse(lstrInteger)
            Dim strUnit As String = pstrSize.Substring(i).Trim()
            Dim Unit As UnitID = CType(CLng([Enum].Parse(GetType(UnitID), strUnit, True)), UnitID)

            pSizeInfo.InBytes = Convert.ToInt64(Math.Round(Unit * decSize))
            pSizeInfo.Size = decSize
            pSizeInfo.Unit = Unit
        Catch ex As Exception
            Return False
        End Try
        Return True
    End Function

    Public Shared Function GetSizeInfo(ByVal plngBytes As Long) As MemorySizeInfo
        Return GetSizeInfo(plngBytes, UnitID.BestFit)
    End Function
    Public Shared Function GetSizeInfo(ByVal plngBytes As Long, _
        ByVal penUnit As UnitID) As MemorySizeInfo
        Dim NewSizeInfo As New MemorySizeInfo()
        Dim lngUnitFactor As Long = UnitID.KB
        Select Case penUnit
            Case UnitID.BestFit
                While True
                    ' Example: 1,572,864 bytes gives 1536 in KB, which is not below 1024, so the
                    ' factor becomes MB and 1.5 ends the loop. TB is the last step whatever the
                    ' size. Sizes under 1024 bytes are still shown in KB, so 512 bytes becomes
                    ' 0.5.
                    Dim NewSize As Decimal = Math.Round(plngBytes / lngUnitFactor, 2)
                    If lngUnitFactor = UnitID.TB OrElse _
                        NewSize < 1024 Then
                        Exit While
                    End If
                    lngUnitFactor *= 1024
                End While
                NewSizeInfo.InBytes = plngBytes
                NewSizeInfo.Size = Math.Round(plngBytes / lngUnitFactor, 2)
                NewSizeInfo.Unit = lngUnitFactor
            Case UnitID.KB, UnitID.MB, UnitID.GB, UnitID.TB
                NewSizeInfo.InBytes = plngBytes
                NewSizeInfo.Size = Math.Round(plngBytes / penUnit, 2)
                NewSizeInfo.Unit = penUnit
            Case Else
                ' BestFit and the four units are handled above, so only values outside the enum's
                ' members reach this.
                Throw New Exception("Unknown Unit [" & penUnit & "]")
        End Select
        Return NewSizeInfo
    End Function

    Public Property InBytes() As Long
        Get
            Return mlngInBytes
        End Get
        Private Set(ByVal Value As Long)
            mlngInBytes = Value
        End Set
    End Property
    Private mlngInBytes As Long

    Public Property Size() As Decimal
        Get
            Return mdecSize
        End Get
        Private Set(ByVal Value As Decimal)
            mdecSize = Value
        End Set
    End Property
    Private mdecSize As Decimal

    Public Property Unit() As UnitID
        Get
            Return menUnit
        End Get
        Private Set(ByVal Value As UnitID)
            menUnit = Value
        End Set
    End Property
    Private menUnit As UnitID

    Public Overrides Function ToString() As String
        Return mdecSize.ToString("#,##0.00") & " " & menUnit.ToString()
    End Function

End Class
End Namespace
