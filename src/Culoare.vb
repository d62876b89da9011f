''' <summary>
''' A thread colour of a palette: its name, the supplier's code and its red, green and blue.
''' </summary>
Public Class Culoare
    Public Name As String
    Public Cod As String
    Public Red As Byte
    Public Green As Byte
    Public Blue As Byte
End Class
