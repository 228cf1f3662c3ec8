''' <summary>
''' The product ID and the activation key check. No rule for valid activation codes is in the
''' program, and none is made here: CheckKey refuses every code.
''' </summary>
Public Class SecMan

    'Product ID computed from this machine (name, processors, OS); 0 means failure
    Public Function GetSerial() As Long
        Try
            Dim lngHash As Long = 17
            For Each chrX As Char In Environment.MachineName & "|" & Environment.ProcessorCount & "|" & Environment.OSVersion.Platform
                lngHash = (lngHash * 31 + AscW(chrX)) Mod 9999999967L
            Next
            Return lngHash
        Catch ex As Exception
            Return 0
        End Try
    End Function

    'Refuses every code (no valid code is known)
    Public Function CheckKey(ByVal lngCode As Long) As Boolean
        Return False
    End Function

End Class
