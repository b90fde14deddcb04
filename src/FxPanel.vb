Imports System
Imports System.ComponentModel
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging


''' <summary>
''' Panel that paints its whole surface itself in OnPaint: an optional gradient background, an
''' optional title bar with wrapped text, and borders on chosen sides. Each part is driven by the
''' properties below, whose setters mostly call Invalidate so a change shows at the next repaint.
''' </summary>
<DefaultEvent("Click"), DefaultProperty("BorderStyle")> _
Public Class FxPanel
    Inherits Panel

    Public Sub New()
        MyBase.New()

        'Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

    End Sub

#Region " Property di Versione e Company "

    ReadOnly Property _Company() As String
        Get
            Return "www.panelcontrols.example"
        End Get
    End Property

    ReadOnly Property _Version() As String
        Get
            Return "1.05"
        End Get
    End Property

#End Region

#Region "Property del Bordo"

    Private _BorderColor As Color = Color.Black
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(Color), "Black")> _
    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal Value As Color)
            _BorderColor = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' A BorderSize of 0 turns off both the side borders in OnPaint and the separator line under
    ''' the title bar.
    ''' </summary>
    Private _BorderSize As Integer = 0
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(Integer), "0")> _
    Public Property BorderSize() As Integer
        Get
            Return _BorderSize
        End Get
        Set(ByVal Value As Integer)
            _BorderSize = Value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Holds AnchorStyles bit flags (Top 1, Bottom 2, Left 4, Right 8); the starting value 15 turns
    ''' on all four sides, and Disegna_Bordo reads the bits by subtraction.
    ''' </summary>
    Private _BorderVisible As AnchorStyles = CType(15, AnchorStyles)

    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(AnchorStyles), "15")> _
    Public Property BorderVisible() As AnchorStyles
        Get
            Return _BorderVisible
        End Get
        Set(ByVal Value As AnchorStyles)
            _BorderVisible = Value
            Invalidate()
        End Set
    End Property


    Private _Luminance As Integer = 40
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(Integer), "40")> _
    Public Property Gradient_Luminance() As Integer
        Get
            Return _Luminance
        End Get
        Set(ByVal Value As Integer)
            ' Out-of-range values are clamped, not rejected, and a message box is shown: 150 is
            ' stored as 100 and -5 as 0. The stored value is later divided by 100 to give the
            ' fraction passed to TrasformaColore.
            Select Case Value
                Case Is < 0
                    _Luminance = 0
                    MsgBox("Il valore deve essere compreso tra 0 e 100")

                Case Is > 100
                    _Luminance = 100
                    MsgBox("Il valore deve essere compreso tra 0 e 100")

                Case Else
                    _Luminance = Value

            End Select

            Invalidate()

        End Set
    End Property

    Private _GradientMode As GradientModeEnum = GradientModeEnum.None
    Private _GradientLinearMode As LinearGradientMode = LinearGradientMode.Vertical

    ''' <summary>
    ''' The gradient direction used to paint the control.
    ''' </summary>
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(GradientModeEnum), "None")> _
    Public Property Gradient_Mode() As GradientModeEnum
        Get
            Return _GradientMode
        End Get
        Set(ByVal Value As GradientModeEnum)
            _GradientMode = Value
            ' The _Back variants share the direction of their plain counterpart and differ only in
            ' colour order in Disegna_Sfondo. None leaves the previous direction unchanged. The
            ' title bar gradient also uses this direction.
            Select Case Value
                Case GradientModeEnum.Vertical, GradientModeEnum.Vertical_Back : _GradientLinearMode = LinearGradientMode.Vertical
                Case GradientModeEnum.Horizontal, GradientModeEnum.Horizontal_Back : _GradientLinearMode = LinearGradientMode.Horizontal
            End Select
            ' The panel is repainted so the new mode shows at once.
            Invalidate()

        End Set
    End Property

#End Region

