' Computes a CRC-32 over the characters of a string using a 256-entry lookup table and returns it
' as a hex string. The table and its initialized flag are module state, so MakeCrc32 builds the
' table on first use and later calls reuse it.
Option Strict On
Option Explicit On

Namespace KeyGeneration
Public Module Crc32
    Private _crc32Initialized As Boolean
    Private _crc32Lookup As Int32()

    Public Function MakeChecksum_Crc32(text As String) As String
        ' Hex yields uppercase digits without leading zeros.
        Return Hex(MakeCrc32(text))
    End Function

    Public Sub CRC32_Init()
        Dim i As Int32

        If (_crc32Initialized = True) Then Return
        _crc32Lookup = New Int32(255) {}
        For i = 0 To 255


            Dim crc As Int32 = i
            Dim c2 As Int32 = 0


            While (c2 < 8)
                If (crc And &H1) <> 0 Then
                    ' The mask and the integer division by 2 act as a logical right shift on the
                    ' signed Int32, so the sign bit is not carried in.
                    crc = ((crc And &HFFFFFFFE) \ 2) And &H7FFFFFFF Xor &HEDB88320
                Else
                    crc = ((crc And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                End If

                c2 += 1
            End While

            _crc32Lookup(i) = crc

        Next i

        _crc32Initialized = True


    End Sub

    ''' <summary>
    ''' For each character, the low byte of nResult XOR the character's Asc code picks a table
    ''' entry, which is XORed with nResult shifted right by 8. Because of ByRef, the caller must
    ''' pass a variable.
    ''' </summary>
    Public Function MakeCrc32(ByRef strText As String, Optional ByVal nResult As Int32 = &HFFFFFFFF) As Int32
        Dim i As Int32

        If (_crc32Initialized = False) Then CRC32_Init()

        If (Not strText Is Nothing) Then
            If (strText.Length > 0) Then
                For i = 0 To strText.Length - 1
                    nResult = (((nResult And &HFFFFFF00I) \ &H100) And &HFFFFFFI) Xor _crc32Lookup(((nResult And &HFF) Xor Asc(strText.Substring(i, 1))))
                Next
            End If
        End If

        ' Final inversion of the result. With Nothing or empty text the loop is skipped, and the
        ' default start value gives 0, shown by Hex as "0".
        Return Not nResult
    End Function
End Module
End Namespace
