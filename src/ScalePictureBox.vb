Imports System.Drawing.Drawing2D
Public Class ScalePictureBox

    'PictureBoxコントロールに使う追加コントロール
    Private Indx As Integer     'コントロール配列
    ''' <summary>
    ''' Picks the drawing target. When True, g draws into the canvas bitmap. When False, g draws to
    ''' the screen once the window handle exists. Read by OnHandleCreated, Cls and the AutoRedraw
    ''' property.
    ''' </summary>
    Private AutoRedrawSw As Boolean
    'ここまでCFormより移植所

    'Scaleメソッドで使用される論理座標
    Public ScaleLeft As Single
    ''' <summary>
    ''' Scale and ZoomScale write ScaleLeft, ScaleTop, ScaleWidth and ScaleHeight, but no conversion
    ''' in this class reads them. Only ScaleX1..ScaleY2 decide where things are drawn.
    ''' </summary>
    Public ScaleWidth As Single
    Public ScaleTop As Single
    Public ScaleHeight As Single

    'Set座標
    Public ScaleX1 As Single
    Public ScaleY1 As Single
    Public ScaleX2 As Single
    Public ScaleY2 As Single

    ''' <summary>
    ''' Logical position of the pointer, rewritten on each mouse down, move and up before the base
    ''' handler raises the event.
    ''' </summary>
    Public X As Single
    Public Y As Single

    ''' <summary>
    ''' Logical end point of the last drawing call. Print falls back to it when no position is
    ''' given.
    ''' </summary>
    Public CurrentX As Single
    Public CurrentY As Single

    ''' <summary>
    ''' One pen serves every outline. Methods that take a colour argument swap its colour in and put
    ''' the saved one back. Arrow methods set custom caps and reset them to NoAnchor afterwards.
    ''' </summary>
    Private myPen As New Pen(Color.Black, 1)
    ''' <summary>
    ''' Solid-fill brush. Its alpha is forced to 255 or 0 when FillStyle is set to solid or
    ''' transparent. A fill with alpha 0 is skipped.
    ''' </summary>
    Private myBrush As New SolidBrush(Color.White)
    ''' <summary>
    ''' Hatch brush used for fills only when FillStyleValue is one of the hatch values.
    ''' SetHatchStyle, SetFillStyle, HatchStyle and FillStyle each replace it.
    ''' </summary>
    Private myHatchBrush As New HatchBrush(HatchStyle.LightUpwardDiagonal, Color.Black, Color.White)
    Private myFont As Font = New Font("ＭＳゴシック", 10, FontStyle.Regular)
    ''' <summary>
    ''' Text brush. The ForeColor setter overwrites it together with the pen.
    ''' </summary>
    Private myFontBrush As New SolidBrush(Color.Black)
    ''' <summary>
    ''' The default is transparent, so shapes are outlined only until FillStyle is changed.
    ''' </summary>
    Private FillStyleValue As Fill_Style = Fill_Style.vbFSTransparent

    ''' <summary>
    ''' Every draw call goes through g. OnHandleCreated and the AutoRedraw setter swap it between
    ''' the bitmap and the screen.
    ''' </summary>
    Private g As Graphics
    ''' <summary>
    ''' Backing bitmap, sized from the control when the field initialiser runs. Turning AutoRedraw
    ''' on replaces it with a new bitmap of the current size.
    ''' </summary>
    Private canvas As New Bitmap(Me.Width, Me.Height)

    Public Sub New()
        MyBase.New()

        'この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        ScaleWidth = Me.Width
        ScaleHeight = Me.Height
        ' Starts with a one-unit-per-pixel mapping and the origin at the top-left, so logical and
        ' pixel coordinates match until Scale or ZoomScale is called.
        ScaleX1 = 0
        ScaleY1 = 0
        ScaleX2 = ScaleWidth
        ScaleY2 = ScaleHeight
        ' Gray is stored in the fill brush but shows only once FillStyle is set to solid.
        ' FillStyleValue starts as transparent.
        Me.FillColor = Color.Gray
        ' g draws into the bitmap until the window exists; OnHandleCreated then turns it to the
        ' screen, where anything drawn is lost at the next repaint unless AutoRedraw is on.
        g = Graphics.FromImage(canvas)
    End Sub

    ''' <summary>
    ''' Screen graphics are taken only after the base call has created the window, and only when
    ''' drawing is not meant for the bitmap.
    ''' </summary>
    Protected Overrides Sub OnHandleCreated(ByVal e As System.EventArgs)
        MyBase.OnHandleCreated(e)
        If Not AutoRedrawSw Then g = Me.CreateGraphics : g.SmoothingMode = SmoothingMode.HighQuality
    End Sub

#Region "不要"
    'Scale座標の設定
    Public Sub Scale(Optional ByVal X1 As Object = Nothing, Optional ByVal Y1 As Single = 0, Optional ByVal X2 As Single = 0, Optional ByVal Y2 As Single = 0)
        ' X1 is an Object so that calling with no arguments can be told apart from a zero. With no
        ' arguments, the one-unit-per-pixel mapping is restored. Example: Scale(0, 100, 10, 0) on
        ' a 200x100 control gives ScaleY1=100 and ScaleY2=0. Y=0 then maps to pixel row 100, the
        ' bottom, and Y=100 maps to row 0.
        If IsNothing(X1) Then
            ScaleWidth = Me.Width
            ScaleHeight = Me.Height
            ScaleX1 = 0
            ScaleY1 = 0
            ScaleX2 = ScaleWidth
            ScaleY2 = ScaleHeight
            ScaleLeft = 0
            ScaleTop = 0

        Else
            ScaleX1 = X1
            ScaleY1 = Y1
            ScaleX2 = X2
            ScaleY2 = Y2

            ScaleLeft = X1
            ScaleTop = Y1
            ScaleWidth = X2 - X1
            ScaleHeight = Y2 - Y1

        End If
    End Sub

    'ときの1辺への座標
    Public Sub ZoomScale(ByVal X1 As Single, ByVal Y1 As Single, _
       ByVal X2 As Single, ByVal Y2 As Single)
        ' Fits the rectangle X1..X2, Y1..Y2 into the control with equal units per pixel on both
        ' axes, centred. Example: a 200x100 control with ZoomScale(0,0,100,100) gives xsize=0.5
        ' and ysize=1, so zoom=1, half-width 100 and half-height 50. The centre (50,50) then gives
        ' ScaleX1=-50, ScaleX2=150, ScaleY1=0 and ScaleY2=100.
        Dim wid As Single = Me.Width
        Dim hgt As Single = Me.Height
        ' Get the size we need in image coordinates.
        Dim xsize As Single = (X2 - X1) / wid
        Dim ysize As Single = (Y2 - Y1) / hgt

        ' Make the picture the required magnification.
        Dim zoom As Single
        ' Taking the larger units-per-pixel ratio makes the whole requested rectangle fit. The
        ' other axis gets spare room.
        If Math.Abs(xsize) > Math.Abs(ysize) _
                Then ' X is the dominant dimension.
            zoom = Math.Abs(xsize)
        Else ' Y is the dominant dimension.
            zoom = Math.Abs(ysize)
        End If
        wid = zoom * wid / 2 ' This is half the picture's width.
        hgt = zoom * hgt / 2 ' This is half the picture's height.

        ' Center the image in the center of the visible area.
        Dim cx As Single = (X1 + X2) / 2
        Dim cy As Single = (Y1 + Y2) / 2

        ' Possibly invert the scale.
        If xsize < 0 Then wid = -wid
        If ysize < 0 Then hgt = -hgt

        ' Set the ScaleX1, ScaleY1, ScaleX2,
        ' and ScaleY2 properties.
        ScaleX1 = cx - wid
        ScaleX2 = cx + wid
        ScaleY1 = cy - hgt
        ScaleY2 = cy + hgt
        ScaleLeft = ScaleX1
        ScaleTop = ScaleY1
        ScaleWidth = 2 * wid
        ScaleHeight = 2 * hgt

    End Sub

    ''' <summary>
    ''' Works on the current g only. When OnHandleCreated or the AutoRedraw setter replaces g, the
    ''' new graphics gets HighQuality again.
    ''' </summary>
    Public Sub SetSmoothMode(ByVal Mode As SmoothingMode)
        g.SmoothingMode = Mode
    End Sub

#End Region

    ''' <summary>
    ''' Same scope as SetSmoothMode: the setting does not survive a change of drawing target.
    ''' </summary>
    Public Property SmoothMode() As SmoothingMode
        Get
            Return g.SmoothingMode
        End Get
        Set(ByVal Value As SmoothingMode)
            g.SmoothingMode = Value
        End Set
    End Property

    'テキスト、円や矩形鵜の枠の色の指定
    Public Property FontColor() As Color
        Get
            ' Changes only the text colour. ForeColor changes the pen and the text together.
            Return myFontBrush.Color
        End Get
        Set(ByVal Value As Color)
            myFontBrush.Color = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the RGB of the text brush and replaces only its alpha, 0 (invisible) to 255 (opaque).
    ''' </summary>
    Public Property FontColorAlfa() As Byte
        Get
            Return myFontBrush.Color.A
        End Get
        Set(ByVal Value As Byte)
            With myFontBrush
                .Color = Color.FromArgb(Value, .Color.R, .Color.G, .Color.B)
            End With
        End Set
    End Property


    ''' <summary>
    ''' Sets the pen and the text brush at once, alpha included. It is declared without Overrides,
    ''' so it hides the inherited ForeColor. Code holding the control as a Control reaches the base
    ''' property instead.
    ''' </summary>
    Public Property ForeColor() As Color
        Get
            Return myPen.Color
        End Get
        Set(ByVal Value As Color)
            myPen.Color = Value
            myFontBrush.Color = Value
        End Set
    End Property

    ''' <summary>
    ''' Touches only the pen's alpha. Text keeps its own alpha, set through FontColorAlfa.
    ''' </summary>
    Public Property ForeColorAlfa() As Byte
        Get
            Return myPen.Color.A
        End Get
        Set(ByVal Value As Byte)
            myPen.Color = Color.FromArgb(Value, myPen.Color.R, myPen.Color.G, myPen.Color.B)
        End Set
    End Property

    ''' <summary>
    ''' The dash pattern persists on the shared pen, so it applies to every later outline until
    ''' changed.
    ''' </summary>
    Public Property DrawStyle() As DashStyle
        Get
            Return myPen.DashStyle
        End Get
        Set(ByVal Value As DashStyle)
            myPen.DashStyle = Value
        End Set
    End Property

    ''' <summary>
    ''' The width is in pixels, not logical units, because the pen is applied after coordinates have
    ''' been converted to pixels.
    ''' </summary>
    Public Property DrawWidth() As Single
        Get
            Return myPen.Width
        End Get
        Set(ByVal Value As Single)
            myPen.Width = Value
        End Set
    End Property

    ''' <summary>
    ''' Caps stay on the pen for all later lines. The arrow methods reset both caps to NoAnchor
    ''' after drawing, which also drops a cap set here.
    ''' </summary>
    Public Sub EndCapStyle(ByVal C As LineCap)
        myPen.EndCap = C
    End Sub

    Public Sub StartCapStyle(ByVal C As LineCap)
        myPen.StartCap = C

    End Sub

    ''' <summary>
    ''' Color.FromArgb(alpha, colour) keeps the colour's RGB and replaces its alpha. The brush is
    ''' used only while FillStyle holds a hatch value. Setting FillStyle to a hatch value rebuilds
    ''' the brush, so FillStyle must be set first and this method called after it.
    ''' </summary>
    Public Sub SetHatchStyle(ByVal S As HatchStyle, ByVal ForeColor As Color, ByVal BackColor As Color, Optional ByVal ForeAlfa As Byte = 255, Optional ByVal BackAlfa As Byte = 255)
        Dim AlpaFCor As Color = Color.FromArgb(ForeAlfa, ForeColor)
        Dim AlpaBCor As Color = Color.FromArgb(BackAlfa, BackColor)
        myHatchBrush = New HatchBrush(S, AlpaFCor, AlpaBCor)

    End Sub

    ''' <summary>
    ''' Same body as SetHatchStyle, with the same order rule relative to FillStyle.
    ''' </summary>
    Public Sub SetFillStyle(ByVal S As HatchStyle, ByVal ForeColor As Color, ByVal BackColor As Color, Optional ByVal ForeAlfa As Byte = 255, Optional ByVal BackAlfa As Byte = 255)
        Dim AlpaFCor As Color = Color.FromArgb(ForeAlfa, ForeColor)
        Dim AlpaBCor As Color = Color.FromArgb(BackAlfa, BackColor)
        myHatchBrush = New HatchBrush(S, AlpaFCor, AlpaBCor)

    End Sub

    ''' <summary>
    ''' The hatch lines take the pen colour and the background takes the fill colour, each with its
    ''' current alpha.
    ''' </summary>
    Public Property HatchStyle() As HatchStyle
        Get
            Return myHatchBrush.HatchStyle
        End Get
        Set(ByVal Value As HatchStyle)
            Dim ForeColor As Color = myPen.Color
            Dim BackColor As Color = myBrush.Color
            myHatchBrush = New HatchBrush(Value, ForeColor, BackColor)
        End Set
    End Property

    ''' <summary>
    ''' Solid and transparent change only the fill brush's alpha and leave the hatch brush alone.
    ''' Every other value builds a hatch brush. Its lines use the pen colour and its background is
    ''' the fill colour at alpha 0, so only the lines cover what is underneath.
    ''' </summary>
    Public Property FillStyle() As Fill_Style
        Get
            Return FillStyleValue
        End Get
        Set(ByVal Value As Fill_Style)
            FillStyleValue = Value
            If Value = Fill_Style.vbFSSolid Then
                myBrush.Color = Color.FromArgb(255, myBrush.Color.R, myBrush.Color.G, myBrush.Color.B)
                Exit Property
            ElseIf Value = Fill_Style.vbFSTransparent Then
                myBrush.Color = Color.FromArgb(0, myBrush.Color.R, myBrush.Color.G, myBrush.Color.B)
                Exit Property
            End If
            ' Despite its name, this local becomes the hatch background, and alpha 0 makes it
            ' see-through.
            Dim ForeColor As Color = Color.FromArgb(0, myBrush.Color.R, myBrush.Color.G, myBrush.Color.B)
            Dim Pattern As HatchStyle
            ' Each of the six hatch values of Fill_Style maps to one GDI+ pattern. Solid and
            ' transparent have already returned above.
            If Value = Fill_Style.VbHorizontalLine Then
                Pattern = HatchStyle.DarkHorizontal
            ElseIf Value = Fill_Style.VbVerticalLine Then
                Pattern = HatchStyle.DarkVertical
            ElseIf Value = Fill_Style.VbUpwardDiagonal Then
                Pattern = HatchStyle.BackwardDiagonal
            ElseIf Value = Fill_Style.VbDownwardDiagonal Then
                Pattern = HatchStyle.ForwardDiagonal
            ElseIf Value = Fill_Style.VbCross Then
                Pattern = HatchStyle.Cross
            ElseIf Value = Fill_Style.VbDiagonalCross Then
                Pattern = HatchStyle.DiagonalCross
            End If
            myHatchBrush = New HatchBrush(Pattern, myPen.Color, ForeColor)

        End Set
    End Property

    ''' <summary>
    ''' Reads and sets the pen's alpha, not the fill brush's. Setting False does nothing.
    ''' </summary>
    Public Property FillStyle_Solid() As Boolean
        Get
            Return myPen.Color.A = 255
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                myPen.Color = Color.FromArgb(255, myPen.Color.R, myPen.Color.G, myPen.Color.B)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Also works on the pen. True makes outlines invisible, and setting False does nothing.
    ''' </summary>
    Public Property FillStyle_Transparent() As Boolean
        Get
            Return myPen.Color.A = 0
        End Get
        Set(ByVal Value As Boolean)
            If Value Then
                myPen.Color = Color.FromArgb(0, myPen.Color.R, myPen.Color.G, myPen.Color.B)
            End If
        End Set
    End Property


    ''' <summary>
    ''' Replaces the whole brush colour, alpha included. Under a solid style, an alpha of 0 means no
    ''' fill is drawn.
    ''' </summary>
    Public Property FillColor() As Color
        Get
            Return myBrush.Color
        End Get
        Set(ByVal Value As Color)
            myBrush.Color = Value
        End Set
    End Property

    ''' <summary>
    ''' Keeps the fill RGB and replaces only the alpha.
    ''' </summary>
    Public Property FillColorAlfa() As Byte
        Get
            Return myBrush.Color.A
        End Get
        Set(ByVal Value As Byte)
            myBrush.Color = Color.FromArgb(Value, myBrush.Color.R, myBrush.Color.G, myBrush.Color.B)
        End Set
    End Property
    ''' <summary>
    ''' With AutoRedraw the bitmap is cleared to BackColor. Otherwise Refresh repaints the control,
    ''' which wipes anything drawn straight to the screen.
    ''' </summary>
    Public Sub Cls()
        If AutoRedrawSw Then
            g.Clear(Me.BackColor)
        Else
            Me.Refresh()
        End If
    End Sub

#Region "描画の開始"
    'ここから描画関数
    'Lineメソッドなど色々あり
    'どのコントロールにも使用できる
    Public Sub DrawCross(ByVal X1 As Single, ByVal Y1 As Single, _
        ByVal X2 As Single, ByVal Y2 As Single, _
        Optional ByVal C As Object = Nothing, Optional ByVal Cx As Object = Nothing, Optional ByVal Cy As Object = Nothing)
        ' The colour override lasts only for this call. Cx and Cy are Objects so that leaving them
        ' out can be detected, and they default to the box centre. Example: DrawCross(0,0,10,20)
        ' draws a vertical line at X=5 from Y=0 to 20 and a horizontal line at Y=10 from X=0 to
        ' 10. CurrentX and CurrentY end at (10,10).
        Dim CorSv As Color = myPen.Color
        If Not IsNothing(C) Then
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        If IsNothing(Cx) Then
            Cx = (X1 + X2) / 2
        End If
        If IsNothing(Cy) Then
            Cy = (Y1 + Y2) / 2
        End If
        Line(Cx, Y1, Cx, Y2)
        Line(X1, Cy, X2, Cy)

        myPen.Color = CorSv
    End Sub

    Public Sub DrawAxis(ByVal X1 As Single, ByVal Y1 As Single, _
        ByVal X2 As Single, ByVal Y2 As Single, _
        Optional ByVal C As Object = Nothing, Optional ByVal Cx As Object = Nothing, Optional ByVal Cy As Object = Nothing)
        ' Like DrawCross, but each axis ends in an arrowhead at its X2/Y2 end and a round dot at
        ' its start. DrawArrow2 does not move CurrentX or CurrentY.
        Dim CorSv As Color = myPen.Color
        If Not IsNothing(C) Then
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        If IsNothing(Cx) Then
            Cx = (X1 + X2) / 2
        End If
        If IsNothing(Cy) Then
            Cy = (Y1 + Y2) / 2
        End If
        DrawArrow2(Cx, Y1, Cx, Y2)
        DrawArrow2(X1, Cy, X2, Cy)

        myPen.Color = CorSv
    End Sub

    ''' <summary>
    ''' Puts arrowheads at both ends. AdjustableArrowCap(3,5) is scaled by the pen width, so wider
    ''' pens give bigger heads. CurrentX and CurrentY are left unchanged.
    ''' </summary>
    Public Sub DrawArrow(ByVal X1 As Object, ByVal Y1 As Object, ByVal X2 As Object, ByVal Y2 As Object, Optional ByVal Color As Object = Nothing)
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        Dim CorSv As Color = myPen.Color
        If Not IsNothing(Color) Then
            myPen.Color = DirectCast(Color, Drawing.Color)
        End If
        myPen.CustomStartCap = New AdjustableArrowCap(3, 5)
        myPen.CustomEndCap = New AdjustableArrowCap(3, 5)
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)

        ' Resetting both caps to NoAnchor clears the arrowheads from the shared pen before the
        ' next call draws with it.
        myPen.EndCap = LineCap.NoAnchor
        myPen.StartCap = LineCap.NoAnchor
        myPen.Color = CorSv

    End Sub

    ''' <summary>
    ''' Arrowhead at the start point and a round dot at the end point.
    ''' </summary>
    Public Sub DrawArrow1(ByVal X1 As Object, ByVal Y1 As Object, ByVal X2 As Object, ByVal Y2 As Object, Optional ByVal Color As Object = Nothing)
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        Dim CorSv As Color = myPen.Color
        If Not IsNothing(Color) Then
            myPen.Color = DirectCast(Color, Drawing.Color)
        End If
        myPen.CustomStartCap = New AdjustableArrowCap(3, 5)
        myPen.EndCap = LineCap.RoundAnchor
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)

        myPen.EndCap = LineCap.NoAnchor
        myPen.StartCap = LineCap.NoAnchor
        myPen.Color = CorSv

    End Sub

    ''' <summary>
    ''' The mirror of DrawArrow1: a round dot at the start and an arrowhead at the end. The end
    ''' points are Singles here, unlike the Object parameters of DrawArrow and DrawArrow1.
    ''' </summary>
    Public Sub DrawArrow2(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, Optional ByVal Color As Object = Nothing)
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        Dim CorSv As Color = myPen.Color
        If Not IsNothing(Color) Then
            myPen.Color = DirectCast(Color, Drawing.Color)
        End If
        myPen.StartCap = LineCap.RoundAnchor
        myPen.CustomEndCap = New AdjustableArrowCap(3, 5)
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)


        myPen.EndCap = LineCap.NoAnchor
        myPen.StartCap = LineCap.NoAnchor
        myPen.Color = CorSv

    End Sub


    'ワイド表示
    Public Sub WideLine(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal W As Single, Optional ByRef Sw1 As Boolean = True, Optional ByRef Sw2 As Boolean = True)
        ' Draws a band W logical units wide as a four-corner polygon, so FillStyle decides its
        ' fill. W of 1 or less draws a plain line, and a zero-length segment draws nothing.
        If W > 1 Then
            Dim vx As Double = X2 - X1
            Dim vy As Double = Y2 - Y1
            Dim R As Double = Math.Sqrt(vx * vx + vy * vy)
            If R > 0 Then
                ' Polygon reads its arrays from index 1, so element 0 stays unused.
                Dim Px(4) As Single, Py(4) As Single
                vx = vx / R
                vy = vy / R
                vx = 0.5 * W * vx
                vy = 0.5 * W * vy

                ' (vx, vy) is the unit direction scaled to W/2, and (-vy, vx) is its normal.
                ' Example: from (0,0) to (10,0) with W=4, vx=2 and vy=0. The corners are then
                ' (0,2), (10,2), (10,-2) and (0,-2).
                Px(1) = X1 - vy
                Py(1) = Y1 + vx
                Px(2) = X2 - vy
                Py(2) = Y2 + vx
                Px(3) = X2 + vy
                Py(3) = Y2 - vx
                Px(4) = X1 + vy
                Py(4) = Y1 - vx
                Polygon(Px, Py, 4)
                Dim CorSv As Color = myPen.Color
                Dim WidthSv As Single = myPen.Width
                ' With Sw1 or Sw2 False, a 2-pixel line in the fill colour is drawn over that
                ' end's outline edge. Bands laid end to end then meet without a visible seam.
                myPen.Color = myBrush.Color

                myPen.Width = 2
                If Sw1 = False Then
                    Line(Px(1), Py(1), Px(4), Py(4))
                End If
                If Sw2 = False Then
                    Line(Px(2), Py(2), Px(3), Py(3))
                End If
                myPen.Width = WidthSv
                myPen.Color = CorSv

            End If
        Else
            Line(X1, Y1, X2, Y2)
        End If

    End Sub
    '円弧
    Public Sub Draw_Arc(ByVal XX1 As Single, ByVal YY1 As Single, ByVal XX2 As Single, ByVal YY2 As Single, _
                         ByVal XX3 As Single, ByVal YY3 As Single)
        ' Finds the circle through the three points and draws the part between the first and
        ' second points. Circle draws it as a pie, so the two radii to the centre are drawn as
        ' well.
        Dim S1 As Single, S2 As Single
        Dim Thta1 As Single, Thta2 As Single
        Dim Cr As Single, Cx As Single, Cy As Single
        Z_CircleCxCyR(XX1, YY1, XX2, YY2, XX3, YY3, Cx, Cy, Cr)

        Dim Dx1 As Single = XX1 - Cx
        Dim Dy1 As Single = YY1 - Cy
        Thta1 = Z_SetRadThta(Dx1, Dy1)
        Dim Dx2 As Single = XX2 - Cx
        Dim Dy2 As Single = YY2 - Cy
        Thta2 = Z_SetRadThta(Dx2, Dy2)

        ' A negative orientation from Z_MawariPm swaps the start and end angles, so the arc
        ' follows the turning direction of the three points.
        If Z_MawariPm(XX1, YY1, XX2, YY2, XX3, YY3) >= 0 Then
            S1 = Thta1
            S2 = Thta2
        Else
            S1 = Thta2
            S2 = Thta1
        End If
        ' Converts the angles from radians to degrees, the unit Circle expects.
        Circle(Cx, Cy, Cr, , S1 * 180 / Math.PI, S2 * 180 / Math.PI)
    End Sub
    '中心点からの円弧
    Public Sub Draw_Arc2(ByVal Cx As Single, ByVal Cy As Single, ByVal XX1 As Single, ByVal YY1 As Single, ByVal XX2 As Single, ByVal YY2 As Single)
        ' The radius comes from the first point. The second point gives only the end direction, so
        ' it need not lie on the circle.
        Dim ReadSv As Single
        Dim Dy1 As Single, Dy2 As Single, Dx1 As Single, Dx2 As Single
        Dim Thta1 As Single, Thta2 As Single
        Dx1 = XX1 - Cx
        Dy1 = YY1 - Cy
        Dx2 = XX2 - Cx
        Dy2 = YY2 - Cy
        ' The projection of the second point onto the circle does not feed the angles below. Those
        ' come from Dx2 and Dy2, which are already fixed.
        ReadSv = Math.Sqrt(Dx1 * Dx1 + Dy1 * Dy1)
        Dim ReadSv2 As Single = Math.Sqrt(Dx2 * Dx2 + Dy2 * Dy2)
        If ReadSv2 > 0 Then
            XX2 = Cx + ReadSv * Dx2 / ReadSv2
            YY2 = Cy + ReadSv * Dy2 / ReadSv2
        End If

        ' Circle draws a pie from the first point's angle to the second's.
        Thta1 = Z_SetRadThta(Dx1, Dy1)
        Thta2 = Z_SetRadThta(Dx2, Dy2)
        Me.Circle(Cx, Cy, ReadSv, , Thta1 * 180 / Math.PI, Thta2 * 180 / Math.PI)

    End Sub

    ''' <summary>
    ''' Finds the circle centre as the crossing of the two chords' perpendicular bisectors. Each
    ''' bisector is held as two points: the chord midpoint plus and minus the chord vector turned 90
    ''' degrees. On return codes 1 and 2, R is not set and Cx, Cy hold the midpoint of the second
    ''' chord.
    ''' </summary>
    Private Function Z_CircleCxCyR(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, _
          ByVal X3 As Single, ByVal Y3 As Single, ByRef Cx As Single, _
          ByRef Cy As Single, ByRef R As Single) As Short
        Dim i As Integer
        Dim Dx As Single, Dy As Single
        ' Example: points (0,0), (2,0), (2,2). Bisector 1 runs through (1,-2) and (1,2). Bisector
        ' 2 runs through (4,1) and (0,1).
        Cx = (X1 + X2) / 2
        Cy = (Y1 + Y2) / 2
        Dx = X2 - X1
        Dy = Y2 - Y1
        Dim M1x1 As Single = Cx + Dy
        Dim m1y1 As Single = Cy - Dx
        Dim M1x2 As Single = Cx - Dy
        Dim m1y2 As Single = Cy + Dx
        Cx = (X2 + X3) / 2
        Cy = (Y2 + Y3) / 2
        Dx = X3 - X2
        Dy = Y3 - Y2
        Dim M2x1 As Single = Cx + Dy
        Dim m2y1 As Single = Cy - Dx
        Dim M2x2 As Single = Cx - Dy
        Dim m2y2 As Single = Cy + Dx
        i = 0  '戻り値(0:正常、1:三点直線上、2重複座標あり)
        ' If an end point of one bisector lies within 0.1 logical units of an end point of the
        ' other, that point is taken as the centre without solving.
        If Math.Abs(M1x1 - M2x1) <= 0.1F And Math.Abs(m1y1 - m2y1) <= 0.1F _
                Or Math.Abs(M1x1 - M2x2) <= 0.1F And Math.Abs(m1y1 - m2y2) <= 0.1F Then
            Cx = M1x1
            Cy = m1y1

        ElseIf Math.Abs(M1x2 - M2x1) <= 0.1F And Math.Abs(m1y2 - m2y1) <= 0.1F _
                Or Math.Abs(M1x2 - M2x2) <= 0.1F And Math.Abs(m1y2 - m2y2) <= 0.1F Then
            Cx = M1x2
            Cy = m1y2

        Else
            ' Dy and Dx are reused here as the Y spans of bisectors 2 and 1, and By1 and Bx1 are
            ' their X spans. Each slope is span Y over span X.
            Dy = m2y2 - m2y1
            Dx = m1y2 - m1y1
            Dim By1 As Single = M2x2 - M2x1

            Dim Bx1 As Single = M1x2 - M1x1

            ' Equal slopes mean parallel bisectors, so the points are collinear (return 1). The
            ' test runs only when neither bisector is vertical.
            If Bx1 * By1 <> 0 Then
                If Dy / By1 - Dx / Bx1 = 0 Then
                    Z_CircleCxCyR = 1
                    Exit Function
                End If
            End If
            ' Both bisectors vertical means both chords are horizontal. That is the case for
            ' coincident points and also for three points sharing one Y, and both give return code
            ' 2.
            If By1 = 0 And Bx1 = 0 Then
                Z_CircleCxCyR = 2
                Exit Function

            ElseIf Bx1 * By1 * Dx * Dy = 0 Then
                If Bx1 = 0 Then
                    Cx = M1x1
                    Cy = Dy * (Cx - M2x1) / By1 + m2y1

                ElseIf By1 = 0 Then
                    Cx = M2x1
                    Cy = Dx * (Cx - M1x1) / Bx1 + m1y1

                ElseIf Dx = 0 Then
                    Cy = m1y1
                    Cx = By1 * (Cy - m2y1) / Dy + M2x1

                ElseIf Dy = 0 Then
                    Cy = m2y1
                    Cx = Bx1 * (Cy - m1y1) / Dx + M1x1

                End If

            Else
                ' General case. Setting the two line equations y=(Dy/By1)(x-M2x1)+m2y1 and
                ' y=(Dx/Bx1)(x-M1x1)+m1y1 equal and solving gives x.
                Cx = (Dy * M2x1 / By1 - Dx * M1x1 / Bx1 + m1y1 - m2y1) / (Dy / By1 - Dx / Bx1)
                Cy = Dx * (Cx - M1x1) / Bx1 + m1y1
            End If
        End If

        ' The radius is measured to the first point.
        Dx = X1 - Cx
        Dy = Y1 - Cy
        R = Math.Sqrt(Dx * Dx + Dy * Dy)
        Z_CircleCxCyR = i

    End Function

    'ベクルト乗積の正負と%11%形状を取得() 
    Private Function Z_MawariPm(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, ByVal X3 As Single, ByVal Y3 As Single) As Short
        '座標戻り値(数値、符号)
        Dim Yzb1 As Single, Dy As Single

        ' Adds trapezoids under each edge down to the baseline Yzb1. For a closed triangle the
        ' baseline terms cancel, so only the sign of the traversal remains.
        If Y1 < Y2 Then
            Yzb1 = Y1

        Else
            Yzb1 = Y1
        End If
        If Y3 < Yzb1 Then
            Yzb1 = Y3
        End If
        ' Example: (0,0), (1,0), (0,1) sum to -0.5 and give -1. Points turning the other way give
        ' +1, and collinear points give 0.
        Dy = Yzb1 * 2
        Dim Bpz1 As Single = (X2 - X1) * (Y2 + Y1 - Dy) / 2
        Dim Bpz2 As Single = (X3 - X2) * (Y3 + Y2 - Dy) / 2
        Dim Bpz3 As Single = (X1 - X3) * (Y1 + Y3 - Dy) / 2
        Z_MawariPm = Math.Sign(Bpz1 + Bpz2 + Bpz3)

    End Function
    'Dx、Dy位置のラジアン角度を取得
    Function Z_SetRadThta(ByVal Dx As Single, ByVal Dy As Single) As Single
        ' Returns the direction of (Dx, Dy) in radians, in the range 0 to 2π. A zero vector
        ' returns 0.
        Dim Thta As Single
        If Dx = 0 And Dy = 0 Then
            Z_SetRadThta = Thta
            Exit Function
        End If
        If Dx = 0 Then
            If Dy > 0 Then
                Thta = Math.PI / 2
            Else
                Thta = 3 * Math.PI / 2
            End If
        ElseIf Dy = 0 Then
            If Dx > 0 Then
                Thta = 0
            Else
                Thta = Math.PI
            End If
        Else
            ' Atan covers only -π/2..π/2, so the quadrant is restored from the signs. Example:
            ' (-1,-1) gives π/4+π=5π/4, and (1,-1) gives -π/4+2π=7π/4.
            Thta = Math.Atan(Dy / Dx)
            If Dx > 0 Then
                If Dy > 0 Then
                    Thta = Thta
                Else
                    ' This constant is 2π.
                    Thta = 6.28318530717959 + Thta
                End If
            Else
                Thta = Math.PI + Thta
            End If
        End If
        Z_SetRadThta = Thta
    End Function


    '線
    Public Sub Line(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, _
                    Optional ByVal C As Object = Nothing, Optional ByVal BF As Object = Nothing)
        ' Any non-Nothing BF draws an axis-aligned box instead of a line, and FillStyleValue alone
        ' decides the fill. "BF" with a colour also copies that colour into the fill brush, and
        ' that change is not undone afterwards.
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
            If BF = "BF" Then
                myBrush.Color = DirectCast(C, System.Drawing.Color)
            End If

        End If

        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)

        ' CurrentX and CurrentY move to the second point whichever shape is drawn.
        If IsNothing(BF) Then
            g.DrawLine(myPen, PX1, PY1, PX2, PY2)
            CurrentX = X2
            CurrentY = Y2
        Else
            Dim Px1_sml As Single
            Dim Px2_big As Single
            Dim Py1_sml As Single
            Dim Py2_big As Single
            ' GDI+ draws nothing for negative widths or heights. The corners are sorted in pixel
            ' space, which also handles reversed logical axes.
            If PX1 > PX2 Then
                Px1_sml = PX2
                Px2_big = PX1
            Else
                Px1_sml = PX1
                Px2_big = PX2
            End If
            If PY1 > PY2 Then
                Py1_sml = PY2
                Py2_big = PY1
            Else
                Py1_sml = PY1
                Py2_big = PY2
            End If
            ' Fill first and outline second, so the border stays on top of the fill.
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillRectangle(myBrush, Px1_sml, Py1_sml, Px2_big - Px1_sml, Py2_big - Py1_sml)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillRectangle(myHatchBrush, Px1_sml, Py1_sml, Px2_big - Px1_sml, Py2_big - Py1_sml)
            End If
            g.DrawRectangle(myPen, Px1_sml, Py1_sml, Px2_big - Px1_sml, Py2_big - Py1_sml)

        End If

        ' Only the pen colour is restored. The fill brush keeps any colour given with "BF".
        If pen2 Then
            myPen.Color = CorSv
        End If

        CurrentX = X2
        CurrentY = Y2

    End Sub
    '四角
    Public Sub Box(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, _
                   Optional ByVal R As Single = 0, Optional ByVal C As Object = Nothing)
        ' Draws the rectangle between two corners. A positive R rounds the corners, R being given
        ' in logical X units.
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If

        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)

        Dim PX_sml As Single
        Dim PX_big As Single
        Dim PY_sml As Single
        Dim PY_big As Single
        If PX1 > PX2 Then
            PX_sml = PX2
            PX_big = PX1
        Else
            PX_sml = PX1
            PX_big = PX2
        End If
        If PY1 > PY2 Then
            PY_sml = PY2
            PY_big = PY1
        Else
            PY_sml = PY1
            PY_big = PY2
        End If
        ' Without rounding (R of 0 or less), this falls through to the plain rectangle in the Else
        ' branch.
        If R > 0 Then
            ' R is converted with the X scale only, so corners stay circular in pixels even when
            ' the axes have different scales.
            R = ToPixcel(R)
            Dim tuby As Single = 2 * R
            ' The rounded fill is built from three rectangles plus four quarter pies. Example:
            ' pixels 0..100 by 0..50 with R=10 gives a left strip x 0..10 and y 10..40, a
            ' full-height middle x 10..90, a right strip x 90..100, and pies in 20x20 corner
            ' squares.
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillRectangle(myBrush, PX_sml, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                    g.FillRectangle(myBrush, PX_sml + R, PY_sml, PX_big - PX_sml - 2 * R, PY_big - PY_sml)
                    g.FillRectangle(myBrush, PX_big - R, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                    g.FillPie(myBrush, PX_sml, PY_sml, tuby, tuby, 180, 90)
                    g.FillPie(myBrush, PX_big - tuby, PY_sml, tuby, tuby, 270, 90)
                    g.FillPie(myBrush, PX_big - tuby, PY_big - tuby, tuby, tuby, 0, 90)
                    g.FillPie(myBrush, PX_sml, PY_big - tuby, tuby, tuby, 90, 90)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillRectangle(myHatchBrush, PX_sml, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                g.FillRectangle(myHatchBrush, PX_sml + R, PY_sml, PX_big - PX_sml - 2 * R, PY_big - PY_sml)
                g.FillRectangle(myHatchBrush, PX_big - R, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                g.FillPie(myHatchBrush, PX_sml, PY_sml, tuby, tuby, 180, 90)
                g.FillPie(myHatchBrush, PX_big - tuby, PY_sml, tuby, tuby, 270, 90)
                g.FillPie(myHatchBrush, PX_big - tuby, PY_big - tuby, tuby, tuby, 0, 90)
                g.FillPie(myHatchBrush, PX_sml, PY_big - tuby, tuby, tuby, 90, 90)
            End If

            ' The outline is four straight edges shortened by R at each end, plus four 90-degree
            ' arcs in the same corner squares as the pies.
            g.DrawLine(myPen, PX_sml + R, PY_sml, PX_big - R, PY_sml)
            g.DrawLine(myPen, PX_sml + R, PY_big, PX_big - R, PY_big)
            g.DrawLine(myPen, PX_sml, PY_sml + R, PX_sml, PY_big - R)
            g.DrawLine(myPen, PX_big, PY_sml + R, PX_big, PY_big - R)

            g.DrawArc(myPen, PX_sml, PY_sml, tuby, tuby, 180, 90)
            g.DrawArc(myPen, PX_big - tuby, PY_sml, tuby, tuby, 270, 90)
            g.DrawArc(myPen, PX_big - tuby, PY_big - tuby, tuby, tuby, 0, 90)
            g.DrawArc(myPen, PX_sml, PY_big - tuby, tuby, tuby, 90, 90)
        Else

            ' Plain box: the same fill rules as Line with BF.
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillRectangle(myBrush, PX_sml, PY_sml, PX_big - PX_sml, PY_big - PY_sml)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillRectangle(myHatchBrush, PX_sml, PY_sml, PX_big - PX_sml, PY_big - PY_sml)
            End If
            g.DrawRectangle(myPen, PX_sml, PY_sml, PX_big - PX_sml, PY_big - PY_sml)
        End If

        If pen2 Then
            myPen.Color = CorSv
        End If

        CurrentX = X2
        CurrentY = Y2

    End Sub
    Public Sub Rectangle(ByVal X1 As Single, ByVal Y1 As Single, ByVal W As Single, ByVal H As Single, Optional ByVal R As Single = 0, _
                            Optional ByVal C As Object = Nothing)
        ' Same drawing as Box, but the second corner is the first plus W and H. CurrentX and
        ' CurrentY end at (X1+W, Y1+H).
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        ' A negative W or H is fine: the corners are sorted after conversion to pixels.
        Dim X2 As Single, Y2 As Single
        X2 = X1 + W
        Y2 = Y1 + H
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)


        Dim PX_sml As Single
        Dim PX_big As Single
        Dim PY_sml As Single
        Dim PY_big As Single
        If PX1 > PX2 Then
            PX_sml = PX2
            PX_big = PX1
        Else
            PX_sml = PX1
            PX_big = PX2
        End If
        If PY1 > PY2 Then
            PY_sml = PY2
            PY_big = PY1
        Else
            PY_sml = PY1
            PY_big = PY2
        End If
        ' Same rounded-corner build as in Box. R is in logical X units.
        If R > 0 Then
            R = ToPixcel(R)
            Dim tuby As Single = 2 * R
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillRectangle(myBrush, PX_sml, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                    g.FillRectangle(myBrush, PX_sml + R, PY_sml, PX_big - PX_sml - 2 * R, PY_big - PY_sml)
                    g.FillRectangle(myBrush, PX_big - R, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                    g.FillPie(myBrush, PX_sml, PY_sml, tuby, tuby, 180, 90)
                    g.FillPie(myBrush, PX_big - tuby, PY_sml, tuby, tuby, 270, 90)
                    g.FillPie(myBrush, PX_big - tuby, PY_big - tuby, tuby, tuby, 0, 90)
                    g.FillPie(myBrush, PX_sml, PY_big - tuby, tuby, tuby, 90, 90)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillRectangle(myHatchBrush, PX_sml, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                g.FillRectangle(myHatchBrush, PX_sml + R, PY_sml, PX_big - PX_sml - 2 * R, PY_big - PY_sml)
                g.FillRectangle(myHatchBrush, PX_big - R, PY_sml + R, R, PY_big - PY_sml - 2 * R)
                g.FillPie(myHatchBrush, PX_sml, PY_sml, tuby, tuby, 180, 90)
                g.FillPie(myHatchBrush, PX_big - tuby, PY_sml, tuby, tuby, 270, 90)
                g.FillPie(myHatchBrush, PX_big - tuby, PY_big - tuby, tuby, tuby, 0, 90)
                g.FillPie(myHatchBrush, PX_sml, PY_big - tuby, tuby, tuby, 90, 90)
            End If

            g.DrawLine(myPen, PX_sml + R, PY_sml, PX_big - R, PY_sml)
            g.DrawLine(myPen, PX_sml + R, PY_big, PX_big - R, PY_big)
            g.DrawLine(myPen, PX_sml, PY_sml + R, PX_sml, PY_big - R)
            g.DrawLine(myPen, PX_big, PY_sml + R, PX_big, PY_big - R)

            g.DrawArc(myPen, PX_sml, PY_sml, tuby, tuby, 180, 90)
            g.DrawArc(myPen, PX_big - tuby, PY_sml, tuby, tuby, 270, 90)
            g.DrawArc(myPen, PX_big - tuby, PY_big - tuby, tuby, tuby, 0, 90)
            g.DrawArc(myPen, PX_sml, PY_big - tuby, tuby, tuby, 90, 90)
        Else
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillRectangle(myBrush, PX_sml, PY_sml, PX_big - PX_sml, PY_big - PY_sml)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillRectangle(myHatchBrush, PX_sml, PY_sml, PX_big - PX_sml, PY_big - PY_sml)
            End If
            g.DrawRectangle(myPen, PX_sml, PY_sml, PX_big - PX_sml, PY_big - PY_sml)
        End If

        If pen2 Then
            myPen.Color = CorSv
        End If

        CurrentX = X2
        CurrentY = Y2

    End Sub

    Public Sub Line_STEP(ByVal X1 As Single, ByVal Y1 As Single, ByVal W As Single, ByVal H As Single, _
                    Optional ByVal C As Object = Nothing, Optional ByVal BF As Object = Nothing)
        ' Line with the second point given as an offset: (X1+W, Y1+H). The BF and colour rules
        ' match Line, including the lasting brush colour for "BF".
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
            ' The fill brush colour changed here is not restored when the call ends.
            If BF = "BF" Then
                myBrush.Color = DirectCast(C, System.Drawing.Color)
            End If

        End If
        Dim X2 As Single, Y2 As Single
        X2 = X1 + W
        Y2 = Y1 + H

        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)

        ' With BF Nothing this is a plain line, and any other BF value draws a box.
        If IsNothing(BF) Then
            g.DrawLine(myPen, PX1, PY1, PX2, PY2)
        Else
            ' GDI+ draws nothing for a negative width or height, so the corners are sorted.
            If PX1 > PX2 Then Swap(PX1, PX2)
            If PY1 > PY2 Then Swap(PY1, PY2)
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillRectangle(myBrush, PX1, PY1, PX2 - PX1, PY2 - PY1)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillRectangle(myHatchBrush, PX1, PY1, PX2 - PX1, PY2 - PY1)
            End If

            g.DrawRectangle(myPen, PX1, PY1, PX2 - PX1, PY2 - PY1)

        End If
        If pen2 Then
            myPen.Color = CorSv
        End If
        CurrentX = X2
        CurrentY = Y2

    End Sub

    '矢印
    Public Sub Arrow1(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, _
                    Optional ByVal C As Object = Nothing)
        ' Draws a line with an arrowhead at the start point. The head uses a height of 10 rather
        ' than the 5 used by the other arrows, so it is longer.
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        ' Only the start cap is reset afterwards, so an end cap set through EndCapStyle stays in
        ' place.
        myPen.CustomStartCap = New AdjustableArrowCap(3, 10)
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)
        ' Assigning NoAnchor replaces the custom start cap on the shared pen.
        myPen.StartCap = LineCap.NoAnchor
        If pen2 Then
            myPen.Color = CorSv
        End If
        CurrentX = X2
        CurrentY = Y2

    End Sub
    Public Sub Arrow2(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, _
                        Optional ByVal C As Object = Nothing)
        ' Draws a line with an arrowhead at the end point. Only the end cap is reset afterwards.
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        ' The arrow size is scaled by the pen width, as in the other arrow methods.
        myPen.CustomEndCap = New AdjustableArrowCap(3, 5)
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)

        myPen.EndCap = LineCap.NoAnchor
        If pen2 Then
            myPen.Color = CorSv
        End If
        CurrentX = X2
        CurrentY = Y2

    End Sub
    Public Sub Arrow(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, _
                        Optional ByVal C As Object = Nothing)
        ' Draws a line with arrowheads at both ends. Unlike DrawArrow, it takes Single coordinates
        ' and updates CurrentX and CurrentY.
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)

        ' Both caps are set before drawing and reset to NoAnchor right after, so the heads affect
        ' only this line.
        myPen.CustomStartCap = New AdjustableArrowCap(3, 5)
        myPen.CustomEndCap = New AdjustableArrowCap(3, 5)
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)

        myPen.EndCap = LineCap.NoAnchor
        myPen.StartCap = LineCap.NoAnchor
        If pen2 Then
            myPen.Color = CorSv
        End If

        CurrentX = X2
        CurrentY = Y2

    End Sub

    Public Sub SunpouLine(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, Optional ByVal C As Object = Nothing, _
                          Optional ByVal vAlign As Short = 1)
        ' Draws a line with round dots at both ends and labels it with its own length, measured in
        ' logical units. The colour override applies to both the line and the text, and both are
        ' restored afterwards.
        Dim pen2 As Boolean
        Dim CorSv As Color, FontCorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            FontCorSv = myFontBrush.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
            myFontBrush.Color = DirectCast(C, System.Drawing.Color)
        End If

        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        ' The round anchors are cleared straight after the line so they do not carry over to later
        ' drawing.
        myPen.EndCap = LineCap.RoundAnchor
        myPen.StartCap = LineCap.RoundAnchor
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)
        myPen.EndCap = LineCap.NoAnchor
        myPen.StartCap = LineCap.NoAnchor


        ' The length uses logical coordinates, not pixels. Example: (0,0) to (3,4) is labelled
        ' "5".
        Dim D As Single
        D = Math.Sqrt((X2 - X1) ^ 2 + (Y2 - Y1) ^ 2)
        ' The label is centred (TextAlign 2) on the segment's midpoint and turned along it. vAlign
        ' 1 raises it by its own height so it sits above the line.
        Me.Print(D.ToString(), X1, Y1, X2, Y2, 2, vAlign)
        If pen2 Then
            myPen.Color = CorSv
            myFontBrush.Color = FontCorSv

        End If

        CurrentX = X2
        CurrentY = Y2

    End Sub

    Public Sub SunpouLineOnly(ByVal X1 As Single, ByVal Y1 As Single, ByVal X2 As Single, ByVal Y2 As Single, Optional ByVal C As Object = Nothing)
        ' The same line as SunpouLine with round dots at both ends, but without the length label.
        Dim pen2 As Boolean
        Dim CorSv As Color, FontCorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            FontCorSv = myFontBrush.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
            myFontBrush.Color = DirectCast(C, System.Drawing.Color)
        End If

        Dim PX1 As Single, PY1 As Single
        XYtoPixcel(X1, Y1, PX1, PY1)
        Dim PX2 As Single, PY2 As Single
        XYtoPixcel(X2, Y2, PX2, PY2)
        ' The caps are set only around this one DrawLine call.
        myPen.EndCap = LineCap.RoundAnchor
        myPen.StartCap = LineCap.RoundAnchor
        g.DrawLine(myPen, PX1, PY1, PX2, PY2)
        myPen.EndCap = LineCap.NoAnchor
        myPen.StartCap = LineCap.NoAnchor


        If pen2 Then
            myPen.Color = CorSv
            myFontBrush.Color = FontCorSv

        End If

        CurrentX = X2
        CurrentY = Y2

    End Sub


    Public Sub Circle(ByVal Cx As Single, ByVal Cy As Single, ByVal R As Single, _
                    Optional ByVal C As Object = Nothing, Optional ByVal Thta1 As Object = Nothing, Optional ByVal Thta2 As Object = Nothing, _
                    Optional ByVal Aspect As Single = 1)
        ' Cx and Cy are logical and are converted to a pixel centre. R uses the X scale.
        Dim PX As Single, PY As Single
        XYtoPixcel(Cx, Cy, PX, PY)

        ' Aspect scales only the vertical radius, in pixels.
        Dim pR As Single = ToPixcel(R, 1)
        Dim pR2 As Single = Aspect * pR
        ' GDI+ takes the bounding box, so its corner is the centre minus the radii. Example:
        ' centre pixel (100,100), pR=20 and Aspect 0.5 give the box (80, 90, 40, 20).
        PX = PX - pR
        PY = PY - pR2
        pR = 2 * pR
        pR2 = 2 * pR2
        Dim pen2 As Boolean
        Dim CorSv As Color
        If Not IsNothing(C) Then
            pen2 = True
            CorSv = myPen.Color
            myPen.Color = DirectCast(C, System.Drawing.Color)
        End If
        ' Thta1 and Thta2 are Objects so that leaving them out gives a full ellipse. Given angles
        ' are in degrees.
        If IsNothing(Thta1) Then
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillEllipse(myBrush, PX, PY, pR, pR2)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillEllipse(myHatchBrush, PX, PY, pR, pR2)
            End If
            g.DrawEllipse(myPen, PX, PY, pR, pR2)
        Else
            ' GDI+ measures angles clockwise in Y-down pixels, so the angles are negated. This
            ' matches the logical angles of Draw_Arc only when logical Y grows upward and X
            ' rightward.
            Dim Thta_1 As Single = -Thta1
            Dim Thta_2 As Single = -(Thta2 - Thta1)
            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillPie(myBrush, PX, PY, pR, pR2, Thta_1, Thta_2)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillPie(myHatchBrush, PX, PY, pR, pR2, Thta_1, Thta_2)
            End If
            g.DrawPie(myPen, PX, PY, pR, pR2, Thta_1, Thta_2)
        End If

        If pen2 Then
            myPen.Color = CorSv
        End If

        CurrentX = Cx
        CurrentY = Cy

    End Sub
    '多角形 (要素数  N-1  合計頂点数 N)
    Public Sub Polygon(ByVal X() As Single, ByVal Y() As Single, ByVal N As Integer)
        ' Vertices are read from X(1)..X(N) and Y(1)..Y(N), so the arrays need at least N+1
        ' elements. Index 0 is ignored.
        Dim Px As Single, Py As Single

        ' With fewer than 3 vertices nothing is drawn and CurrentX and CurrentY stay as they were.
        If N >= 3 Then
            ' Points are whole pixels, so the converted Single coordinates are rounded when each
            ' Point is built.
            Dim pnt(N - 1) As Point
            For i As Integer = 0 To N - 1
                XYtoPixcel(X(i + 1), Y(i + 1), Px, Py)
                pnt(i) = New Point(Px, Py)
            Next

            If FillStyleValue = Fill_Style.vbFSSolid Then
                If myBrush.Color.A > 0 Then
                    g.FillPolygon(myBrush, pnt)
                End If
            ElseIf FillStyleValue <> Fill_Style.vbFSTransparent Then
                g.FillPolygon(myHatchBrush, pnt)
            End If
            g.DrawPolygon(myPen, pnt)


            ' CurrentX and CurrentY move to the last vertex.
            CurrentX = X(N)
            CurrentY = Y(N)

        End If

    End Sub
    '線（頂点０の位置が変化しない）要素数　N-1  合計頂点数 N
    Public Sub Lines(ByVal X() As Single, ByVal Y() As Single, ByVal N As Integer)
        ' Draws an open polyline through vertices 1..N, with the same 1-based arrays and pixel
        ' rounding as Polygon. At least 2 vertices are needed.
        Dim Px As Single, Py As Single

        If N >= 2 Then
            Dim pnt(N - 1) As Point
            For i As Integer = 0 To N - 1
                XYtoPixcel(X(i + 1), Y(i + 1), Px, Py)
                pnt(i) = New Point(Px, Py)
            Next

            ' The round join stays set on the shared pen for every later outline.
            myPen.LineJoin = LineJoin.Round
            g.DrawLines(myPen, pnt)
            CurrentX = X(N)
            CurrentY = Y(N)
        End If

    End Sub

