' Unpacks a two-byte 1-5-5-5 colour into a Color by pulling bit fields out of each byte with
' GetBits. Separately, renders integers as fixed-width binary strings, most significant bit first.
Imports System.Drawing
Namespace FR
    Friend NotInheritable Class Utilities
        Friend Shared Function GetBits(ByVal b As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            ' Shifts bind tighter than And, so this is (b shifted right) masked to count bits. The
            ' offset wraps to 0–7. Example: &HB4 with offset 2 and count 5 gives 45 And 31 = 13.
            Return b >> (offset And 7) And ((1 << count) - 1)
        End Function
        Friend Shared Function GetColorFrom2Bytes(ByVal one As Byte, ByVal two As Byte) As Color
            Dim r As Integer = GetBits(one, 2, 5) << 3
            ' Green is split across both bytes: its top two bits are one's low bits, the next
            ' three are two's high bits. Bit 7 of one becomes alpha, 0 or 255.
            Dim g As Integer = (GetBits(one, 0, 2) << 6) + (GetBits(two, 5, 3) << 3)
            Dim b As Integer = GetBits(two, 0, 5) << 3
            Dim a As Integer = GetBits(one, 7, 1) * &HFF
            Return Color.FromArgb(a, r, g, b)
        End Function

        Friend Shared Function GetIntBinaryString(ByVal n As Integer) As String
            Dim c As Char() = New Char(31) {}
            For i As Integer = 31 To 0 Step -1
                If (n And (1 << i)) <> 0 Then
                    ' Index 31 - i puts bit 31 at position 0.
                    c(31 - i) = "1"c
                Else
                    c(31 - i) = "0"c
                End If
            Next
            Return New String(c)
        End Function

        Friend Shared Function GetInt16BinaryString(ByVal n As Short) As String
            Dim c As Char() = New Char(15) {}
            For i As Integer = 15 To 0 Step -1
                If (n And (1 << i)) <> 0 Then
                    c(15 - i) = "1"c
                Else
                    c(15 - i) = "0"c
                End If
            Next
            Return New String(c)
        End Function

        Private Sub New()

        End Sub
    End Class
End Namespace
