''' <summary>
''' Help: tab 0 using the program, 1 standard identification, 2 NAD5 and 3 CYTB identification.
''' </summary>
Public Class Window4
End Class
