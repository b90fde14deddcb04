Imports System.ComponentModel
Imports System.Drawing.Imaging

''' <summary>
''' A Windows Forms button that paints itself completely. Mouse and focus handlers keep state in
''' fields and call Invalidate. OnPaint then rebuilds the face, image band, image, border and text
''' from that state on every repaint.
''' </summary>
<System.ComponentModel.DefaultProperty("Text")> _
<System.ComponentModel.DefaultEvent("Click")> _
Public Class FxButton
    Inherits System.Windows.Forms.Button

    ''' <summary>
    ''' MyClass.New runs this class's own parameterless constructor, so the default size and
    ''' alignment are set before the control joins the container. Adding it to the container lets
    ''' the container dispose it along with its other components.
    ''' </summary>
    Public Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New()

        'Required for Windows.Forms Class Composition Designer support
        Container.Add(Me)

    End Sub
    Public Sub New()
        ' The 100 x 20 size and centred text are set before InitializeComponent. Values the
        ' designer serialises for a placed instance are applied later and override them.
        MyBase.New()
        Me.Width = 100
        Me.Height = 20
        Me.TextAlign = ContentAlignment.MiddleCenter
        'This call is required by the Component Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public ReadOnly Property _Company() As String
        Get
            Return "www.sample-vendor.example"
        End Get
    End Property
    Public ReadOnly Property _Version() As String
        Get
            Return "1.1.0"
        End Get
    End Property

#Region "Gestione Proprietà"
    ''' <summary>
    ''' The three face colours used in normal state (_ColorA), on hover and press (_ColorB), and in
    ''' the lit phase of blinking (_ColorC). Draw_Colori copies one of them into c1 or c2 on each
    ''' paint.
    ''' </summary>
    Private _ColorA As Color = Color.Silver
    Private _ColorB As Color = Color.LightGray
    Private _ColorC As Color = Color.Orange

    ''' <summary>
    ''' Same three roles as the face colours, but for the band behind the image. Draw_Colori copies
    ''' one of them into i1 or i2.
    ''' </summary>
    Private _ImgColorA As Color = Color.Black
    Private _ImgColorB As Color = Color.DimGray
    Private _ImgColorC As Color = Color.Red
    ''' <summary>
    ''' Thickness of the image band in pixels. It is a width for left and right alignments and a
    ''' height for top and bottom ones, and Disegna_Testo subtracts the same amount from the text
    ''' area.
    ''' </summary>
    Private _ImgWidth As Integer = 25
    Private _ImgDisable As Image
    ''' <summary>
    ''' Set only by OnGotFocus and OnLostFocus. Draw_Border reads it to decide whether to add the
    ''' dotted inner outline.
    ''' </summary>
    Private _Focus As Boolean = False
    ''' <summary>
    ''' Percentage from 0 to 100 that Draw_Colori divides by 100 before passing it to
    ''' TrasformaColore for the second gradient stop.
    ''' </summary>
    Private _Luminance As Integer = 40
    Private _BorderColor As Color = Color.Black
    Private _Shadow As ShadowEnum = ShadowEnum.No
    Private _Curvature As Integer = 3
    Private _GradientMode As GradientModeEnum = GradientModeEnum.Vertical
    ''' <summary>
    ''' Kept in step with _GradientMode only through the Gradient_Mode setter. The initializer
    ''' matches the default Vertical mode so the two agree before the setter is ever called.
    ''' </summary>
    Private _GradientLinearMode As System.Drawing.Drawing2D.LinearGradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
    ''' <summary>
    ''' _timer mirrors the Lampeggiante property. _timerid is the blink phase: 0 shows the normal
    ''' colours and 1 shows the tick colours, and Lampeggiante_Tick flips it.
    ''' </summary>
    Private _timer As Boolean
    Private _timerid As Integer = 0
    Private _lampeggiante As System.Windows.Forms.Timer
#Region "Prop...Color"
    <Category("Appearance"), DefaultValue(GetType(Color), "Black"), Description("The gradient direction used to paint the control.")> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(Color), "Silver"), Description("The gradient direction used to paint the control.")> _
    Public Property Gradient_Color() As Color
        Get
            Return _ColorA
        End Get
        Set(ByVal value As Color)
            _ColorA = value
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(Color), "LightGray"), Description("The gradient direction used to paint the control.")> _
    Public Property Gradient_OverColor() As Color
        Get
            Return _ColorB
        End Get
        Set(ByVal value As Color)
            _ColorB = value
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(Color), "Orange"), Description("The gradient direction used to paint the control.")> _
    Public Property Gradient_TickColor() As Color
        Get
            Return _ColorC
        End Get
        Set(ByVal value As Color)
            _ColorC = value
            Invalidate()
        End Set
    End Property
#End Region

