''' <summary>
''' Holds path and file-name strings, a variation count, a size-and-extension record and one native
''' function declaration.
''' </summary>
Class ClsFileFolder
    Public Path, FileName As String
    Structure TypeSizeFormat
        Public SizeW, SizeH As Integer
        Public Prefix, Extension As String
    End Structure

    Public VariationNum As Integer
    ''' <summary>
    ''' Both arguments go to the native function by value as 32-bit Integers.
    ''' </summary>
    Declare Function ImageRes Lib "shared3.dll" (ByVal hWnd As Integer, ByVal pStruct As Integer) As Integer
End Class
