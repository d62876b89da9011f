''' <summary>Test pictures: vertical stripes of the given colours, saved in the temp folder.</summary>
Public Module Imagini
    ''' <summary>
    ''' Four fixed colours; in a 40-wide image each one gets 10 columns.
    ''' </summary>
    Public ReadOnly Patru As Color() = {Color.FromArgb(200, 30, 40), Color.FromArgb(20, 160, 60), Color.FromArgb(30, 40, 190), Color.FromArgb(250, 240, 90)}

    Public Function Dungi(latime As Integer, inaltime As Integer, culori As Color(), Optional format As Imaging.ImageFormat = Nothing) As String
        format = If(format, Imaging.ImageFormat.Bmp)
        ' ImageFormat.ToString gives "Bmp" or "Jpeg", which are lowered and mapped so that files
        ' end in .bmp or .jpg.
        Dim cale = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & "." & format.ToString().ToLower().Replace("jpeg", "jpg"))
        Using bmp As New Bitmap(latime, inaltime)
            For x = 0 To latime - 1
                For y = 0 To inaltime - 1
                    ' Column x takes colour x * n \ width; for example, 123 columns with 41
                    ' colours give x \ 3.
                    bmp.SetPixel(x, y, culori(x * culori.Length \ latime))
                Next
            Next
            bmp.Save(cale, format)
        End Using
        Return cale
    End Function
End Module
