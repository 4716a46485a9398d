' Computes a table-driven CRC-32 checksum of a stream: the constructor fills a 256-entry lookup
' table, and GetCrc32 folds each byte from the stream's current position to its end through that
' table.
Option Strict On
Option Explicit On 

Public Class CRC32
    Private crc32Table() As Int32
	Const BUFFER_SIZE As Int32 = 1024
	Public Function GetCrc32(ByRef stream As System.IO.Stream) As Int32
        Dim crc32Result As Int32 = &HFFFFFFFF
        Dim buffer(BUFFER_SIZE) As Byte
        Dim readSize As Int32 = BUFFER_SIZE
        ' An empty stream skips the loop, so the result is Not of all ones, which is zero.
        Dim count As Int32 = stream.Read(buffer, 0, readSize)
        Dim i As Int32
        Dim iLookup As Int32
        Do While (count > 0)
            For i = 0 To count - 1
                iLookup = (crc32Result And &HFF) Xor buffer(i)
                ' Emulates an unsigned right shift by 8 on a signed Int32; the mask clears sign
                ' bits the division keeps.
                crc32Result = ((crc32Result And &HFFFFFF00) \ &H100) And &HFFFFFF
                crc32Result = crc32Result Xor crc32Table(iLookup)
            Next i
            count = stream.Read(buffer, 0, readSize)
        Loop
        ' Final inversion, matching the all-ones start value.
        Return Not (crc32Result)
    End Function

    Public Sub New()
        ' This is the official polynomial used by CRC32 in PKZip.
        ' Often the polynomial is shown reversed (04C11DB7).
        Dim dwPolynomial As Int32 = &HEDB88320
        Dim i, j As Int32

        crc32Table = New Int32(256) {}
        Dim dwCrc As Int32

        For i = 0 To 255
            dwCrc = i
            For j = 8 To 1 Step -1
                If (dwCrc And 1) <> 0 Then
                    ' The same unsigned shift, here by one bit.
                    dwCrc = ((dwCrc And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                    dwCrc = dwCrc Xor dwPolynomial
                Else
                    dwCrc = ((dwCrc And &HFFFFFFFE) \ 2) And &H7FFFFFFF
                End If
            Next j
            crc32Table(i) = dwCrc
        Next i
    End Sub
End Class
