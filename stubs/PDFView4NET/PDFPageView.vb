' Stand-in for O2S.Components.PDFView4NET.PDFPageView (PDF viewer control): shows the current page of its
' document as a blank white page of the page's size at the current zoom, lets the user scroll, pan and move or
' resize annotations, and maps mouse points to page points (PDF units, y up). No page content is rendered.
Imports O2S.Components.PDFView4NET.Annotations

Namespace O2S.Components.PDFView4NET

    Public Enum PDFZoomMode
        Custom = 0
        FitWidth = 1
        FitHeight = 2
        FitPage = 3
        FitToWidth
        FitToHeight
        FitToPage
        FitBoth
        Fit
        FitAvailSpace
        PageWidth
        zmFitVisible
        zmFitWidth
        RealSize
    End Enum

    Public Enum UserInteractiveWorkMode
        None = 0
        [Default] = 1
        Pan = 2
        [Select] = 3
        PanAndScan
        HandTool
        ScrollAndSelect
        PanAndSelect
        Zoom
        ZoomRectangle
        ZoomSelect
    End Enum

    Public Enum PDFPageDisplayLayout
        OneColumn
        [Single]
        SinglePageContinuous
    End Enum

    Public Enum PDFRenderingProgressDisplayMode
        None
        DottedBorder
        AtCenter
    End Enum

    Public Class AfterAnnotationMoveEventArgs
        Inherits EventArgs
        Public Sub New(annotation As PDFAnnotation)
            Me.Annotation = annotation
        End Sub
        Public ReadOnly Property Annotation As PDFAnnotation
    End Class

    Public Class AfterAnnotationResizeEventArgs
        Inherits EventArgs
        Public Sub New(annotation As PDFAnnotation)
            Me.Annotation = annotation
        End Sub
        Public ReadOnly Property Annotation As PDFAnnotation
    End Class

    Public Delegate Sub AfterAnnotationMoveEventHandler(sender As Object, e As AfterAnnotationMoveEventArgs)
    Public Delegate Sub AfterAnnotationResizeEventHandler(sender As Object, e As AfterAnnotationResizeEventArgs)

    ''' <summary>Only declared by the program (a field type).</summary>
    Public Class PageClickEventArgs
        Inherits EventArgs
    End Class

    Public Class PDFPageView
        Inherits ScrollableControl
        Private Const PageGap As Integer = 4
        Private Const PixelsPerPoint As Double = 96.0 / 72.0
        Private _document As PDFDocument
        Private _pageNumber As Integer
        Private _zoom As Double = 100
        Private _zoomMode As PDFZoomMode = PDFZoomMode.Custom
        Private _drag As PDFAnnotation, _resizing As Boolean, _dragStart As Point, _dragRect As PDFRectangle
        Private _panFrom As Point, _panning As Boolean

        Public Event ZoomChanged As EventHandler
        Public Event ZoomModeChanged As EventHandler
        Public Event AfterAnnotationMove As AfterAnnotationMoveEventHandler
        Public Event AfterAnnotationResize As AfterAnnotationResizeEventHandler

        Public Sub New()
            SetStyle(ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.ControlDark
            AutoScroll = True
        End Sub

        ''' <summary>
        ''' Of the settings below, only WorkMode, ShowAnnotations and PageBorderColor are read in
        ''' this stub; the rest are only stored and change nothing. PageDisplayLayout is among them,
        ''' so a continuous layout still shows just the current page here, unlike the real viewer,
        ''' which applies these settings when it lays out and renders pages.
        ''' </summary>
        Public Property WorkMode As UserInteractiveWorkMode
        Public Property PageDisplayLayout As PDFPageDisplayLayout
        Public Property RenderingProgressDisplay As PDFRenderingProgressDisplayMode
        Public Property RenderPageOnZoomOut As Boolean
        Public Property ShowAnnotations As Boolean = True
        Public Property DownscaleLargeImages As Boolean
        Public Property EnableRepeatedKeys As Boolean
        Public Property SubstituteFonts As Boolean
        Public Property DefaultEllipseAnnotationBorderWidth As Double
        Public Property DefaultInkAnnotationWidth As Double
        Public Property DefaultRectangleAnnotationBorderWidth As Double
        Public Property RenderingProgressColor As Color
        Public Property RequiredFormFieldHighlightColor As Color
        Public Property ActivePageBorderColor As Color = Color.Black
        Public Property PageBorderColor As Color = Color.Black
        Public Property MouseWheelScrollDelta As Integer

        Public Property Document As PDFDocument
            Get
                Return _document
            End Get
            Set(value As PDFDocument)
                If _document IsNot Nothing Then RemoveHandler _document.Changed, AddressOf OnDocumentChanged
                _document = value
                If _document IsNot Nothing Then AddHandler _document.Changed, AddressOf OnDocumentChanged
                UpdateLayout()
            End Set
        End Property

        ''' <summary>The page shown, 0-based.</summary>
        Public Property PageNumber As Integer
            Get
                Return _pageNumber
            End Get
            Set(value As Integer)
                _pageNumber = value
                UpdateLayout()
            End Set
        End Property

        ''' <summary>Zoom in percent; setting it leaves the fit modes.</summary>
        Public Property Zoom As Double
            Get
                Return _zoom
            End Get
            Set(value As Double)
                If _zoomMode <> PDFZoomMode.Custom AndAlso _zoomMode <> PDFZoomMode.RealSize Then
                    _zoomMode = PDFZoomMode.Custom
                    RaiseEvent ZoomModeChanged(Me, EventArgs.Empty)
                End If
                SetZoom(value)
            End Set
        End Property

        Public Property ZoomMode As PDFZoomMode
            Get
                Return _zoomMode
            End Get
            Set(value As PDFZoomMode)
                If value = _zoomMode Then Return
                _zoomMode = value
                RaiseEvent ZoomModeChanged(Me, EventArgs.Empty)
                UpdateLayout()
            End Set
        End Property

        ''' <summary>Like AutoScrollPosition: read as negative offsets, set as positive ones.</summary>
        Public Property ScrollPosition As Point
            Get
                Return AutoScrollPosition
            End Get
            Set(value As Point)
                AutoScrollPosition = value
                Invalidate()
            End Set
        End Property

        Private Sub SetZoom(value As Double)
            value = Math.Max(1, Math.Min(6400, value))
            If value = _zoom Then Return
            _zoom = value
            UpdateScroll()
            RaiseEvent ZoomChanged(Me, EventArgs.Empty)
        End Sub

        Private Sub OnDocumentChanged(sender As Object, e As EventArgs)
            UpdateLayout()
        End Sub

        Private Function CurrentPage() As PDFPage
            If _document Is Nothing OrElse _document.Pages.Count = 0 Then Return Nothing
            Return _document.Pages(Math.Max(0, Math.Min(_pageNumber, _document.Pages.Count - 1)))
        End Function

        ''' <summary>Page size in points as shown (turned by the page rotation).</summary>
        Private Function ShownSize() As SizeF
            Dim p = CurrentPage()
            If p Is Nothing Then Return SizeF.Empty
            If p.Rotation = PDFPageRotation.Rotate90 OrElse p.Rotation = PDFPageRotation.Rotate270 Then Return New SizeF(CSng(p.Height), CSng(p.Width))
            Return New SizeF(CSng(p.Width), CSng(p.Height))
        End Function

        Private ReadOnly Property PixelScale As Double
            Get
                Return _zoom / 100 * PixelsPerPoint
            End Get
        End Property

        ''' <summary>Recomputes a fitted zoom and the scroll range, and repaints.</summary>
        Private Sub UpdateLayout()
            Dim s = ShownSize()
            If s.Width > 0 AndAlso s.Height > 0 Then
                Dim fw = (ClientSize.Width - 2 * PageGap) / (s.Width * PixelsPerPoint) * 100
                Dim fh = (ClientSize.Height - 2 * PageGap) / (s.Height * PixelsPerPoint) * 100
                Select Case _zoomMode
                    Case PDFZoomMode.FitWidth, PDFZoomMode.FitToWidth, PDFZoomMode.PageWidth, PDFZoomMode.zmFitWidth
                        SetZoom(fw)
                    Case PDFZoomMode.FitHeight, PDFZoomMode.FitToHeight
                        SetZoom(fh)
                    Case PDFZoomMode.FitPage, PDFZoomMode.FitToPage, PDFZoomMode.FitBoth, PDFZoomMode.Fit, PDFZoomMode.FitAvailSpace, PDFZoomMode.zmFitVisible
                        SetZoom(Math.Min(fw, fh))
                    Case PDFZoomMode.RealSize
                        SetZoom(100)
                End Select
            End If
            UpdateScroll()
        End Sub

        Private Sub UpdateScroll()
            Dim s = ShownSize()
            AutoScrollMinSize = If(s.IsEmpty, Size.Empty, New Size(CInt(s.Width * PixelScale) + 2 * PageGap, CInt(s.Height * PixelScale) + 2 * PageGap))
            Invalidate()
        End Sub

        ''' <summary>The page's rectangle in client pixels.</summary>
        Private Function PageBounds() As RectangleF
            Dim s = ShownSize()
            Dim w = CSng(s.Width * PixelScale), h = CSng(s.Height * PixelScale)
            Dim x = Math.Max(PageGap, (ClientSize.Width - w) / 2) + AutoScrollPosition.X
            Dim y = Math.Max(PageGap, (ClientSize.Height - h) / 2) + AutoScrollPosition.Y
            Return New RectangleF(CSng(x), CSng(y), w, h)
        End Function

        ''' <summary>Maps a point of this control to a point of the page in PDF units (y up).</summary>
        Public Function ConvertScreenPointToPDFPoint(point As Point) As PointF
            Dim b = PageBounds()
            Return New PointF(CSng((point.X - b.X) / PixelScale), ShownSize().Height - CSng((point.Y - b.Y) / PixelScale))
        End Function

        Public Function ToPDFPointF(point As Point) As PointF
            Return ConvertScreenPointToPDFPoint(point)
        End Function

        Private Function ToClient(r As PDFRectangle) As RectangleF
            Dim b = PageBounds()
            Return New RectangleF(CSng(b.X + r.LLX * PixelScale), CSng(b.Y + (ShownSize().Height - r.URY) * PixelScale), CSng(r.Width * PixelScale), CSng(r.Height * PixelScale))
        End Function

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            UpdateLayout()
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim page = CurrentPage()
            If page Is Nothing Then Return
            Dim b = PageBounds()
            e.Graphics.FillRectangle(Brushes.White, b)
            Using p As New Pen(PageBorderColor)
                e.Graphics.DrawRectangle(p, b.X, b.Y, b.Width, b.Height)
            End Using
            If ShowAnnotations Then
                For Each a In page.Annotations
                    a.Paint(e.Graphics, ToClient(a.PDFRectangle))
                Next
            End If
        End Sub

        Private ReadOnly Property EditsAnnotations As Boolean
            Get
                Select Case WorkMode
                    Case UserInteractiveWorkMode.Default, UserInteractiveWorkMode.Select, UserInteractiveWorkMode.ScrollAndSelect, UserInteractiveWorkMode.PanAndSelect
                        Return ShowAnnotations
                End Select
                Return False
            End Get
        End Property

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button = MouseButtons.Left Then
                Dim page = CurrentPage()
                If EditsAnnotations AndAlso page IsNot Nothing Then
                    For i = page.Annotations.Count - 1 To 0 Step -1
                        Dim r = ToClient(page.Annotations(i).PDFRectangle)
                        r.Inflate(3, 3)
                        If r.Contains(e.Location) Then
                            _drag = page.Annotations(i) : _dragRect = _drag.PDFRectangle : _dragStart = e.Location
                            _resizing = e.X > r.Right - 10 AndAlso e.Y > r.Bottom - 10
                            Exit For
                        End If
                    Next
                End If
                Select Case WorkMode
                    Case UserInteractiveWorkMode.Pan, UserInteractiveWorkMode.PanAndScan, UserInteractiveWorkMode.HandTool, UserInteractiveWorkMode.PanAndSelect
                        If _drag Is Nothing Then _panning = True : _panFrom = e.Location
                End Select
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _drag IsNot Nothing Then
                Dim dx = (e.X - _dragStart.X) / PixelScale, dy = -(e.Y - _dragStart.Y) / PixelScale
                Dim r = _dragRect
                If _resizing Then
                    _drag.PDFRectangle = New PDFRectangle(r.LLX, Math.Min(r.LLY + dy, r.URY - 1), Math.Max(r.URX + dx, r.LLX + 1), r.URY)
                Else
                    _drag.PDFRectangle = New PDFRectangle(r.LLX + dx, r.LLY + dy, r.URX + dx, r.URY + dy)
                End If
            ElseIf _panning Then
                AutoScrollPosition = New Point(-AutoScrollPosition.X - (e.X - _panFrom.X), -AutoScrollPosition.Y - (e.Y - _panFrom.Y))
                _panFrom = e.Location
                Invalidate()
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim a = _drag
            _drag = Nothing : _panning = False
            If a IsNot Nothing AndAlso a.PDFRectangle IsNot _dragRect Then
                If _resizing Then
                    RaiseEvent AfterAnnotationResize(Me, New AfterAnnotationResizeEventArgs(a))
                Else
                    RaiseEvent AfterAnnotationMove(Me, New AfterAnnotationMoveEventArgs(a))
                End If
            End If
            MyBase.OnMouseUp(e)
        End Sub
    End Class
End Namespace