#Region " Property del Titolo "

    Private _Titolo As String = ""
    <Category("Appearance")> _
    <Description("")> _
    <DefaultValue(GetType(String), "")> _
    Public Property Titolo() As String
        Get
            Return _Titolo
        End Get
        Set(ByVal Value As String)
            _Titolo = Value
            Invalidate()
        End Set
    End Property


    Private _Titolo_Height As Integer = 20
    <Category("Appearance")> _
    <Description("")> _
    <DefaultValue(GetType(Integer), "20")> _
    Public Property Titolo_Height() As String
        Get
            Return _Titolo_Height
        End Get
        Set(ByVal Value As String)
            Select Case Val(Value)
                Case Is < 0
                    _Titolo_Height = 20
                    MsgBox("Il valore deve essere maggiore di 0 ")
                Case Else
                    _Titolo_Height = CInt(Val(Value))
            End Select
            Invalidate()

        End Set
    End Property


    ''' <summary>
    ''' The field initializer runs during construction, so the title font starts as the Font object
    ''' the panel holds at that moment; a later change to Font does not carry over.
    ''' </summary>
    Private _Titolo_Font As Font = Font
    Public Property Titolo_Font() As Font
        Get
            Return _Titolo_Font
        End Get
        Set(ByVal Value As Font)
            _Titolo_Font = Value
            Invalidate()
        End Set
    End Property

    Private _Titolo_BackColor As Color = SystemColors.ControlDarkDark
    <Category("Appearance")> _
    <Description("")> _
    <DefaultValue(GetType(Color), "ControlDarkDark")> _
    Public Property Titolo_BackColor() As Color
        Get
            Return _Titolo_BackColor
        End Get
        Set(ByVal Value As Color)
            _Titolo_BackColor = Value
            Invalidate()
        End Set
    End Property

    Private _Titolo_ForeColor As Color = Color.White
    <Category("Appearance")> _
    <Description("")> _
    <DefaultValue(GetType(Color), "White")> _
    Public Property Titolo_ForeColor() As Color
        Get
            Return _Titolo_ForeColor
        End Get
        Set(ByVal Value As Color)
            _Titolo_ForeColor = Value
            Invalidate()
        End Set
    End Property

    Private _Titolo_GradientMode As GradientModeEnum = GradientModeEnum.None
    ''' <summary>
    ''' The gradient direction used to paint the control.
    ''' </summary>
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(GradientModeEnum), "None")> _
    Public Property Titolo_GradientMode() As GradientModeEnum
        Get
            Return _Titolo_GradientMode
        End Get
        Set(ByVal Value As GradientModeEnum)
            _Titolo_GradientMode = Value
            If DesignMode Then Invalidate()

        End Set
    End Property

    Private _Titolo_TextAlign As ContentAlignment = ContentAlignment.MiddleLeft
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(ContentAlignment), "MiddleLeft")> _
    Public Property Titolo_TextAlign() As ContentAlignment
        Get
            Return _Titolo_TextAlign
        End Get
        Set(ByVal Value As ContentAlignment)
            _Titolo_TextAlign = Value
            If DesignMode Then Invalidate()
        End Set
    End Property

    Private _Titolo_Shadow As Boolean = False
    <Category("Appearance")> _
    <Description("Gets or Sets the Text Degree.")> _
    <DefaultValue(GetType(Boolean), "False")> _
    Public Property Titolo_Shadow() As Boolean
        Get
            Return _Titolo_Shadow
        End Get
        Set(ByVal Value As Boolean)
            _Titolo_Shadow = Value
            Invalidate()
        End Set
    End Property

    Private _Titolo_ShadowColor As Color = Color.Black
    <Category("Appearance")> _
    <Description("The gradient direction used to paint the control.")> _
    <DefaultValue(GetType(Color), "Black")> _
    Public Property Titolo_ShadowColor() As Color
        Get
            Return _Titolo_ShadowColor
        End Get
        Set(ByVal Value As Color)
            _Titolo_ShadowColor = Value
            Invalidate()
        End Set
    End Property

#End Region

#Region " Per evitare disegni residui spostando il controllo "
    ''' <summary>
    ''' Invalidating the whole control on move and resize forces a full repaint, because OnPaint
    ''' builds a bitmap the size of the control and redraws everything in it.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnMove(e)
    End Sub

#End Region

#Region " Per evitare disegni residui ridimensionando il controllo "
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnResize(e)
    End Sub

#End Region

#Region " Per gestire la visibilità dei controlli "
    ''' <summary>
    ''' Repaints on enable and visibility changes so that the painted surface matches the new state.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        Invalidate()
        MyBase.OnVisibleChanged(e)
    End Sub

#End Region

