''' <summary>
''' Trims the input and swaps two pairs of characters by code point, with the two functions applying
''' the same pairs in opposite directions; the input must not be Nothing.
''' </summary>
Public Module yk
    Public Function ConvertCharPersianToArabic(ByVal Input As String) As String
        'ي
        Return Input.Trim.Replace(Convert.ToChar(1740), Convert.ToChar(1610)).Replace(Convert.ToChar(1705), Convert.ToChar(1603))
    End Function
    Public Function ConvertCharArabicToPersian(ByVal Input As String) As String
        Return Input.Trim.Replace(Convert.ToChar(1610), Convert.ToChar(1740)).Replace(Convert.ToChar(1603), Convert.ToChar(1705))
    End Function


End Module
