' Stand-in for Atalasoft DotImage (Atalasoft.Imaging.WinControls): the viewer control on frmMain.
' It shows the current image at its zoom, applies commands to it and keeps the undo list.
Imports System.IO
Imports System.Windows.Forms
Imports Atalasoft.Imaging.Codec
Imports Atalasoft.Imaging.ColorManagement
Imports Atalasoft.Imaging.ImageProcessing
Imports SixLabors.ImageSharp.PixelFormats

Namespace Atalasoft.Imaging.WinControls

    Public Enum AntialiasDisplayMode
        Never
        Always
    End Enum

    Public Enum MouseToolType
        MouseDefault
        Edit
    End Enum

    ''' <summary>
    ''' Its settings are only stored, because this stub never draws a magnifier.
    ''' </summary>
    Public Class Magnifier
        Public Property BackColor As Color
        Public Property BorderColor As Color
        Public Property Size As Size
        Public Property Zoom As Double
    End Class

    Public Class ImageCollection
        Private ReadOnly _viewer As WorkspaceViewer
        Private ReadOnly _images As New List(Of AtalaImage)
        Private _current As Integer = -1

        Friend Sub New(viewer As WorkspaceViewer)
            _viewer = viewer
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _images.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As AtalaImage
            Get
                Return _images(index)
            End Get
        End Property

        Public Property Current As AtalaImage
            Get
                Return If(_current < 0, Nothing, _images(_current))
            End Get
            Set(value As AtalaImage)
                _current = _images.IndexOf(value)
                _viewer.ImageChanged()
            End Set
        End Property

        ''' <summary>Puts image in the place of the current one, or adds it when there is none.</summary>
        Public Sub Replace(image As AtalaImage)
            If _current < 0 Then
                _images.Add(image)
                _current = 0
            Else
                _images(_current) = image
            End If
            _viewer.ImageChanged()
        End Sub
    End Class

    Public Class UndoEntry
        Public ReadOnly Property Description As String
        Friend Property Image As AtalaImage

        Friend Sub New(description As String, image As AtalaImage)
            Me.Description = description
            Me.Image = image
        End Sub
    End Class

    ''' <summary>
    ''' The undo list, newest entry first: entries 0 … NumRedos-1 have been undone and can be
    ''' redone, the rest can be undone. Each entry keeps the image of the other side of its step.
    ''' </summary>
    Public Class UndoCollection
        Private ReadOnly _viewer As WorkspaceViewer
        Private ReadOnly _items As New List(Of UndoEntry)
        Private _redos As Integer

        Friend Sub New(viewer As WorkspaceViewer)
            _viewer = viewer
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Public ReadOnly Property NumRedos As Integer
            Get
                Return _redos
            End Get
        End Property

        Public ReadOnly Property NumUndos As Integer
            Get
                Return _items.Count - _redos
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As UndoEntry
            Get
                Return _items(index)
            End Get
        End Property

        ''' <summary>
        ''' Starts a step named description from the image as it is now (the stand-in always keeps
        ''' it); the steps that were undone can no longer be redone.
        ''' </summary>
        Public Sub Add(description As String, keepImage As Boolean)
            _items.RemoveRange(0, _redos)
            _redos = 0
            _items.Insert(0, New UndoEntry(description, _viewer.Image.Clone()))
            If _viewer.UndoLevels > 0 AndAlso _items.Count > _viewer.UndoLevels Then _items.RemoveAt(_items.Count - 1)
        End Sub

        Public Sub Undo()
            Swap(_items(_redos))
            _redos += 1
        End Sub

        Public Sub Redo()
            _redos -= 1
            Swap(_items(_redos))
        End Sub

        Friend Sub Clear()
            _items.Clear()
            _redos = 0
        End Sub

        Private Sub Swap(entry As UndoEntry)
            Dim shown = _viewer.Image
            _viewer.Images.Replace(entry.Image)
            entry.Image = shown
            _viewer.Completed()
        End Sub
    End Class

    Public Class WorkspaceViewer
        Inherits ScrollableControl

        Public Event Progress As ProgressEventHandler
        Public Event ProcessCompleted As ImageEventHandler
        ''' <summary>The image pixel under the mouse, in e.X and e.Y.</summary>
        Public Event MouseMovePixel As MouseEventHandler

        Private _display As Bitmap
        Private _zoom As Double = 1
        Private _mouseTool As MouseToolType

        Public Sub New()
            Images = New ImageCollection(Me)
            Undos = New UndoCollection(Me)
            Magnifier = New Magnifier
            DoubleBuffered = True
            AutoScroll = True
        End Sub

        Public ReadOnly Property Images As ImageCollection
        Public ReadOnly Property Undos As UndoCollection
        Public ReadOnly Property Magnifier As Magnifier
        Public Property UndoLevels As Integer
        ''' <summary>Commands run synchronously here whatever the value.</summary>
        Public Property Asynchronous As Boolean
        Public Property DisplayProfile As ColorProfile
        Public Property OutputProfile As ColorProfile
        ''' <summary>
        ''' ScrollPosition and ScrollSize only hold what is set and do not move the view, unlike the
        ''' real viewer. Scrolling here comes from the control's own AutoScrollPosition.
        ''' </summary>
        Public Property ScrollPosition As Point
        Public Property ScrollSize As Size
        Public Property Selection As Object
        ''' <summary>
        ''' Stored only: setting it neither zooms nor selects anything in this stub.
        ''' </summary>
        Public Property ZoomRectangle As Rectangle
        Public Property Centered As Boolean
        Public Property AntialiasDisplay As AntialiasDisplayMode

        Public ReadOnly Property Image As AtalaImage
            Get
                Return Images.Current
            End Get
        End Property

        Public Property Zoom As Double
            Get
                Return _zoom
            End Get
            Set(value As Double)
                _zoom = value
                ImageChanged()
            End Set
        End Property

        Public Property MouseTool As MouseToolType
            Get
                Return _mouseTool
            End Get
            Set(value As MouseToolType)
                _mouseTool = value
                Cursor = If(value = MouseToolType.Edit, Cursors.Cross, Cursors.Default)
            End Set
        End Property

        ''' <summary>Opens any format that ImageSharp or System.Drawing reads, as a 24 bpp image.</summary>
        Public Sub Open(fileName As String)
            Dim img As AtalaImage
            Try
                Using loaded = SixLabors.ImageSharp.Image.Load(Of Rgb24)(fileName)
                    img = AtalaImage.FromImageSharp(loaded)
                End Using
            Catch ex As SixLabors.ImageSharp.UnknownImageFormatException
                Using bmp As New Bitmap(fileName)
                    img = AtalaImage.FromBitmap(bmp)
                End Using
            End Try
            Undos.Clear()
            Images.Replace(img)
        End Sub

        ''' <summary>
        ''' Takes only this stub's BmpEncoder, whereas DotImage's Save takes any ImageEncoder.
        ''' </summary>
        Public Sub Save(fileName As String, encoder As BmpEncoder)
            Using stream = File.Create(fileName)
                encoder.Save(stream, Image)
            End Using
        End Sub

        Public Sub ApplyCommand(command As ImageCommand)
            ApplyCommand(command, Nothing)
        End Sub

        ''' <summary>Applies command to the image; with undoText it becomes a step of the undo list.</summary>
        Public Sub ApplyCommand(command As ImageCommand, undoText As String)
            ' Progress is raised only at 0 and at 100, around a synchronous Apply, unlike
            ' DotImage, which reports progress while a command runs. A progress bar therefore
            ' jumps straight from empty to full.
            RaiseEvent Progress(Me, New ProgressEventArgs(0, 100))
            Dim result = command.Apply(Image)
            If undoText IsNot Nothing Then Undos.Add(undoText, True)
            Images.Replace(result)
            RaiseEvent Progress(Me, New ProgressEventArgs(100, 100))
            Completed()
        End Sub

        Friend Sub Completed()
            RaiseEvent ProcessCompleted(Me, New ImageEventArgs())
        End Sub

        ''' <summary>Drops the shown copy, so that changes made to the image in place are seen.</summary>
        Public Overrides Sub Refresh()
            ImageChanged()
            MyBase.Refresh()
        End Sub

        Friend Sub ImageChanged()
            _display?.Dispose()
            _display = Nothing
            If Image IsNot Nothing Then AutoScrollMinSize = New Size(CInt(Image.Width * _zoom), CInt(Image.Height * _zoom))
            Invalidate()
        End Sub

        Private Function Origin() As PointF
            Dim x As Single = AutoScrollPosition.X, y As Single = AutoScrollPosition.Y
            If Centered Then
                x += CSng(Math.Max(0, (ClientSize.Width - Image.Width * _zoom) / 2))
                y += CSng(Math.Max(0, (ClientSize.Height - Image.Height * _zoom) / 2))
            End If
            Return New PointF(x, y)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Image Is Nothing Then Return
            If _display Is Nothing Then _display = Image.ToBitmap()
            If AntialiasDisplay = AntialiasDisplayMode.Never Then
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.NearestNeighbor
                e.Graphics.PixelOffsetMode = Drawing2D.PixelOffsetMode.Half
            Else
                e.Graphics.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            End If
            Dim o = Origin()
            e.Graphics.DrawImage(_display, o.X, o.Y, CSng(Image.Width * _zoom), CSng(Image.Height * _zoom))
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If Image Is Nothing Then Return
            Dim o = Origin()
            Dim x = CInt(Math.Floor((e.X - o.X) / _zoom)), y = CInt(Math.Floor((e.Y - o.Y) / _zoom))
            If x >= 0 AndAlso y >= 0 AndAlso x < Image.Width AndAlso y < Image.Height Then
                RaiseEvent MouseMovePixel(Me, New MouseEventArgs(e.Button, e.Clicks, x, y, e.Delta))
            End If
        End Sub
    End Class

End Namespace