#Region "Prop...Image"
    <Category("Appearance"), DefaultValue(GetType(Color), "Black"), Description("The gradient direction used to paint the control.")> _
    Public Property Image_BackColor() As Color
        Get
            Return _ImgColorA
        End Get
        Set(ByVal value As Color)
            _ImgColorA = value
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(Color), "DimGray"), Description("The gradient direction used to paint the control.")> _
    Public Property Image_OverColor() As Color
        Get
            Return _ImgColorB
        End Get
        Set(ByVal value As Color)
            _ImgColorB = value
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(Color), "Red"), Description("The gradient direction used to paint the control.")> _
    Public Property Image_TickColor() As Color
        Get
            Return _ImgColorC
        End Get
        Set(ByVal value As Color)
            _ImgColorC = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Optional image shown instead of Image while the control is disabled. Draw_Image still greys
    ''' it pixel by pixel like any other image.
    ''' </summary>
    Public Property Image_Disable() As Image
        Get
            Return _ImgDisable
        End Get
        Set(ByVal value As Image)
            _ImgDisable = value
            Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Changing this moves the band edge, the image position and the text area together, because
    ''' Draw_BackImage, Draw_Image and Disegna_Testo all read it on each paint.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(Integer), "25"), Description("The gradient direction used to paint the control.")> _
    Public Property Image_Width() As Integer
        Get
            Return _ImgWidth
        End Get
        Set(ByVal value As Integer)
            _ImgWidth = value
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(Integer), "40"), Description("The gradient direction used to paint the control.")> _
    Public Property Gradient_Luminance() As Integer
        Get
            Return _Luminance
        End Get
        Set(ByVal value As Integer)
            ' Out-of-range input is clamped rather than rejected, and a message box tells the user
            ' so. For example, 150 is stored as 100 and -5 is stored as 0.
            Select Case value
                Case Is < 0
                    _Luminance = 0
                    ' The message says the value must lie between 0 and 100. It appears at design
                    ' time as well as at run time.
                    MsgBox("Il valore deve essere compreso tra 0 e 100")
                Case Is > 100
                    _Luminance = 100
                    MsgBox("Il valore deve essere compreso tra 0 e 100")
                Case Else
                    _Luminance = value
            End Select
            Invalidate()
        End Set
    End Property
    <Category("Appearance"), DefaultValue(GetType(GradientModeEnum), "Vertical"), Description("The gradient direction used to paint the control.")> _
    Public Property Gradient_Mode() As GradientModeEnum
        Get
            Return _GradientMode
        End Get
        Set(ByVal value As GradientModeEnum)
            _GradientMode = value
            ' Each mirror mode shares the linear direction of its plain counterpart. Only
            ' _GradientMode itself records whether the mirror variant was chosen.
            Select Case value
                Case GradientModeEnum.Vertical, GradientModeEnum.Vertical_Mirror
                    _GradientLinearMode = Drawing.Drawing2D.LinearGradientMode.Vertical
                Case GradientModeEnum.Horizontal, GradientModeEnum.Horizontal_Mirror
                    _GradientLinearMode = Drawing.Drawing2D.LinearGradientMode.Horizontal
            End Select
            ' At run time the setter does not repaint. The new direction only shows at the next
            ' repaint caused by the mouse, focus, a resize or a blink tick.
            If Me.DesignMode = True Then Invalidate()
        End Set
    End Property
#End Region

#Region "Prop...Oth"
    <Category("Appearance"), DefaultValue(GetType(Integer), "3"), Description("The radius of the curve used to paint the corners of the control.")> _
    Public Property BorderCurvature() As Integer
        Get
            Return _Curvature
        End Get
        Set(ByVal value As Integer)
            ' The value is half the side of the square in which each corner arc is drawn. A value
            ' of 0 or less makes every path builder use straight lines instead of arcs.
            _Curvature = value
            ' As with Gradient_Mode, only design mode repaints at once. At run time the new radius
            ' appears on the next invalidation.
            If Me.DesignMode = True Then Invalidate()
        End Set
    End Property
#End Region
    ''' <summary>
    ''' Mouse handlers store one of these in s, and Draw_Colori picks colours from it. Enable gives
    ''' the normal or blink colours, MouseOver the hover colours, and Click the same hover colours
    ''' with the gradient reversed.
    ''' </summary>
    Public Enum StatoBtn
        Disable = 0
        Enable = 1
        MouseOver = 3
        Click = 4
    End Enum
    ''' <summary>
    ''' With Yes, Draw_Point pulls the right edge in by 2 pixels and the bottom edge up by 3, and
    ''' Draw_Shadow strokes the freed margin.
    ''' </summary>
    Public Enum ShadowEnum
        Yes = 1
        No = 0
    End Enum
    Public Enum GradientModeEnum
        Vertical
        Vertical_Mirror
        Horizontal
        Horizontal_Mirror
    End Enum
#Region "Text Degree Enum"
    ''' <summary>
    ''' Disegna_Testo compares _TextDegree with the plain integers 1 to 4, not with these names, so
    ''' the numeric values must stay as they are.
    ''' </summary>
    Public Enum TextDegreeEnum
        _0 = 1
        _90 = 2
        _180 = 3
        _270 = 4
    End Enum
    Private _TextDegree As TextDegreeEnum = TextDegreeEnum._0
    <Category("Appearance"), DefaultValue(GetType(TextDegreeEnum), "_0"), Description("Gets or Sets the Text Degree.")> _
    Public Property TextDegree() As TextDegreeEnum
        Get
            Return _TextDegree
        End Get
        Set(ByVal Value As TextDegreeEnum)
            _TextDegree = Value
            Invalidate()
        End Set
    End Property
#End Region

    <Category("Appearance"), DefaultValue(GetType(Boolean), "False"), Description("Gets or Sets the Text Degree.")> _
    Public Property Lampeggiante() As Boolean
        Get
            Return _timer
        End Get
        Set(ByVal value As Boolean)
            Dim k As Boolean
            k = True
            _timer = value
            ' Switching off only stops the timer if one was created. Resetting _timerid to 0 and
            ' repainting ensures the button does not stay in the tick colours.
            If value = False Then
                If IsNothing(_lampeggiante) = False Then
                    _timerid = 0
                    _lampeggiante.Enabled = False
                    Invalidate()
                End If
            ElseIf value = k Then
                _timerid = 0
                If IsNothing(_lampeggiante) = False Then _lampeggiante.Dispose()
                _lampeggiante = New System.Windows.Forms.Timer
                _lampeggiante.Interval = 1000
                _lampeggiante.Enabled = True
                AddHandler _lampeggiante.Tick, AddressOf Me.Lampeggiante_Tick
            End If
        End Set
    End Property




#End Region

#Region "Dichiarazione Variabili interne"
    ''' <summary>
    ''' Current mouse state, written by the four mouse handlers and read by Draw_Colori. It starts
    ''' as Enable, so the normal colours show until the mouse enters.
    ''' </summary>
    Dim s As StatoBtn = StatoBtn.Enable
    ''' <summary>
    ''' Width and height of the text line being placed, measured again for every line inside
    ''' Disegna_Testo's drawing loop.
    ''' </summary>
    Dim tw, th As Single
    ''' <summary>
    ''' Helper whose TrasformaColore derives every second gradient stop, and the two shadow tones,
    ''' from a single base colour.
    ''' </summary>
    Dim xrgb As New HLSRGB
    ''' <summary>
    ''' Gradient stops for the face (c1, c2) and the band (i1, i2). Draw_Colori recomputes them at
    ''' the start of every background paint before any fill uses them.
    ''' </summary>
    Private c1 As Color
    Private c2 As Color
    Private i1 As Color
    Private i2 As Color