#End Region

#Region "文字書き込み"

    ''' <summary>
    ''' The font size is in points. Each font setter builds a new Font, because Font objects cannot
    ''' be changed in place.
    ''' </summary>
    Public Sub SetFont(ByVal FontName As String, Optional ByVal FontSize As Single = 10, _
                  Optional ByVal FontStyle As FontStyle = FontStyle.Regular)
        myFont = New Font(FontName, FontSize, FontStyle)
    End Sub

    ''' <summary>
    ''' Keeps the current size and style and changes only the family.
    ''' </summary>
    Public Sub SetFontName(ByVal FontName As String)
        Dim FSize As Single = myFont.Size
        Dim FStyle As FontStyle = myFont.Style
        myFont = New Font(FontName, FSize, FStyle)
    End Sub

    Public Sub SetFontSize(ByVal FontSize As Single)
        ' Keeps the current family and style and changes only the size.
        Dim FName As String = myFont.FontFamily.Name
        Dim FStyle As FontStyle = myFont.Style
        myFont = New Font(FName, FontSize, FStyle)
    End Sub


    ''' <summary>
    ''' The setter keeps the size and style, like SetFontName.
    ''' </summary>
    Public Property FontName() As String
        Get
            Return myFont.Name
        End Get
        Set(ByVal Value As String)
            Dim FSize As Single = myFont.Size
            Dim FStyle As FontStyle = myFont.Style
            myFont = New Font(Value, FSize, FStyle)
        End Set
    End Property
    ''' <summary>
    ''' The setter keeps the family and style, like SetFontSize.
    ''' </summary>
    Public Property FontSize() As Single
        Get
            Return myFont.Size
        End Get
        Set(ByVal Value As Single)
            Dim FName As String = myFont.FontFamily.Name
            Dim FStyle As FontStyle = myFont.Style
            myFont = New Font(FName, Value, FStyle)
        End Set
    End Property

    Public Sub Print(ByVal Moji As String, Optional ByVal Sx As Object = Nothing, _
                                           Optional ByVal Sy As Single = 0, _
                                           Optional ByVal Sx2 As Object = Nothing, _
                                           Optional ByVal Sy2 As Single = 0, _
                                           Optional ByVal TextAlign As Byte = 0, _
                                           Optional ByVal vAlign As Byte = 0)
        ' Sx is an Object so that leaving it out can be detected. The text then goes at CurrentX,
        ' CurrentY, and any Sy passed is ignored.
        If IsNothing(Sx) Then
            Sx = CurrentX
            Sy = CurrentY
        End If

        Dim X1 As Single, Y1 As Single
        XYtoPixcel(Sx, Sy, X1, Y1)

        If IsNothing(Sx2) Then
            ' Without a second point the text is placed unrotated around its anchor. TextAlign: 0
            ' = left edge, 1 = right edge, 2 = centred. vAlign: 0 = top, 1 = bottom, 2 = middle.
            ' Example: text 40 pixels wide with TextAlign 2 at pixel 100 starts at 80.
            Dim siz As SizeF = g.MeasureString(Moji, myFont)

            If TextAlign = 1 Then
                X1 = X1 - siz.Width
            ElseIf TextAlign = 2 Then
                X1 = X1 - siz.Width / 2
            End If

            If vAlign = 1 Then
                Y1 = Y1 - siz.Height
            ElseIf vAlign = 2 Then
                Y1 = Y1 - siz.Height / 2
            End If

            g.DrawString(Moji, myFont, myFontBrush, X1, Y1)

        Else

            ' With a second point, the origin moves to the segment's midpoint and the text is
            ' turned along the segment.
            Dim X2 As Single, Y2 As Single
            XYtoPixcel(Sx2, Sy2, X2, Y2)
            Dim X3 As Single = (X1 + X2) / 2
            Dim Y3 As Single = (Y1 + Y2) / 2
            g.TranslateTransform(X3, Y3)
            g.ScaleTransform(1, 1)
            Dim Kakudo As Integer
            ' Atan returns only -90..90 degrees, so the text never comes out upside down. A
            ' vertical segment gets 270 when it runs down the screen and 90 when it runs up. The
            ' angle is rounded to whole degrees.
            If X2 - X1 <> 0 Then
                Kakudo = CInt(Math.Atan((Y2 - Y1) / (X2 - X1)) * 180 / Math.PI)
            ElseIf Y2 > Y1 Then
                Kakudo = 270
            ElseIf Y2 < Y1 Then
                Kakudo = 90
            Else
                Kakudo = 0
            End If
            g.RotateTransform(Kakudo)

            Dim siz As SizeF = g.MeasureString(Moji, myFont)


            ' The alignment offsets are applied in the rotated frame, relative to the midpoint.
            If TextAlign = 1 Then
                X3 = -siz.Width
            ElseIf TextAlign = 2 Then
                X3 = -siz.Width / 2
            Else
                X3 = 0
            End If

            If vAlign = 1 Then
                Y3 = -siz.Height
            ElseIf vAlign = 2 Then
                Y3 = -siz.Height / 2
            Else
                Y3 = 0
            End If

            g.DrawString(Moji, myFont, myFontBrush, X3, Y3)
            ' This clears every transform on g, not just the ones set above.
            g.ResetTransform()

        End If

        ' CurrentX and CurrentY are left at the start anchor, not at the second point.
        CurrentX = Sx
        CurrentY = Sy

    End Sub

    ''' <summary>
    ''' Measures in pixels with the current font. Unless PixcelSw is True, the width is converted to
    ''' logical units with the X scale. Example: 50 pixels at 2 pixels per unit gives 25.
    ''' </summary>
    Public Function TextWidth(ByVal Moji As String, Optional ByVal PixcelSw As Boolean = False) As Single
        If PixcelSw Then
            TextWidth = g.MeasureString(Moji, myFont).Width

        Else
            TextWidth = ToScale(g.MeasureString(Moji, myFont).Width)

        End If

    End Function

    Public Function TextHeight(ByVal Moji As String, Optional ByVal PixcelSw As Boolean = False) As Single
        If PixcelSw Then
            TextHeight = g.MeasureString(Moji, myFont).Height

        Else
            ' Uses the Y scale. With Y growing upward the result is negative.
            TextHeight = ToScale(g.MeasureString(Moji, myFont).Height, 2)
        End If

    End Function

#End Region

#Region "写真を表示"
    'ピクチャの出力に使用
    Public Sub PaintPicture(ByVal Img As System.Drawing.Image, _
                            ByVal X1 As Single, ByVal Y1 As Single, _
                            ByVal Width1 As Single, ByVal Height1 As Single, _
                            Optional ByVal X2 As Single = 0, _
                            Optional ByVal Y2 As Single = 0, _
                            Optional ByVal Width2 As Single = 0, _
                            Optional ByVal Height2 As Single = 0)

        ' All positions and sizes are logical and are converted with this control's mapping. The
        ' source rectangle is converted the same way before being used as image pixels.
        Dim SPX As Single, SPY As Single, SWidth As Single, SHeight As Single
        Dim DPX As Single, DPY As Single, DWidth As Single, DHeight As Single
        ' The source rectangle is used only when both Width2 and Height2 are positive. Otherwise
        ' the whole image is stretched into the destination.
        If Width2 > 0 And Height2 > 0 Then
            XYtoPixcel(X2, Y2, SPX, SPY)
            SWidth = ToPixcel(Width2, 1)
            SHeight = ToPixcel(Height2, 2)
            Dim SRect As New RectangleF(SPX, SPY, SWidth, SHeight)
            XYtoPixcel(X1, Y1, DPX, DPY)
            DWidth = ToPixcel(Width1, 1)
            DHeight = ToPixcel(Height1, 2)
            Dim DRect As New RectangleF(DPX, DPY, DWidth, DHeight)
            ' Nearest-neighbour scaling keeps pixels sharp. The mode stays set on g for later
            ' image draws.
            g.InterpolationMode = InterpolationMode.NearestNeighbor
            g.DrawImage(Img, DRect, SRect, System.Drawing.GraphicsUnit.Pixel)
        Else
            XYtoPixcel(X1, Y1, DPX, DPY)
            DWidth = ToPixcel(Width1, 1)
            DHeight = ToPixcel(Height1, 2)
            Dim DRect As New RectangleF(DPX, DPY, DWidth, DHeight)
            g.InterpolationMode = InterpolationMode.NearestNeighbor
            g.DrawImage(Img, DRect)

        End If
    End Sub

#End Region

#Region "マウス"
    'マウス（座標取得のみ）
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' X and Y are recalculated before the base call raises the MouseDown event, so handlers of
        ' that event read the position of this mouse event.
        Dim tx As Single = e.X   'Mouse座標（ピクチャボックス）
        Dim ty As Single = e.Y
        XYtoScale(tx, ty, X, Y)
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        ' The same conversion as in OnMouseDown, so X and Y also follow the pointer during moves
        ' and on release.
        Dim tx As Single = e.X   'Mouse座標（ピクチャボックス）
        Dim ty As Single = e.Y
        XYtoScale(tx, ty, X, Y)
        MyBase.OnMouseMove(e)
    End Sub
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        Dim tx As Single = e.X   'Mouse座標（ピクチャボックス）
        Dim ty As Single = e.Y
        XYtoScale(tx, ty, X, Y)
        MyBase.OnMouseUp(e)
    End Sub
#End Region

#Region "位置または数値の変換"
    'CFormよりコピー
    Public Property AutoRedraw() As Boolean
        Get
            ' Changing this property disposes the old g. Anything drawn through the old target is
            ' not carried over.
            Return AutoRedrawSw
        End Get
        Set(ByVal Value As Boolean)
            AutoRedrawSw = Value
            ' Turning this on or off always disposes the current graphics first, even when the
            ' value does not change.
            g.Dispose()
            If Value Then
                ' A new bitmap at the current control size replaces the old one, so earlier bitmap
                ' drawing is lost.
                canvas = New Bitmap(Me.Width, Me.Height)
                g = Graphics.FromImage(canvas)
                g.SmoothingMode = SmoothingMode.HighQuality
            Else
                ' The bitmap reaches the screen only here, when AutoRedraw is turned off and the
                ' canvas becomes the control's Image.
                Me.Image = canvas
                ' Making the window here, before the control is on its form, would give it a
                ' window of its own outside the form.
                g = If(IsHandleCreated, Me.CreateGraphics, Graphics.FromImage(canvas))
                g.SmoothingMode = SmoothingMode.HighQuality

            End If

        End Set
    End Property

    ''' <summary>
    ''' S1=0 turns a logical X length into pixels. Any other S1 turns pixels into logical units. S2
    ''' is not used. Example: with 2 pixels per unit, ScaleX(5,0,0) is 10.
    ''' </summary>
    Public Function ScaleX(ByVal X As Single, ByVal S1 As Byte, ByVal S2 As Byte) As Single

        If S1 = 0 Then
            ScaleX = ToPixcel(X, 1)
        Else
            ScaleX = ToScale(X, 1)
        End If

    End Function
    Public Function ScaleY(ByVal Y As Single, ByVal S1 As Byte, ByVal S2 As Byte) As Single

        If S1 = 0 Then
            ScaleY = ToPixcel(Y, 2)
        Else
            ScaleY = ToScale(Y, 2)
        End If

    End Function

    'Xs座標（実座標）から ScaleX座標（Pictureの座標）への変換
    Private Sub XYtoPixcel(ByVal X As Single, ByVal Y As Single, ByRef Px As Single, ByRef Py As Single)
        ' A linear map with an offset. Example: ScaleX1=-50, ScaleX2=150 on a 200-pixel width
        ' gives one pixel per unit, so X=0 lands on pixel 50.
        Dim Wx As Single = Me.Width / (ScaleX2 - ScaleX1)
        Dim Hy As Single = Me.Height / (ScaleY2 - ScaleY1)
        Px = (X - ScaleX1) * Wx
        Py = (Y - ScaleY1) * Hy
    End Sub
    '実尺Dを ScaleX座標（Pictureの座標）への変換
    Public Function ToPixcel(ByVal D As Single, Optional ByVal XY As Byte = 1) As Single
        ' Converts a length, with no offset. Its sign follows the axis direction, so on a Y-up
        ' scale ToPixcel(d, 2) is negative.
        If XY = 1 Then  'X軸方向
            Dim Wx As Single = Me.Width / (ScaleX2 - ScaleX1)
            ToPixcel = D * Wx
        Else            'Y軸方向
            Dim Hy As Single = Me.Height / (ScaleY2 - ScaleY1)
            ToPixcel = D * Hy
        End If

    End Function
    Public Function ToPixcelX(ByVal X As Single) As Single
        Dim Wx As Single = Me.Width / (ScaleX2 - ScaleX1)
        ToPixcelX = (X - ScaleX1) * Wx

    End Function
    Public Function ToPixcelY(ByVal Y As Single) As Single
        Dim Hy As Single = Me.Height / (ScaleY2 - ScaleY1)
        ToPixcelY = (Y - ScaleY1) * Hy

    End Function


    'PictureBox座標からScale座標への変換
    Private Sub XYtoScale(ByRef X As Single, ByRef Y As Single, ByRef Sx As Single, ByRef Sy As Single)
        ' The inverse of XYtoPixcel. X and Y are ByRef but only read.
        Dim Wx As Single = (ScaleX2 - ScaleX1) / Me.Width
        Dim Hy As Single = (ScaleY2 - ScaleY1) / Me.Height
        Sx = ScaleX1 + X * Wx
        Sy = ScaleY1 + Y * Hy
    End Sub
    '実尺Dを  Scale座標への変換
    Public Function ToScale(ByVal D As Single, Optional ByVal XY As Byte = 1) As Single
        ' Any XY other than 1 uses the Y axis.
        If XY = 1 Then 'X軸方向
            Dim Wx As Single = (ScaleX2 - ScaleX1) / Me.Width
            ToScale = D * Wx
        Else           'Y軸方向
            Dim Hy As Single = (ScaleY2 - ScaleY1) / Me.Height
            ToScale = D * Hy
        End If

    End Function

    ''' <summary>
    ''' Example: ScaleX1=-50, ScaleX2=150 on a 200-pixel width maps pixel 50 back to X=0.
    ''' </summary>
    Public Function ToScaleX(ByVal X As Single) As Single
        Dim Wx As Single = (ScaleX2 - ScaleX1) / Me.Width
        ToScaleX = ScaleX1 + X * Wx
    End Function
    Public Function ToScaleY(ByVal Y As Single) As Single
        Dim Hy As Single = (ScaleY2 - ScaleY1) / Me.Height
        ToScaleY = ScaleY1 + Y * Hy
    End Function
#End Region

    ''' <summary>
    ''' The values are numbered from 0 in the order listed. Every value except vbFSSolid and
    ''' vbFSTransparent is drawn with the hatch brush.
    ''' </summary>
    Public Enum Fill_Style
        vbFSSolid
        vbFSTransparent
        VbHorizontalLine
        VbVerticalLine
        VbUpwardDiagonal
        VbDownwardDiagonal
        VbCross
        VbDiagonalCross
    End Enum

#Region "不要"

#Region "その他"

#Region "コントロール配列"
    'コントロール配列
    Public Property Index() As Integer
        Get
            ' Only stored and returned here.
            Return Indx
        End Get
        Set(ByVal Value As Integer)
            Indx = Value
        End Set
    End Property
#End Region

#End Region

#End Region

End Class
