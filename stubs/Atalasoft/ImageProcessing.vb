' Stand-in for Atalasoft DotImage (Atalasoft.Imaging.ImageProcessing): the commands that
' Goblen Designer applies through WorkspaceViewer.ApplyCommand. SixLabors.ImageSharp does the
' quantizing, resampling and brightness/contrast work.
Imports SixLabors.ImageSharp
Imports SixLabors.ImageSharp.Processing
Imports SixLabors.ImageSharp.Processing.Processors.Dithering
Imports SixLabors.ImageSharp.Processing.Processors.Quantization

Namespace Atalasoft.Imaging.ImageProcessing

    Public MustInherit Class ImageCommand
        Friend MustOverride Function Apply(image As AtalaImage) As AtalaImage

        ''' <summary>
        ''' An 8 bpp image with at most count colours: the image's own colours when they fit, else
        ''' those of ImageSharp's Wu quantizer, dithered by the given mode and strength (0 … 1).
        ''' </summary>
        Friend Shared Function Quantize(image As AtalaImage, count As Integer, mode As DitheringMode, ditherScale As Single) As AtalaImage
            Dim exact = image.ToExactPalette(count)
            If exact IsNot Nothing Then Return exact
            Dim options As New QuantizerOptions With {.MaxColors = count, .DitherScale = ditherScale, .Dither = Nothing}
            If mode <> DitheringMode.None Then
                options.Dither = CType(GetType(KnownDitherings).GetProperty(mode.ToString()).GetValue(Nothing), IDither)
            End If
            Using img = image.ToImageSharp()
                img.Mutate(Sub(c) c.Quantize(New WuQuantizer(options)))
                Return AtalaImage.FromImageSharp(img).ToExactPalette(256)
            End Using
        End Function
    End Class

    ''' <summary>None, or one of ImageSharp's ditherings (KnownDitherings), by name.</summary>
    Public Enum DitheringMode
        None
        FloydSteinberg
        Atkinson
        Burks
        JarvisJudiceNinke
        Sierra2
        Sierra3
        SierraLite
        StevensonArce
        Stucki
        Bayer2x2
        Bayer4x4
        Bayer8x8
        Ordered3x3
    End Enum

    Public Enum ResampleMethod
        NearestNeighbor
    End Enum

    Public Class ChangePixelFormatCommand
        Inherits ImageCommand

        Private ReadOnly _format As PixelFormat

        Public Sub New(format As PixelFormat)
            _format = format
        End Sub

        Friend Overrides Function Apply(image As AtalaImage) As AtalaImage
            If image.PixelFormat = _format Then Return image.Clone()
            If _format = PixelFormat.Format8bppIndexed Then Return Quantize(image, 256, DitheringMode.None, 0)
            Dim result As New AtalaImage(image.Width, image.Height, PixelFormat.Format24bppRgb, Nothing)
            For y = 0 To image.Height - 1
                For x = 0 To image.Width - 1
                    result.SetColor(x, y, image.GetColor(x, y))
                Next
            Next
            Return result
        End Function
    End Class

    ''' <summary>Resamples the part rect of the image to size; an 8 bpp image stays 8 bpp.</summary>
    Public Class ResampleCommand
        Inherits ImageCommand

        Private ReadOnly _rect As System.Drawing.Rectangle
        Private ReadOnly _size As System.Drawing.Size

        Public Sub New(rect As System.Drawing.Rectangle, size As System.Drawing.Size, method As ResampleMethod)
            _rect = rect
            _size = size
        End Sub

        Friend Overrides Function Apply(image As AtalaImage) As AtalaImage
            Using img = image.ToImageSharp()
                img.Mutate(Sub(c) c.Crop(New SixLabors.ImageSharp.Rectangle(_rect.X, _rect.Y, _rect.Width, _rect.Height)) _
                    .Resize(_size.Width, _size.Height, KnownResamplers.NearestNeighbor))
                Dim result = AtalaImage.FromImageSharp(img)
                If image.PixelFormat = PixelFormat.Format8bppIndexed Then Return Quantize(result, 256, DitheringMode.None, 0)
                Return result
            End Using
        End Function
    End Class

End Namespace

Namespace Atalasoft.Imaging.ImageProcessing.Effects

    ''' <summary>
    ''' Brings the image to at most count colours. The error (0 … 127) is the share of each pixel's
    ''' quantization error that the dithering spreads to its neighbours, 127 being all of it.
    ''' </summary>
    Public Class ReduceColorsCommand
        Inherits ImageCommand

        Private ReadOnly _count As Integer
        Private ReadOnly _mode As DitheringMode
        Private ReadOnly _error As Integer

        Public Sub New(count As Integer, mode As DitheringMode, [error] As Integer)
            _count = count
            _mode = mode
            _error = [error]
        End Sub

        Friend Overrides Function Apply(image As AtalaImage) As AtalaImage
            Return Quantize(image, _count, _mode, CSng(_error / 127))
        End Function
    End Class

    ''' <summary>Brightness and contrast from -100 to 100, 0 leaving the image as it is; gives 24 bpp.</summary>
    Public Class BrightnessContrastCommand
        Inherits ImageCommand

        Private ReadOnly _brightness As Single
        Private ReadOnly _contrast As Single

        Public Sub New(brightness As Single, contrast As Single)
            _brightness = brightness
            _contrast = contrast
        End Sub

        Friend Overrides Function Apply(image As AtalaImage) As AtalaImage
            Using img = image.ToImageSharp()
                img.Mutate(Sub(c) c.Brightness(1 + _brightness / 100).Contrast(1 + _contrast / 100))
                Return AtalaImage.FromImageSharp(img)
            End Using
        End Function
    End Class

End Namespace