#End Region

    ''' <summary>
    ''' Changing this alters the geometry as well as adding the shadow strokes, because Draw_Point
    ''' shrinks the corner points to make room for them.
    ''' </summary>
    <Category("Appearance"), DefaultValue(GetType(ShadowEnum), "No"), Description("Gets or Sets the Border Shadow.")> _
    Public Property BorderShadow() As ShadowEnum
        Get
            Return _Shadow
        End Get
        Set(ByVal value As ShadowEnum)
            _Shadow = value
            Invalidate()
        End Set
    End Property
#Region "Gestione Stati"
    Private Sub Btn_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseLeave
        s = StatoBtn.Enable
        Invalidate()
    End Sub
    Private Sub Btn_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.MouseEnter
        s = StatoBtn.MouseOver
        Invalidate()
    End Sub
    Private Sub Btn_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        s = StatoBtn.Click
        Invalidate()
    End Sub
    ''' <summary>
    ''' The button may have been released with the cursor outside, so the state is decided from the
    ''' current cursor position rather than assumed. Either edge coordinate counts as inside: with
    ''' Width 100, X = 100 gives MouseOver and X = 101 gives Enable.
    ''' </summary>
    Private Sub Btn_MouseUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Try
            Dim pt As Point = Me.PointToClient(Cursor.Position)
            If pt.X < 0 Or pt.X > Me.Width Then
                s = StatoBtn.Enable
            ElseIf pt.Y < 0 Or pt.Y > Me.Height Then
                s = StatoBtn.Enable
            Else
                s = StatoBtn.MouseOver
            End If
            Invalidate()
        Catch ex As Exception
        End Try
    End Sub
#End Region
    ''' <summary>
    ''' The focus flag is set before the base handler runs, so the repaint queued here already sees
    ''' the new value.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        _Focus = True
        Invalidate()
        MyBase.OnGotFocus(e)
    End Sub
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        _Focus = False
        Invalidate()
        MyBase.OnLostFocus(e)
    End Sub
    ''' <summary>
    ''' Moving the control triggers a full repaint.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnMove(e)
    End Sub
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnResize(e)
    End Sub
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub
    Private Sub Button_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        Invalidate()
    End Sub

