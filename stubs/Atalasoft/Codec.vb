' Stand-in for Atalasoft DotImage (Atalasoft.Imaging.Codec): the BMP encoder that
' WorkspaceViewer.Save takes, and the decoder of the toolkit's own TLA format, which cannot be
' had here and so recognises no stream.
Imports System.IO

Namespace Atalasoft.Imaging.Codec

    Public Class BmpEncoder
        ''' <summary>Writes a 24 bpp BMP, which keeps every colour of the image.</summary>
        Friend Sub Save(stream As Stream, image As AtalaImage)
            Using img = image.ToImageSharp()
                img.Save(stream, New SixLabors.ImageSharp.Formats.Bmp.BmpEncoder With {.BitsPerPixel = SixLabors.ImageSharp.Formats.Bmp.BmpBitsPerPixel.Pixel24})
            End Using
        End Sub
    End Class

    Public Class TlaDecoder
        Public Property Password As String

        Public Function IsValidFormat(stream As Stream) As Boolean
            Return False
        End Function

        Public Function Read(stream As Stream, progress As ProgressEventHandler) As AtalaImage
            Throw New NotSupportedException("TLA")
        End Function
    End Class

End Namespace

' Stand-in for Atalasoft DotImage (Atalasoft.Imaging.ColorManagement): the type of the viewer's
' colour profiles, which Goblen Designer leaves empty.
Namespace Atalasoft.Imaging.ColorManagement

    Public Class ColorProfile
    End Class

End Namespace
