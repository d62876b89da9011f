' Stand-in for Atalasoft DotImage (Atalasoft.Imaging): the image, its palette and the event types
' that Goblen Designer uses. Pixels are kept as rows of bytes, 4-byte aligned as in a bitmap.
Imports System.Runtime.InteropServices
Imports SixLabors.ImageSharp.PixelFormats

Namespace Atalasoft.Imaging

    ''' <summary>
    ''' Only two formats exist in this stub, while Atalasoft's PixelFormat also names others, such
    ''' as 1, 4 and 32 bpp.
    ''' </summary>
    Public Enum PixelFormat
        Format8bppIndexed
        Format24bppRgb
    End Enum

    Public Class Palette
        Private ReadOnly _entries As Color()

        Friend Sub New(entries As Color())
            _entries = entries
        End Sub

        Public ReadOnly Property Colors As Integer
            Get
                Return _entries.Length
            End Get
        End Property

        Public Function GetEntry(index As Integer) As Color
            Return _entries(index)
        End Function

        Public Sub SetEntry(index As Integer, value As Color)
            _entries(index) = Color.FromArgb(255, value)
        End Sub

        Friend Function Copy() As Palette
            Return New Palette(CType(_entries.Clone(), Color()))
        End Function
    End Class

    Public Class AtalaImage
        Private ReadOnly _data As Byte()
        Private ReadOnly _pin As GCHandle

        Public ReadOnly Property Width As Integer
        Public ReadOnly Property Height As Integer
        Public ReadOnly Property PixelFormat As PixelFormat
        Public ReadOnly Property RowStride As Integer
        ''' <summary>Nothing for 24 bpp images.</summary>
        Public ReadOnly Property Palette As Palette

        Friend Sub New(width As Integer, height As Integer, format As PixelFormat, palette As Palette)
            Me.Width = width
            Me.Height = height
            Me.PixelFormat = format
            Me.Palette = palette
            RowStride = ((width * If(format = PixelFormat.Format8bppIndexed, 8, 24) + 31) \ 32) * 4
            _data = New Byte(RowStride * height - 1) {}
            _pin = GCHandle.Alloc(_data, GCHandleType.Pinned)
        End Sub

        ''' <summary>
        ''' This stub has no Dispose, unlike Atalasoft's AtalaImage, which is IDisposable, so the
        ''' pixel buffer stays pinned until the finalizer runs.
        ''' </summary>
        Protected Overrides Sub Finalize()
            _pin.Free()
            MyBase.Finalize()
        End Sub

        Public ReadOnly Property ColorDepth As Integer
            Get
                Return If(PixelFormat = PixelFormat.Format8bppIndexed, 8, 24)
            End Get
        End Property

        ''' <summary>Address of the first pixel row; rows are RowStride bytes apart, 24 bpp pixels are B, G, R.</summary>
        Public ReadOnly Property ImageData As IntPtr
            Get
                Return _pin.AddrOfPinnedObject()
            End Get
        End Property

        ''' <summary>Number of distinct colours that the pixels show.</summary>
        Public Function CountColors() As Integer
            Dim seen As New HashSet(Of Integer)
            For y = 0 To Height - 1
                For x = 0 To Width - 1
                    seen.Add(GetColor(x, y).ToArgb())
                Next
            Next
            Return seen.Count
        End Function

        Public Function GetPixelIndex(x As Integer, y As Integer) As Integer
            Return _data(y * RowStride + x)
        End Function

        Public Sub SetPixelIndex(x As Integer, y As Integer, index As Integer)
            _data(y * RowStride + x) = CByte(index)
        End Sub

        Friend Function GetColor(x As Integer, y As Integer) As Color
            If PixelFormat = PixelFormat.Format8bppIndexed Then Return Palette.GetEntry(_data(y * RowStride + x))
            Dim i = y * RowStride + x * 3
            Return Color.FromArgb(_data(i + 2), _data(i + 1), _data(i))
        End Function

        Friend Sub SetColor(x As Integer, y As Integer, c As Color)
            Dim i = y * RowStride + x * 3
            _data(i) = c.B
            _data(i + 1) = c.G
            _data(i + 2) = c.R
        End Sub

        Friend Function Clone() As AtalaImage
            Dim copy As New AtalaImage(Width, Height, PixelFormat, Palette?.Copy())
            Buffer.BlockCopy(_data, 0, copy._data, 0, _data.Length)
            Return copy
        End Function

        Friend Function ToImageSharp() As SixLabors.ImageSharp.Image(Of Rgb24)
            Dim img As New SixLabors.ImageSharp.Image(Of Rgb24)(Width, Height)
            For y = 0 To Height - 1
                For x = 0 To Width - 1
                    Dim c = GetColor(x, y)
                    img(x, y) = New Rgb24(c.R, c.G, c.B)
                Next
            Next
            Return img
        End Function

        Friend Shared Function FromImageSharp(img As SixLabors.ImageSharp.Image(Of Rgb24)) As AtalaImage
            Dim result As New AtalaImage(img.Width, img.Height, PixelFormat.Format24bppRgb, Nothing)
            For y = 0 To img.Height - 1
                For x = 0 To img.Width - 1
                    Dim p = img(x, y)
                    result.SetColor(x, y, Color.FromArgb(p.R, p.G, p.B))
                Next
            Next
            Return result
        End Function

        Friend Shared Function FromBitmap(bmp As Bitmap) As AtalaImage
            Dim result As New AtalaImage(bmp.Width, bmp.Height, PixelFormat.Format24bppRgb, Nothing)
            For y = 0 To bmp.Height - 1
                For x = 0 To bmp.Width - 1
                    result.SetColor(x, y, bmp.GetPixel(x, y))
                Next
            Next
            Return result
        End Function

        ''' <summary>
        ''' An 8 bpp copy whose palette holds each colour the pixels show exactly once, in the order
        ''' of first use (of palette index for an indexed image, of scan order otherwise). Nothing
        ''' when there are more than maxColors.
        ''' </summary>
        Friend Function ToExactPalette(maxColors As Integer) As AtalaImage
            Dim order As New List(Of Color)
            Dim indexOf As New Dictionary(Of Integer, Integer)
            If PixelFormat = PixelFormat.Format8bppIndexed Then
                Dim used(Palette.Colors - 1) As Boolean
                For y = 0 To Height - 1
                    For x = 0 To Width - 1
                        used(GetPixelIndex(x, y)) = True
                    Next
                Next
                For i = 0 To used.Length - 1
                    If used(i) AndAlso Not indexOf.ContainsKey(Palette.GetEntry(i).ToArgb()) Then
                        indexOf(Palette.GetEntry(i).ToArgb()) = order.Count
                        order.Add(Palette.GetEntry(i))
                    End If
                Next
            Else
                For y = 0 To Height - 1
                    For x = 0 To Width - 1
                        Dim c = GetColor(x, y)
                        If Not indexOf.ContainsKey(c.ToArgb()) Then
                            If order.Count = maxColors Then Return Nothing
                            indexOf(c.ToArgb()) = order.Count
                            order.Add(c)
                        End If
                    Next
                Next
            End If
            If order.Count > maxColors Then Return Nothing
            Dim result As New AtalaImage(Width, Height, PixelFormat.Format8bppIndexed, New Palette(order.ToArray()))
            For y = 0 To Height - 1
                For x = 0 To Width - 1
                    result._data(y * result.RowStride + x) = CByte(indexOf(GetColor(x, y).ToArgb()))
                Next
            Next
            Return result
        End Function

        Friend Function ToBitmap() As Bitmap
            Dim bmp As New Bitmap(Width, Height, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim bits = bmp.LockBits(New Rectangle(0, 0, Width, Height), System.Drawing.Imaging.ImageLockMode.WriteOnly, System.Drawing.Imaging.PixelFormat.Format24bppRgb)
            Dim row(bits.Stride - 1) As Byte
            For y = 0 To Height - 1
                For x = 0 To Width - 1
                    Dim c = GetColor(x, y)
                    row(x * 3) = c.B
                    row(x * 3 + 1) = c.G
                    row(x * 3 + 2) = c.R
                Next
                Marshal.Copy(row, 0, bits.Scan0 + y * bits.Stride, bits.Stride)
            Next
            bmp.UnlockBits(bits)
            Return bmp
        End Function
    End Class

    Public Class ProgressEventArgs
        Inherits EventArgs

        Public ReadOnly Property Current As Integer
        Public ReadOnly Property Total As Integer

        Friend Sub New(current As Integer, total As Integer)
            Me.Current = current
            Me.Total = total
        End Sub
    End Class

    Public Delegate Sub ProgressEventHandler(sender As Object, e As ProgressEventArgs)

    ''' <summary>
    ''' Empty in this stub, unlike Atalasoft's ImageEventArgs, which carries the image. A
    ''' ProcessCompleted handler therefore gets nothing from the event and must read the viewer's
    ''' Image instead.
    ''' </summary>
    Public Class ImageEventArgs
        Inherits EventArgs
    End Class

    Public Delegate Sub ImageEventHandler(sender As Object, e As ImageEventArgs)

End Namespace