#Region " GRAFICA "


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        ' All drawing goes into an off-screen 32-bit bitmap of the current size, which is copied
        ' to the screen in one DrawImage call, so partial layers never show. The layer order below
        ' (background, title bar, title text, border) keeps the borders on top.
        Dim myImage As New Bitmap(Width, Height, PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(myImage)

        ' Clearing with BackColor gives the plain background that remains when Gradient_Mode is
        ' None.
        g.Clear(BackColor)

        'Sfondo
        If _GradientMode <> GradientModeEnum.None Then
            Disegna_Sfondo(g, Width, Height)
        End If

        'Titolo
        If _Titolo > "" And _Titolo_Height > 0 Then
            Disegna_Titolo(g, Width, Height)
            Disegna_Titolo_Testo(g, Width, Height)
        End If

        'Bordo
        If _BorderSize > 0 Then
            Disegna_Bordo(g, Width, Height)
        End If

        '**DESCR: stampa su form
        e.Graphics.DrawImage(myImage, New Rectangle(0, 0, Width, Height), 0, 0, Width, Height, GraphicsUnit.Pixel)
        g.Dispose()
        myImage.Dispose()

    End Sub

    ''' <summary>
    ''' Shared by background and title painting to derive the second gradient colour from a base
    ''' colour.
    ''' </summary>
    Private xrgb As New HLSRGB

    Private Sub Disegna_Sfondo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)

        Dim pts(3) As PointF
        pts(0) = New PointF(0, 0)
        pts(1) = New PointF(w, 0)
        pts(2) = New PointF(w, h)
        pts(3) = New PointF(0, h)

        Dim Image_H, Image_W As Integer
        Image_H = h
        Image_W = w

        Dim cEndColor As Color
        Dim cStartColor As Color

        If Enabled Then
            cStartColor = BackColor
            ' The second colour comes from BackColor, with Gradient_Luminance passed as a
            ' fraction: the default 40 becomes 0.4.
            cEndColor = xrgb.TrasformaColore(cStartColor, 0, _Luminance / 100, 0)
        Else
            cStartColor = BackColor
            cEndColor = xrgb.TrasformaColore(cStartColor, 0, _Luminance / 100, 0)
        End If


        Dim path As New GraphicsPath
        Select Case _GradientMode
            Case GradientModeEnum.None

            ' The plain modes run the brush from the derived colour to BackColor, top to bottom
            ' for Vertical and left to right for Horizontal; the _Back modes below swap the two
            ' colours.
            Case GradientModeEnum.Vertical, GradientModeEnum.Horizontal
                path.Reset()
                path.AddLine(pts(0).X, pts(0).Y, pts(1).X, pts(1).Y)
                path.AddLine(pts(1).X, pts(1).Y, pts(2).X, pts(2).Y)
                path.AddLine(pts(2).X, pts(2).Y, pts(3).X, pts(3).Y)
                path.AddLine(pts(3).X, pts(3).Y, pts(0).X, pts(0).Y)
                path.CloseFigure()

                Dim rect As New RectangleF(0, 0, Width, Height)
                Dim myGradientBrush As New LinearGradientBrush(rect, cEndColor, cStartColor, _GradientLinearMode)

                g.FillPath(myGradientBrush, path)

                ' With FixedSingle or Fixed3D, the edge of the filled rectangle is outlined in
                ' BackColor.
                If BorderStyle = BorderStyle.FixedSingle Or BorderStyle = BorderStyle.Fixed3D Then
                    g.DrawPath(New Pen(BackColor), path)
                End If


            Case GradientModeEnum.Vertical_Back, GradientModeEnum.Horizontal_Back
                path.Reset()
                path.AddLine(pts(0).X, pts(0).Y, pts(1).X, pts(1).Y)
                path.AddLine(pts(1).X, pts(1).Y, pts(2).X, pts(2).Y)
                path.AddLine(pts(2).X, pts(2).Y, pts(3).X, pts(3).Y)
                path.AddLine(pts(3).X, pts(3).Y, pts(0).X, pts(0).Y)
                path.CloseFigure()

                Dim rect As New RectangleF(0, 0, Width, Height)
                Dim myGradientBrush As New LinearGradientBrush(rect, cStartColor, cEndColor, _GradientLinearMode)

                g.FillPath(myGradientBrush, path)

                If BorderStyle = BorderStyle.FixedSingle Or BorderStyle = BorderStyle.Fixed3D Then
                    g.DrawPath(New Pen(BackColor), path)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Width and height of the title line measured most recently in Disegna_Titolo_Testo; both are
    ''' overwritten for each line.
    ''' </summary>
    Private tw As Single
    Private th As Single

    Private Sub Disegna_Titolo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)


        Dim pts(3) As PointF
        pts(0) = New PointF(0, 0)
        pts(1) = New PointF(w, 0)
        ' The title bar spans the full width and Titolo_Height pixels from the top, whatever the
        ' panel's height.
        pts(2) = New PointF(w, _Titolo_Height)
        pts(3) = New PointF(0, _Titolo_Height)

        Dim Image_H, Image_W As Single

        Image_W = w
        Image_H = _Titolo_Height


        Dim cEndColor As Color
        Dim cStartColor As Color

        If Enabled Then
            cStartColor = _Titolo_BackColor
            cEndColor = xrgb.TrasformaColore(cStartColor, 0, _Luminance / 100, 0)
        Else
            cStartColor = _Titolo_BackColor
            cEndColor = xrgb.TrasformaColore(cStartColor, 0, _Luminance / 100, 0)
        End If

        Dim path As New GraphicsPath
        ' None fills the bar with Titolo_BackColor alone. Vertical and Horizontal both take their
        ' direction from Gradient_Mode, not from Titolo_GradientMode. The _Back values match no
        ' case, so the bar gets no fill.
        Select Case _Titolo_GradientMode
            Case GradientModeEnum.None
                path.Reset()
                path.AddLine(pts(0).X, pts(0).Y, pts(1).X, pts(1).Y)
                path.AddLine(pts(1).X, pts(1).Y, pts(2).X, pts(2).Y)
                path.AddLine(pts(2).X, pts(2).Y, pts(3).X, pts(3).Y)
                path.AddLine(pts(3).X, pts(3).Y, pts(0).X, pts(0).Y)
                path.CloseFigure()
                g.FillPath(New SolidBrush(cStartColor), path)

            Case GradientModeEnum.Vertical, GradientModeEnum.Horizontal
                path.Reset()
                path.AddLine(pts(0).X, pts(0).Y, pts(1).X, pts(1).Y)
                path.AddLine(pts(1).X, pts(1).Y, pts(2).X, pts(2).Y)
                path.AddLine(pts(2).X, pts(2).Y, pts(3).X, pts(3).Y)
                path.AddLine(pts(3).X, pts(3).Y, pts(0).X, pts(0).Y)
                path.CloseFigure()
                Dim rect As New RectangleF(0, 0, Width, _Titolo_Height)
                Dim myGradientBrush As New LinearGradientBrush(rect, cEndColor, cStartColor, _GradientLinearMode)

                g.FillPath(myGradientBrush, path)

                If BorderStyle = BorderStyle.FixedSingle Or BorderStyle = BorderStyle.Fixed3D Then
                    g.DrawPath(New Pen(BackColor), path)
                End If


        End Select

        ' The separator between the title bar and the body is drawn whenever BorderSize is
        ' positive, regardless of which sides BorderVisible selects.
        If _BorderSize > 0 Then
            g.DrawLine(New Pen(_BorderColor, _BorderSize), 0, _Titolo_Height, w, _Titolo_Height)
        End If

    End Sub
    Private Sub Disegna_Titolo_Testo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)

        ' The appended space guarantees an empty last element, so the loop can run At from 1 to
        ' UBound - 1 and still visit every real word. For example, "Stampa pagina" gives
        ' {"Stampa", "pagina", ""} with UBound 2.
        Dim ss() As String = Split(_Titolo & " ", " ")
        Dim At As Integer = 1
        Dim sr As String = ss(0)
        Dim sp As String = ""

        Dim x, y As Integer


        ' Greedy word wrap, measured on the bitmap g it is drawn on. Each word
        ' joins the current line sr while the measured width stays within w - 10, leaving room for
        ' the 5-pixel offset used when drawing. Otherwise sr is closed into sp with the marker and
        ' the word starts a new line. A single word wider than the limit stays unbroken on its own
        ' line.
        While At < UBound(ss)
            If g.MeasureString(sr + " " + ss(At), _Titolo_Font).Width > w - 10 Then
                sp += sr & "[~[br]~]"
                sr = ss(At)
            Else
                sr += " " & ss(At)
            End If
            At += 1
        End While

        ' Splitting again on the marker gives one element per line plus an empty last one, so
        ' UBound(ss) equals the line count used by the vertical formulas.
        ss = Split(sp + sr + "[~[br]~]", "[~[br]~]")
        At = 0
        While At < UBound(ss)
            tw = g.MeasureString(ss(At), _Titolo_Font).Width
            th = g.MeasureString(ss(At), _Titolo_Font).Height
            Select Case _Titolo_TextAlign
                Case ContentAlignment.TopLeft : x = 0 : y = At * th
                Case ContentAlignment.TopCenter : x = (w - tw) / 2 : y = At * th
                Case ContentAlignment.TopRight : x = w - tw : y = At * th
                ' Middle centres the block of UBound(ss) lines in the bar. With Titolo_Height 20,
                ' line height 15 and one line, y = (20 - 15) / 2 = 2.5, stored as 2 because
                ' assigning to an Integer rounds half to even. Top stacks lines from 0, and Bottom
                ' ends the block at Titolo_Height.
                Case ContentAlignment.MiddleLeft : x = 0 : y = (_Titolo_Height - th * UBound(ss)) / 2 + th * At
                Case ContentAlignment.MiddleCenter : x = (w - tw) / 2 : y = (_Titolo_Height - th * UBound(ss)) / 2 + th * At
                Case ContentAlignment.MiddleRight : x = w - tw : y = (_Titolo_Height - th * UBound(ss)) / 2 + th * At
                Case ContentAlignment.BottomLeft : x = 0 : y = _Titolo_Height - th * UBound(ss) + th * At
                Case ContentAlignment.BottomCenter : x = (w - tw) / 2 : y = _Titolo_Height - th * UBound(ss) + th * At
                Case ContentAlignment.BottomRight : x = w - tw : y = _Titolo_Height - th * UBound(ss) + th * At
            End Select

            ' The shadow is the same text in Titolo_ShadowColor, drawn one pixel right and down
            ' and before the foreground, so the foreground covers it.
            If _Titolo_Shadow Then
                g.DrawString(ss(At), _Titolo_Font, New SolidBrush(_Titolo_ShadowColor), x + 1 + 5, y + 1)
            End If
            g.DrawString(ss(At), _Titolo_Font, New SolidBrush(_Titolo_ForeColor), x + 5, y)
            At += 1
        End While

    End Sub

    Private Sub Disegna_Bordo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)

        'BorderVisibile
        '15 = tutti
        '8= destra
        '4= sinistra
        '12 = DX+SX
        '2= sotto
        '1= sopra
        '3 = SOPRA + SOTTO
        Dim cnt As Integer = CInt(_BorderVisible)

        ' A pen wider than one pixel is centred on its line, so each edge line is moved inward by
        ' half the width: meta_dx rounds the half down and meta_sx rounds it up. For BorderSize 3,
        ' meta_dx = 1 and meta_sx = 2; for 4, both are 2.
        Dim meta_dx As Integer = Int(_BorderSize / 2)
        Dim meta_sx As Integer = 0

        If Int(_BorderSize / 2) = _BorderSize / 2 Then
            meta_sx = Int(_BorderSize / 2)
        Else
            meta_sx = Int(_BorderSize / 2) + 1
        End If

        ' Flags are tested from the highest bit down and subtracted as they are drawn. For
        ' example, cnt 12 (Left + Right) draws the right edge, leaves 4, then draws the left edge.
        If cnt >= 8 Then
            g.DrawLine(New Pen(_BorderColor, _BorderSize), w - meta_sx, 0, w - meta_sx, h)
            cnt -= 8
        End If

        If cnt >= 4 Then
            g.DrawLine(New Pen(_BorderColor, _BorderSize), meta_dx, 0, meta_dx, h)
            cnt -= 4
        End If

        If cnt >= 2 Then
            g.DrawLine(New Pen(_BorderColor, _BorderSize), 0, h - meta_sx, w, h - meta_sx)
            cnt -= 2
        End If

        If cnt >= 1 Then
            g.DrawLine(New Pen(_BorderColor, _BorderSize), 0, meta_dx, w, meta_dx)
            cnt -= 1
        End If

    End Sub

#End Region

    ''' <summary>
    ''' The values are not consecutive; the Gradient_Mode setter maps each non-None value to a
    ''' LinearGradientMode direction.
    ''' </summary>
    Public Enum GradientModeEnum As Integer
        None = 0
        Vertical = 1
        Vertical_Back = 2
        Horizontal = 4
        Horizontal_Back = 5
    End Enum

End Class