#Region "Disegna Button"
    ''' <summary>
    ''' The whole button is composed in an off-screen bitmap and copied to the screen in one
    ''' DrawImage call, so the separate layers are never shown one at a time. MyBase.OnPaint is not
    ''' called, so the stock button look is never drawn.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)


        Dim xbmp As New Bitmap(Width, Height, PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(xbmp)
        ' Pixels outside the rounded outline are never painted by the later steps, so the corners
        ' keep this BackColor.
        g.Clear(Me.BackColor)

        ' Passing Width - 1 and Height - 1 keeps 1-pixel strokes along the right and bottom edges
        ' inside the bitmap. A 100 x 20 control is drawn as w = 99, h = 19.
        Disegna_Sfondo(g, Width - 1, Height - 1)
        Disegna_Testo(g, Width - 1, Height - 1)

        e.Graphics.DrawImage(xbmp, New Rectangle(0, 0, Me.Width, Me.Height), 0, 0, Me.Width, Me.Height, GraphicsUnit.Pixel)
        g.Dispose()
        xbmp.Dispose()

    End Sub
#Region "Disegna Sfondo"
    ''' <summary>
    ''' Steps run in a fixed order: corner points, then colours, shadow, face fill, image band and
    ''' image, and finally the border on top. All the helpers share graphPath and each one resets it
    ''' before building its own outline.
    ''' </summary>
    Private Sub Disegna_Sfondo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim graphPath As New System.Drawing.Drawing2D.GraphicsPath()
        Dim pt(3) As PointF
        ' pt receives the top-left corners of the four corner-arc squares, each 2 x _Curvature
        ' pixels wide. Every outline in this file is built from these points.
        Draw_Point(pt, 0, 0, w, h)
        ' Must run before any fill, because the brushes below read c1, c2, i1 and i2.
        Draw_Colori()
        If _Shadow = ShadowEnum.Yes Then
            ' The shadow is drawn before the face fill, so only the part lying in the margin left
            ' by Draw_Point stays visible.
            Draw_Shadow(g, pt, graphPath)
        End If
        Select Case _GradientMode
            Case GradientModeEnum.Vertical, GradientModeEnum.Horizontal
                graphPath.Reset()
                If _Curvature <= 0 Then
                    graphPath.AddLine(pt(0).X, pt(0).Y, pt(1).X, pt(1).Y)
                    graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(2).Y)
                    graphPath.AddLine(pt(2).X, pt(2).Y, pt(3).X, pt(3).Y)
                    graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y)
                    graphPath.CloseFigure()
                Else
                    ' Arcs are added clockwise from the top-right corner, and GraphicsPath joins
                    ' consecutive arcs with straight edges. With w = 99, h = 19 and curvature 3,
                    ' the squares sit at (93,0), (93,13) and (0,13), so the outline reaches x = 99
                    ' and y = 19.
                    graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
                    graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
                    graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
                    graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
                    graphPath.CloseFigure()
                End If
                ' Fill the path using a LinearGradientBrush.
                Dim fillBrush As System.Drawing.Drawing2D.LinearGradientBrush
                Dim Rectf As New RectangleF(0, 0, Me.Width, Me.Height)
                ' The brush spans the whole control, not just the path, and runs from c2 at the
                ' top or left edge to c1 at the bottom or right edge.
                fillBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Rectf, c2, c1, _GradientLinearMode)
                g.FillPath(fillBrush, graphPath)
                If IsNothing(Me.Image) = False Then
                    ' The band is skipped when the band colour for the current state equals
                    ' Color.Transparent by ARGB value. The image itself is still drawn.
                    If i1.ToArgb = System.Drawing.Color.Transparent.ToArgb = False Then
                        Draw_BackImage(g, pt, graphPath)
                    End If
                    Draw_Image(g, w, h)
                End If
            Case GradientModeEnum.Horizontal_Mirror

        End Select
        Draw_Border(g, pt, graphPath)
        Draw_Region(g, pt)
    End Sub
    ''' <summary>
    ''' Builds the outline of the band on the side named by ImageAlign and fills it with the i2 to
    ''' i1 gradient across the whole control. It reuses the corner arcs on its outer side so the
    ''' band's corners follow the button's rounding.
    ''' </summary>
    Private Sub Draw_BackImage(ByVal g As Graphics, ByVal pt() As PointF, ByVal graphPath As System.Drawing.Drawing2D.GraphicsPath)
        graphPath.Reset()
        Select Case Me.ImageAlign
            Case ContentAlignment.MiddleLeft, ContentAlignment.TopLeft, ContentAlignment.BottomLeft
                If _Curvature <= 0 Then
                    graphPath.AddLine(pt(0).X, pt(0).Y, pt(0).X + Image_Width, pt(1).Y)
                    graphPath.AddLine(pt(0).X + Image_Width, pt(1).Y, pt(0).X + Image_Width, pt(2).Y)
                    graphPath.AddLine(pt(0).X + Image_Width, pt(2).Y, pt(3).X, pt(3).Y)
                    graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y)
                    graphPath.CloseFigure()
                Else
                    graphPath.AddLine(pt(0).X + _Curvature, pt(0).Y, pt(0).X + Image_Width, pt(1).Y)
                    ' pt(2).Y + 2 x _Curvature equals h when there is no shadow, so the band's
                    ' inner edge runs the full height of the face. With h = 19 and curvature 3,
                    ' that is 13 + 6 = 19.
                    graphPath.AddLine(pt(0).X + Image_Width, pt(1).Y, pt(0).X + Image_Width, pt(2).Y + (_Curvature * 2))
                    graphPath.AddLine(pt(0).X + Image_Width, pt(2).Y + (_Curvature * 2), pt(3).X + _Curvature, pt(3).Y + (_Curvature * 2))
                    graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
                    graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
                    graphPath.CloseFigure()
                End If
            Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
                If _Curvature <= 0 Then
                    graphPath.AddLine(pt(1).X - Image_Width, pt(0).Y, pt(1).X, pt(1).Y)
                    graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(2).Y)
                    graphPath.AddLine(pt(2).X, pt(2).Y, pt(1).X - Image_Width, pt(3).Y)
                    graphPath.AddLine(pt(1).X - Image_Width, pt(3).Y, pt(1).X - Image_Width, pt(0).Y)
                    graphPath.CloseFigure()
                Else
                    ' For right-aligned images the band starts Image_Width minus the arc diameter
                    ' left of pt(1).X. Since pt(1).X is itself the arc diameter left of w, the
                    ' inner edge lands at w - Image_Width.
                    graphPath.AddLine(pt(1).X - Image_Width + _Curvature * 2, pt(2).Y + _Curvature * 2, pt(1).X - Image_Width + _Curvature * 2, pt(0).Y)
                    graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
                    graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
                    graphPath.CloseFigure()
                End If
            ' MiddleCenter adds nothing to the path, so the fill below paints nothing and the
            ' image sits directly on the face gradient.
            Case ContentAlignment.MiddleCenter
            Case ContentAlignment.TopCenter
                If _Curvature <= 0 Then
                    graphPath.AddLine(pt(0).X, pt(0).Y, pt(1).X, pt(1).Y)
                    graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(1).Y + Image_Width)
                    graphPath.AddLine(pt(2).X, pt(1).Y + Image_Width, pt(3).X, pt(0).Y + Image_Width)
                    graphPath.AddLine(pt(3).X, pt(0).Y + Image_Width, pt(0).X, pt(0).Y)
                    graphPath.CloseFigure()
                Else
                    graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
                    graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
                    graphPath.AddLine(pt(1).X + _Curvature * 2, pt(1).Y, pt(2).X + _Curvature * 2, pt(1).Y + Image_Width)
                    graphPath.AddLine(pt(2).X + _Curvature * 2, pt(1).Y + Image_Width, pt(3).X, pt(0).Y + Image_Width)
                    graphPath.CloseFigure()
                End If
            Case ContentAlignment.BottomCenter
                If _Curvature <= 0 Then
                    graphPath.AddLine(pt(3).X, pt(3).Y - Image_Width, pt(2).X, pt(2).Y - Image_Width)
                    graphPath.AddLine(pt(2).X, pt(2).Y - Image_Width, pt(2).X, pt(2).Y)
                    graphPath.AddLine(pt(2).X, pt(2).Y, pt(3).X, pt(3).Y)
                    graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y - Image_Width)
                    graphPath.CloseFigure()
                Else
                    graphPath.AddLine(pt(3).X, pt(3).Y - Image_Width + _Curvature * 2, pt(2).X + _Curvature * 2, pt(2).Y - Image_Width + _Curvature * 2)
                    graphPath.AddLine(pt(2).X + _Curvature * 2, pt(2).Y - Image_Width + _Curvature * 2, pt(2).X + _Curvature * 2, pt(2).Y)
                    graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
                    graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
                    graphPath.CloseFigure()
                End If
        End Select
        Dim fillBrush As System.Drawing.Drawing2D.LinearGradientBrush
        Dim Rectf As New RectangleF(0, 0, Me.Width, Me.Height)
        ' Reversing the stop order follows the same pattern as the face, so pressing reverses the
        ' band gradient together with the face.
        fillBrush = New System.Drawing.Drawing2D.LinearGradientBrush(Rectf, i2, i1, _GradientLinearMode)
        g.FillPath(fillBrush, graphPath)
    End Sub
    ''' <summary>
    ''' Chooses which image to draw and where to place it inside the band, then draws it either as
    ''' it is or as a greyscale copy when the control is disabled.
    ''' </summary>
    Private Sub Draw_Image(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim im As Image
        Dim x As Integer
        Dim y As Integer
        Dim ShowForeColorPicture As Boolean = True
        ' ShowForeColorPicture is always True, so the second branch is the enabled case. When
        ' disabled, Image_Disable is preferred and Image is the fallback.
        Select Case Me.Enabled
            Case Is = False
                If IsNothing(Me.Image) = True And IsNothing(Image_Disable) = True Then
                    Exit Sub
                ElseIf IsNothing(Image_Disable) = False Then
                    im = Image_Disable
                Else
                    im = Me.Image
                End If
            Case Is = ShowForeColorPicture
                If IsNothing(Me.Image) = True Then
                    Exit Sub
                Else
                    im = Me.Image
                End If
        End Select
        Select Case Me.ImageAlign
            Case ContentAlignment.MiddleLeft, ContentAlignment.TopLeft, ContentAlignment.BottomLeft
                ' The image is centred inside the band. The Double result is rounded to an Integer
                ' on assignment using round-half-to-even, so with a band of 25 and an image 16
                ' pixels wide, 4.5 becomes 4.
                x = (Image_Width - im.Width) / 2
                ' The image is centred over the full height, offset by 1. With h = 19 and a
                ' 16-pixel image, 1 + Int(1.5) = 2.
                y = 1 + Int((h - im.Height) / 2)
            Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
                x = Int(w - Image_Width + (Image_Width - im.Width) / 2)
                y = 1 + Int(((h - im.Height) / 2))
            Case ContentAlignment.TopCenter
                x = 1 + Int(((w - im.Width) / 2))
                y = ((Image_Width - im.Height) / 2)
            Case ContentAlignment.BottomCenter
                x = 1 + Int(((w - im.Width) / 2))
                y = Int(h - Image_Width + ((Image_Width - im.Height) / 2))
            Case ContentAlignment.MiddleCenter
                x = 1 + Int(((w - im.Width) / 2))
                y = 1 + Int(((h - im.Height) / 2))
        End Select
        If Me.Enabled = True Then
            g.DrawImage(im, x, y, im.Width, im.Height)
        Else
            ' The greyscale copy is built again from the source image on every paint while the
            ' control is disabled. Nothing is cached between paints.
            Dim nw As New Bitmap(im)
            Dim c As Color
            Dim i As Integer
            Dim j As Integer
            For j = 0 To im.Width - 1
                For i = 0 To im.Height - 1
                    c = nw.GetPixel(j, i)
                    ' Only pixels with some alpha are converted, so fully transparent pixels keep
                    ' their transparency.
                    If c.A > 0 Then
                        Dim tot As Integer
                        ' CInt makes the addition use Integer, because adding three Byte values as
                        ' Bytes can exceed 255 and overflow. For example, (200, 100, 30) gives 330
                        ' \ 3 = 110.
                        tot = (CInt(nw.GetPixel(j, i).R) + nw.GetPixel(j, i).G + nw.GetPixel(j, i).B) \ 3
                        ' FromArgb with three arguments sets alpha to 255, so partly transparent
                        ' pixels become opaque grey.
                        nw.SetPixel(j, i, Color.FromArgb(tot, tot, tot))
                    End If
                Next
            Next
            g.DrawImage(nw, x, y, im.Width, im.Height)
        End If
    End Sub
    Private Sub Draw_Point(ByVal pt() As PointF, ByVal gradiente_x As Integer, ByVal gradiente_y As Integer, ByVal w As Integer, ByVal h As Integer)
        ' The corners are inset by one arc diameter from the right and bottom edges, so each arc
        ' square ends exactly on the edge w or h. A curvature of 0 makes the points the plain
        ' rectangle corners.
        pt(0) = New PointF(0, 0)
        pt(1) = New PointF(w - (_Curvature * 2), 0)
        pt(2) = New PointF(w - (_Curvature * 2), h - (_Curvature * 2))
        pt(3) = New PointF(0, h - (_Curvature * 2))
        ' The shadow margin is taken off the right and bottom only, 2 and 3 pixels respectively.
        ' The top-left corner never moves.
        If _Shadow = ShadowEnum.Yes Then
            pt(1).X = pt(1).X - 2
            pt(2).X = pt(2).X - 2
            pt(2).Y = pt(2).Y - 3
            pt(3).Y = pt(3).Y - 3
        End If
        gradiente_y = h - (_Curvature * 2)
        gradiente_x = w - (_Curvature * 2)
        If _GradientMode = GradientModeEnum.Vertical_Mirror Then
            gradiente_y = Int(h / 2)
        End If
        If _GradientMode = GradientModeEnum.Horizontal_Mirror Then
            gradiente_x = Int(w / 2)
        End If
    End Sub
    ''' <summary>
    ''' Chooses the base colours from the Enabled flag, the mouse state and the blink phase. Each
    ''' partner colour is derived through TrasformaColore with _Luminance / 100 as its third
    ''' argument; for example, 40 gives 0.4.
    ''' </summary>
    Private Sub Draw_Colori()
        If Me.Enabled = True Then
            Select Case s
                Case StatoBtn.Enable
                    ' The blink phase is consulted only here, in the Enable state. While hovered
                    ' or pressed the button never shows the tick colours.
                    If _timerid = 0 Then
                        c1 = _ColorA
                        c2 = xrgb.TrasformaColore(c1, 0, (_Luminance / 100), 0)
                        i1 = _ImgColorA
                        i2 = xrgb.TrasformaColore(i1, 0, (_Luminance / 100), 0)
                    Else
                        c1 = _ColorC
                        c2 = xrgb.TrasformaColore(c1, 0, (_Luminance / 100), 0)
                        i1 = _ImgColorC
                        i2 = xrgb.TrasformaColore(i1, 0, (_Luminance / 100), 0)
                    End If
                Case StatoBtn.MouseOver
                    c1 = _ColorB
                    c2 = xrgb.TrasformaColore(c1, 0, (_Luminance / 100), 0)
                    i1 = _ImgColorB
                    i2 = xrgb.TrasformaColore(i1, 0, (_Luminance / 100), 0)
                ' Uses the hover colours with their roles swapped: the derived colour becomes the
                ' end stop, which reverses the gradient so the button looks pressed.
                Case StatoBtn.Click
                    c2 = _ColorB
                    c1 = xrgb.TrasformaColore(c2, 0, (_Luminance / 100), 0)
                    i2 = _ImgColorB
                    i1 = xrgb.TrasformaColore(i2, 0, (_Luminance / 100), 0)
            End Select
        Else
            ' The disabled state ignores both mouse state and blink phase, and builds the face and
            ' band from BackColor.
            c1 = Me.BackColor
            c2 = xrgb.TrasformaColore(c1, 0, (_Luminance / 100), 0)
            i1 = Me.BackColor
            i2 = xrgb.TrasformaColore(i1, 0, (_Luminance / 100), 0)
        End If
    End Sub
    ''' <summary>
    ''' Strokes two open outlines along the right and bottom edges, offset by 1 and 2 pixels from
    ''' the face corners. They are not closed figures, so the top and left edges get no shadow.
    ''' </summary>
    Private Sub Draw_Shadow(ByVal g As Graphics, ByVal pt() As PointF, ByVal graphPath As System.Drawing.Drawing2D.GraphicsPath)
        If _Shadow = ShadowEnum.Yes Then
            graphPath.Reset()

            If _Curvature <= 0 Then
                graphPath.AddLine(pt(1).X + 1, pt(1).Y + 1, pt(2).X + 1, pt(2).Y + 1)
                graphPath.AddLine(pt(2).X + 1, pt(2).Y + 1, pt(3).X + 1, pt(3).Y + 1)
            Else
                graphPath.AddArc(pt(1).X + 1, pt(1).Y + 1, _Curvature * 2, _Curvature * 2, 270, 90)
                graphPath.AddArc(pt(2).X + 1, pt(2).Y + 1, _Curvature * 2, _Curvature * 2, 0, 90)
                graphPath.AddArc(pt(3).X + 1, pt(3).Y + 1, _Curvature * 2, _Curvature * 2, 90, 90)
            End If
            ' The inner stroke uses -0.4 and the outer stroke uses -0.2 as TrasformaColore's third
            ' argument, both derived from BackColor.
            g.DrawPath(New Pen(xrgb.TrasformaColore(Me.BackColor, 0, -0.4, 0)), graphPath)
            graphPath.Reset()
            If _Curvature <= 0 Then
                graphPath.AddLine(pt(1).X + 2, pt(1).Y + 2, pt(2).X + 2, pt(2).Y + 2)
                graphPath.AddLine(pt(2).X + 2, pt(2).Y + 2, pt(3).X + 2, pt(3).Y + 2)
            Else
                graphPath.AddArc(pt(1).X + 2, pt(1).Y + 2, _Curvature * 2, _Curvature * 2, 270, 90)
                graphPath.AddArc(pt(2).X + 2, pt(2).Y + 2, _Curvature * 2, _Curvature * 2, 0, 90)
                graphPath.AddArc(pt(3).X + 2, pt(3).Y + 2, _Curvature * 2, _Curvature * 2, 90, 90)
            End If
            g.DrawPath(New Pen(xrgb.TrasformaColore(Me.BackColor, 0, -0.2, 0)), graphPath)

        End If
    End Sub
    ''' <summary>
    ''' Draws the 1-pixel outline around the face and, while focused, a dotted outline inset by 2
    ''' pixels. It runs after the fill and band so both outlines lie on top of them.
    ''' </summary>
    Private Sub Draw_Border(ByVal g As Graphics, ByVal pt() As PointF, ByVal graphPath As System.Drawing.Drawing2D.GraphicsPath)
        graphPath.Reset()
        If _Curvature <= 0 Then
            graphPath.AddLine(pt(0).X, pt(0).Y, pt(1).X, pt(1).Y)
            graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(2).Y)
            graphPath.AddLine(pt(2).X, pt(2).Y, pt(3).X, pt(3).Y)
            graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y)
            graphPath.CloseFigure()
        Else
            graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
            graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
            graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
            graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
            graphPath.CloseFigure()
        End If
        g.DrawPath(New Pen(_BorderColor, 1), graphPath)
        If _Focus = True Then
            graphPath.Reset()
            ' Below this radius the inset arcs would be 2 pixels across or smaller, so the focus
            ' outline uses straight lines instead. With curvature 3 the inset arcs are 4 pixels
            ' across.
            If _Curvature <= 2 Then
                graphPath.AddLine(pt(0).X + 2, pt(0).Y + 2, pt(1).X - 2, pt(1).Y + 2)
                graphPath.AddLine(pt(1).X - 2, pt(1).Y + 2, pt(2).X - 2, pt(2).Y - 2)
                graphPath.AddLine(pt(2).X - 2, pt(2).Y - 2, pt(3).X + 2, pt(3).Y - 2)
                graphPath.AddLine(pt(3).X + 2, pt(3).Y - 2, pt(0).X + 2, pt(0).Y + 2)
                graphPath.CloseFigure()
            Else
                graphPath.AddArc(pt(1).X - 0, pt(1).Y + 2, _Curvature * 2 - 2, _Curvature * 2 - 2, 270, 90)
                graphPath.AddArc(pt(2).X - 0, pt(2).Y - 0, _Curvature * 2 - 2, _Curvature * 2 - 2, 0, 90)
                graphPath.AddArc(pt(3).X + 2, pt(3).Y - 0, _Curvature * 2 - 2, _Curvature * 2 - 2, 90, 90)
                graphPath.AddArc(pt(0).X + 2, pt(0).Y + 2, _Curvature * 2 - 2, _Curvature * 2 - 2, 180, 90)
                graphPath.CloseFigure()
            End If
            Dim punto As New Pen(_BorderColor)
            punto.DashStyle = System.Drawing.Drawing2D.DashStyle.Dot
            g.DrawPath(punto, graphPath)
        End If
    End Sub
    ''' <summary>
    ''' Builds the face outline again in its own path, widened by one pixel on the right and bottom
    ''' when curvature is 0 or less.
    ''' </summary>
    Private Sub Draw_Region(ByVal g As Graphics, ByVal pt() As PointF)
        Dim pathGraphics As New Drawing2D.GraphicsPath()
        pathGraphics.Reset()
        If _Curvature <= 0 Then
            pathGraphics.AddLine(pt(0).X, pt(0).Y, pt(1).X + 1, pt(1).Y)
            pathGraphics.AddLine(pt(1).X + 1, pt(1).Y, pt(2).X + 1, pt(2).Y + 1)
            pathGraphics.AddLine(pt(2).X + 1, pt(2).Y + 1, pt(3).X, pt(3).Y + 1)
            pathGraphics.AddLine(pt(3).X, pt(3).Y + 1, pt(0).X, pt(0).Y)
            pathGraphics.CloseFigure()
        Else
            pathGraphics.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
            pathGraphics.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
            pathGraphics.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
            pathGraphics.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
            pathGraphics.CloseFigure()
        End If
        Dim s As New Region(pathGraphics)
        Me.Region = s
    End Sub
#End Region

#Region "Disegna Text"
    ''' <summary>
    ''' Shrinks the text area by the band thickness, wraps the words to fit, and draws each line
    ''' twice: first offset by one pixel in Gradient_Color, then in ForeColor, rotated according to
    ''' TextDegree.
    ''' </summary>
    Private Sub Disegna_Testo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim ai As Integer = 0
        Dim r As Integer = 0
        Select Case Me.ImageAlign
            Case ContentAlignment.MiddleLeft, ContentAlignment.TopLeft, ContentAlignment.BottomLeft
                ' For left-aligned images, r shifts every 0° line right past the band. For
                ' right-aligned images only the width shrinks, and text starts at x = 0.
                w = w - Image_Width
                r = Image_Width
            Case ContentAlignment.MiddleRight, ContentAlignment.TopRight, ContentAlignment.BottomRight
                w = w - Image_Width
                r = 0
            Case ContentAlignment.TopCenter
                ' ai shifts 0° lines down past a top band. A bottom band only shortens the height.
                ' The rotated cases do not apply r or ai.
                h = h - Image_Width
                ai = Image_Width
            Case ContentAlignment.BottomCenter
                h = h - Image_Width
                ai = 0
        End Select

        ' The extra space makes the last array element empty, so UBound equals the number of
        ' words. For example, "Save all files" splits into four elements with UBound 3.
        Dim MySubstr() As String = Split(Me.Text & " ", " ")
        Dim i As Integer = 1
        Dim testo As String = MySubstr(0)
        Dim testo2 As String = ""
        Select Case _TextDegree
            ' This wrapping is greedy: a word is added to the current line unless the measured
            ' candidate line would be wider than the limit. A single word wider than the limit
            ' still gets a line of its own, unsplit.
            Case 1, 3
                While i < UBound(MySubstr)
                    Dim s As SizeF
                    ' The text is measured on the bitmap g it is drawn on.
                    s = g.MeasureString(testo & " " & MySubstr(i), Me.Font)
                    If s.Width > w Then
                        testo2 += testo & "[~[br]~]"
                        testo = MySubstr(i)
                    Else
                        testo += " " & MySubstr(i)
                    End If
                    i += 1
                End While
                ' Lines are joined with a marker string and split again. The trailing marker
                ' leaves an empty last element, so UBound equals the line count, and the drawing
                ' loop below stops before that element.
                MySubstr = Split(testo2 & testo & "[~[br]~]", "[~[br]~]")
            Case 2, 4
                While i < UBound(MySubstr)
                    Dim s As SizeF
                    s = g.MeasureString(testo & " " & MySubstr(i), Me.Font)
                    ' At 90° and 270° each line runs along the control's height, so wrapping is
                    ' checked against h instead of w.
                    If s.Width > h Then
                        testo2 += testo & "[~[br]~]"
                        testo = MySubstr(i)
                    Else
                        testo += " " & MySubstr(i)
                    End If
                    i += 1
                End While
                MySubstr = Split(testo2 & testo & "[~[br]~]", "[~[br]~]")
        End Select
        i = 0
        ' When Text is empty, the split above yields two empty elements, and one empty line is
        ' placed and drawn.
        While i < UBound(MySubstr)
            tw = g.MeasureString(MySubstr(i), Me.Font).Width
            th = g.MeasureString(MySubstr(i), Me.Font).Height
            Dim tx, ty As Integer
            Select Case _TextDegree
                Case 1 '0
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            tx = 0
                            ty = i * th
                        Case ContentAlignment.TopCenter
                            tx = (w - tw) / 2
                            ty = i * th
                        Case ContentAlignment.TopRight
                            tx = w - tw
                            ty = i * th
                        Case ContentAlignment.MiddleLeft
                            tx = 0
                            ' The block of lines is centred vertically, offset by 1. With h = 19,
                            ' th = 13 and one line, ty = 1 + 3 + 0 = 4.
                            ty = 1 + (h - th * UBound(MySubstr)) / 2 + th * i
                        Case ContentAlignment.MiddleCenter
                            tx = (w - tw) / 2
                            ty = 1 + (h - th * UBound(MySubstr)) / 2 + th * i
                        Case ContentAlignment.MiddleRight
                            tx = w - tw
                            ty = 1 + (h - th * UBound(MySubstr)) / 2 + th * i
                        Case ContentAlignment.BottomLeft
                            tx = 0
                            ty = h - th * UBound(MySubstr) + th * i
                        Case ContentAlignment.BottomCenter
                            tx = (w - tw) / 2
                            ty = h - th * UBound(MySubstr) + th * i
                        Case ContentAlignment.BottomRight
                            tx = w - tw
                            ty = h - th * UBound(MySubstr) + th * i
                    End Select
                    tx += r
                    ty += ai
                    ' The shadow copy of the text uses the normal face colour, whatever the
                    ' current state, one pixel down and to the right of the ForeColor copy.
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(_ColorA), tx + 1, ty + 1)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(Me.ForeColor), tx, ty)
                Case 2 ' 90
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            tx = 0
                            ty = UBound(MySubstr) * th - th * i
                        Case ContentAlignment.TopCenter
                            tx = 0
                            ty = ((w - th * UBound(MySubstr)) / 2) - th * i + th * UBound(MySubstr)
                        Case ContentAlignment.TopRight
                            tx = 0
                            ty = w - th * i
                        Case ContentAlignment.MiddleLeft
                            tx = (h - tw) / 2
                            ty = UBound(MySubstr) * th - th * i
                        Case ContentAlignment.MiddleCenter
                            tx = (h - tw) / 2
                            ty = ((w - th * UBound(MySubstr)) / 2) - th * i + th * UBound(MySubstr)
                        Case ContentAlignment.MiddleRight
                            tx = (h - tw) / 2
                            ty = w - th * i
                        Case ContentAlignment.BottomLeft
                            tx = h - tw
                            ty = UBound(MySubstr) * th - th * i
                        Case ContentAlignment.BottomCenter
                            tx = h - tw
                            ty = ((w - th * UBound(MySubstr)) / 2) - th * i + th * UBound(MySubstr)
                        Case ContentAlignment.BottomRight
                            tx = h - tw
                            ty = w - th * i
                    End Select
                    ' Rotating by 90° maps the drawing point (tx, -ty) to the screen point (ty,
                    ' tx). So tx measures down the control, ty measures across it, and each later
                    ' line sits th further left.
                    g.RotateTransform(90)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(_ColorA), tx + 1, -ty - 1)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(Me.ForeColor), tx, -ty)
                    ' The rotation is undone after each line, so every line starts from an
                    ' unrotated transform.
                    g.RotateTransform(-90)
                Case 3 ' 180
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            tx = tw
                            ty = UBound(MySubstr) * th - th * i
                        Case ContentAlignment.TopCenter
                            tx = tw + (w - tw) / 2
                            ty = UBound(MySubstr) * th - th * i
                        Case ContentAlignment.TopRight
                            tx = w
                            ty = UBound(MySubstr) * th - th * i
                        Case ContentAlignment.MiddleLeft
                            tx = tw
                            ty = ((h - th * UBound(MySubstr)) / 2) - th * i + th * UBound(MySubstr)
                        Case ContentAlignment.MiddleCenter
                            tx = tw + (w - tw) / 2
                            ty = ((h - th * UBound(MySubstr)) / 2) - th * i + th * UBound(MySubstr)
                        Case ContentAlignment.MiddleRight
                            tx = w
                            ty = ((h - th * UBound(MySubstr)) / 2) - th * i + th * UBound(MySubstr)
                        Case ContentAlignment.BottomLeft
                            tx = tw
                            ty = h - th * i
                        Case ContentAlignment.BottomCenter
                            tx = tw + (w - tw) / 2
                            ty = h - th * i
                        Case ContentAlignment.BottomRight
                            tx = w
                            ty = h - th * i
                    End Select
                    ' Rotating by 180° maps (-tx, -ty) to (tx, ty), and the text then extends left
                    ' and up from that point. So tx is the right end of the line, which is why
                    ' left alignment uses tx = tw.
                    g.RotateTransform(180)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(_ColorA), -tx - 1, -ty - 1)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(Me.ForeColor), -tx, -ty)
                    g.RotateTransform(-180)
                Case 4 ' 270
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            tx = tw
                            ty = i * th
                        Case ContentAlignment.TopCenter
                            tx = tw
                            ty = (w - th * UBound(MySubstr)) / 2 + th * i
                        Case ContentAlignment.TopRight
                            tx = tw
                            ty = w - th * UBound(MySubstr) + th * i
                        Case ContentAlignment.MiddleLeft
                            tx = tw + (h - tw) / 2
                            ty = i * th
                        Case ContentAlignment.MiddleCenter
                            tx = tw + (h - tw) / 2
                            ty = (w - th * UBound(MySubstr)) / 2 + th * i
                        Case ContentAlignment.MiddleRight
                            tx = tw + (h - tw) / 2
                            ty = w - th * UBound(MySubstr) + th * i
                        Case ContentAlignment.BottomLeft
                            tx = h
                            ty = i * th
                        Case ContentAlignment.BottomCenter
                            tx = h
                            ty = (w - th * UBound(MySubstr)) / 2 + th * i
                        Case ContentAlignment.BottomRight
                            tx = h
                            ty = w - th * UBound(MySubstr) + th * i
                    End Select
                    ' Rotating by -90° maps (-tx, ty) to the screen point (ty, tx), and the text
                    ' reads upward from y = tx. So tx is the bottom end of the line, and later
                    ' lines move th further right.
                    g.RotateTransform(-90)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(_ColorA), -tx - 1, ty + 1)
                    g.DrawString(MySubstr(i), Me.Font, New SolidBrush(Me.ForeColor), -tx, ty)
                    g.RotateTransform(90)
            End Select
            i += 1
        End While
    End Sub
#End Region
#End Region
#Region "Lampeggiante"
    ''' <summary>
    ''' Runs once a second while blinking. It toggles the phase read by Draw_Colori and repaints, so
    ''' the normal and tick colours alternate every second.
    ''' </summary>
    Private Sub Lampeggiante_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If _timerid = 0 Then
            _timerid = 1
            Invalidate()
        Else
            _timerid = 0
            Invalidate()
        End If
    End Sub
#End Region

End Class
