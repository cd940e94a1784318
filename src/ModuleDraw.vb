' Draws a plan view and an elevation of a column base on a ScalePictureBox: the plate, the column
' section, the bolts, their cones and the dimension lines. It also splits the circle of radius la
' + s/2 around each bolt into area pieces. Draw reads ColBase(DrawColBaseIndex) together with
' MemList and BoltList. When CheckBox1_Checked is set, Draw calls Keisan_Ac with drawing on, and
' Keisan_Ac hands records with a nonzero KisoType to Keisan_Ac2, which also clips every piece at y
' = KisoB/2 using Sepa_Polygon and Sepa_Fan. The pieces are measured with MensekiKeisan and
' labelled at FanCenter and MnCenter points. The cuts come from the geometry helpers ithta,
' EnsenKouten2D, ProjectionDistance, LineCxy and CheckMinMax. The module-level flags and
' DrawColBaseIndex must be set before any of these calls. Pen, fill and dash settings on Pict
' carry over from one drawing step to the next, so the order of the steps matters.
Imports System.Drawing.Drawing2D
Module ModuleDraw
    ''' <summary>
    ''' Picture limits shared with the rest of the program. In this module only Scale_yMin and
    ''' Scale_yMax are read, by the hatching loop in Draw, which uses their difference as the
    ''' horizontal run of each slanted line so that every line falls at 45 degrees across the full
    ''' height.
    ''' </summary>
    Public Scale_xMin As Single, Scale_yMin As Single, Scale_xMax As Single, Scale_yMax As Single

    ''' <summary>
    ''' When True, Draw calls Keisan_Ac with drawing on so the bolt area pieces are painted instead
    ''' of plain circles, and each counted bolt's cone in the elevation is filled as a translucent
    ''' polygon instead of being outlined with three lines.
    ''' </summary>
    Public CheckBox1_Checked As Boolean
    ''' <summary>
    ''' Together with DispSunpou2_Checked this gates every dimension in Draw (either flag is
    ''' enough). DrawSunpouMoji prints the measured length when this flag is set, the label when the
    ''' other is set, and both when both are set.
    ''' </summary>
    Public DispSunpou1_Checked As Boolean
    Public DispSunpou2_Checked As Boolean
    ''' <summary>
    ''' One-based index into ColBase of the record to draw and compute. Draw, Keisan_Ac and
    ''' Keisan_Ac2 read it instead of taking a parameter, so it must be set before any of them is
    ''' called. Draw does nothing when it lies outside 1..ColBaseNum.
    ''' </summary>
    Public DrawColBaseIndex As Integer
    ''' <summary>
    ''' Redraws the whole picture in a fixed order: gray background and hatching, white masks that
    ''' leave the concrete bands, the KisoB strip, the plate and grout outline, the column section,
    ''' the bolts, the dimensions, the bolt elevation with cones, the column elevation, and last the
    ''' centre lines. Plan coordinates place the bolt Y direction on the horizontal axis and the
    ''' bolt X direction on the vertical axis. The elevation sits at higher y, from c1 - 50 up to
    ''' J2.
    ''' </summary>
    Public Sub Draw(Pict As ScalePictureBox)
        Dim i As Short
        Dim A As Single, B As Single, tW As Single, tF As Single, D As Single, tt As Single
        Dim K As Integer
        Dim c0 As Single, c1 As Single, J2 As Single
        Dim KisoB As Single
        Dim KisoHeight As Single
        Dim KisoType As Short
        Dim Yf As Single
        Dim Ybf As Single
        Dim X As Single
        Dim SepaMax As Single
        Dim SepaMin As Single
        Dim Nx As Integer, Ny As Integer

        ' Three guards: at least one record must exist, the index must lie in 1..ColBaseNum, and
        ' the record must name a column member, because MemList(.ColIndex) is read further down.
        If ColBaseNum <= 0 Then Exit Sub
        If DrawColBaseIndex <= 0 Or DrawColBaseIndex > ColBaseNum Then Exit Sub
        If ColBase(DrawColBaseIndex).ColIndex <= 0 Then Exit Sub

        K = 0
        ' A and B default to 300 when the plate record gives no positive D or B. A is the plate
        ' length along the horizontal axis and B its width along the vertical axis, as the plate
        ' box drawn later shows.
        A = 300
        B = 300
        With ColBase(DrawColBaseIndex).BasePL
            If .B > 0 Then B = .B
            If .D > 0 Then A = .D
        End With
        ' Elevation heights. c1 is the y of the plate underside, c0 the plate thickness drawn, and
        ' J2 the y where the column elevation is cut off, which is 1200 + 700 = 1900 here.
        c0 = 30
        c1 = 1200
        J2 = c1 + 700

        ' Yf and Ybf keep the plate size, because A and B are overwritten later with the column
        ' section sizes.
        Yf = A
        Ybf = B
        KisoType = ColBase(DrawColBaseIndex).KisoType
        KisoB = 0
        KisoHeight = 0
        With ColBase(DrawColBaseIndex)
            ' KisoB and KisoHeight stay 0 unless KisoType is 1 or 2. A zero KisoB skips the strip
            ' drawing below.
            If .KisoType = 1 Or .KisoType = 2 Then
                KisoB = .KisoB
                With .Bolt
                    ' KisoHeight adds a(1), a(3) and every Y(i) from index 1 to the array's upper
                    ' bound. For example, a(1) = 50, a(3) = 100 and Y(1..3) = 100, 100, 0 give
                    ' 350. It later sets the length of the KisoB strip when KisoType is 1.
                    KisoHeight = .a(1) + .a(3)
                    For i = 1 To .Y.Length - 1
                        KisoHeight = KisoHeight + .Y(i)
                    Next
                End With
            End If
        End With

        ' Drawing runs between AutoRedraw = True here and AutoRedraw = False at the end. Cls
        ' clears what the previous call drew.
        Pict.AutoRedraw = True
        Pict.Cls()

        Pict.SmoothMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias
        Pict.FillColor = Color.LightGray
        Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
        ' Fills the whole scale area light gray. Later white boxes cover everything except the
        ' concrete bands, so the gray and its hatching stay visible only there.
        Pict.Box(Pict.ScaleX1, Pict.ScaleY1, Pict.ScaleX2, Pict.ScaleY2)


        Pict.ForeColor = Color.Gray
        X = Pict.ScaleX1 + 10
        Do
            X = X + 20
            Pict.Line(X, Scale_yMax, X - (Scale_yMax - Scale_yMin), Scale_yMin)
            X = X + 20
            Pict.Line(X, Scale_yMax, X - (Scale_yMax - Scale_yMin), Scale_yMin)
            X = X + 20
            Pict.Line(X, Scale_yMax, X - (Scale_yMax - Scale_yMin), Scale_yMin)
            X = X + 500
        Loop Until X >= Pict.ScaleX2 + (Scale_yMax - Scale_yMin)


        '内蔵鉄筋の描画
        Dim BoltYb As Single = 0
        ' Elevation limits of the concrete below the plate: its top at c1 - 50 = 1150 and its
        ' bottom 500 lower, at 650.
        Dim BoltRaftYb3 As Single = c1 - 50
        Dim BoltRaftYb2 As Single = BoltRaftYb3 - 500
        Dim X5 As Single = Pict.ScaleX1
        Dim X6 As Single = Pict.ScaleX2
        With ColBase(DrawColBaseIndex).Bolt
            ' BoltYb always sums Y(1) to Y(3), whatever the row count, and the outermost bolts are
            ' placed at plus and minus half of it.
            BoltYb = .Y(1) + .Y(2) + .Y(3)
            ' X5 and X6 are the concrete edges: a(1) beyond the first bolt and a(2) beyond the
            ' last. For example, pitches 100, 100, 0 with a(1) = a(2) = 150 give BoltYb = 200, X5
            ' = -250 and X6 = 250.
            X5 = -BoltYb / 2 - .a(1)
            X6 = +BoltYb / 2 + .a(2)

            '反対側　ボルト範囲の内外を白にする
            Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
            Pict.FillColor = Color.White
            ' These five white boxes leave gray only between X5 and X6, in two bands: y from -500
            ' to 500 for the plan and y from 650 to 1150 for the elevation.
            Pict.Box(Pict.ScaleX1, BoltRaftYb3, Pict.ScaleX2, Pict.ScaleY1, 0, Color.White)
            Dim RYb2 As Single = 500
            Pict.Box(Pict.ScaleX1, BoltRaftYb2, Pict.ScaleX2, RYb2, 0, Color.White)
            Dim tRYb2 As Single = -500
            Pict.Box(Pict.ScaleX1, tRYb2, Pict.ScaleX2, Pict.ScaleY2, 0, Color.White)
            Pict.Box(Pict.ScaleX1, Pict.ScaleY1, X5, Pict.ScaleY2, 0, Color.White)
            Pict.Box(Pict.ScaleX2, Pict.ScaleY1, X6, Pict.ScaleY2, 0, Color.White)
            Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent
            Pict.FillColor = Color.Gray
            ' Outlines the top and both sides of the concrete band in the elevation.
            Pict.Line(X5, BoltRaftYb3, X6, BoltRaftYb3)
            Pict.Line(X5, BoltRaftYb2, X5, BoltRaftYb3)
            Pict.Line(X6, BoltRaftYb2, X6, BoltRaftYb3)

            If Ybf > 0 Then
                Pict.ForeColor = Color.DarkGray
                ' Vertical edges of the plan band at X5 and X6.
                Pict.Line(X5, tRYb2, X5, RYb2)
                Pict.Line(X6, tRYb2, X6, RYb2)
                If KisoB > 0 Then
                    '基礎梁幅寸法(B)
                    Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                    Pict.FillColor = Color.White

                    ' The B dimension is placed 400 left of X5 and spans plus and minus KisoB/2
                    ' vertically.
                    Dim BasePLX1b = X5 - 400
                    Dim BasePLX2b = X5
                    Dim BasePLY1b = KisoB / 2
                    Dim BasePLY2b = -BasePLY1b
                    Dim ColXright = X5
                    ' ColXright ends the KisoB strip: KisoHeight to the right of X5 for KisoType
                    ' 1, at X6 for KisoType 2, and at X5 otherwise, which gives no strip.
                    If KisoType = 1 Then
                        ColXright = X5 + KisoHeight
                    ElseIf KisoType = 2 Then
                        ColXright = X6
                    End If
                    Pict.ForeColor = Color.White
                    ' White boxes cover the plan band outside plus and minus KisoB/2 between X5
                    ' and ColXright, so the gray left there forms a strip KisoB wide. KisoB = 400,
                    ' for example, keeps y from -200 to 200.
                    Pict.Box(X5, -KisoB / 2, ColXright, tRYb2)
                    Pict.Box(X5, KisoB / 2, ColXright, RYb2)
                    Pict.ForeColor = Color.DarkGray
                    Pict.DrawStyle = DashStyle.Solid
                    If DispSunpou1_Checked = True Or DispSunpou2_Checked = True Then
                        ' Because the dimension runs between plus and minus KisoB/2, the length
                        ' DrawSunpouMoji prints equals KisoB.
                        DrawSunpouMoji(Pict, BasePLX1b, BasePLY1b, BasePLX1b, BasePLY2b, "B")
                        Pict.Line(BasePLX1b, BasePLY1b, BasePLX2b, BasePLY1b)
                        Pict.Line(BasePLX1b, BasePLY2b, BasePLX2b, BasePLY2b)
                    End If
                End If
            End If

        End With

        Pict.DrawStyle = DashStyle.Solid
        Pict.ForeColor = Color.DarkRed
        If Yf > 0 And Ybf > 0 Then
            Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
            Pict.FillColor = Color.White
            ' The plate in plan, centred on the origin, Yf along the horizontal axis and Ybf along
            ' the vertical axis.
            Pict.Box(-Yf / 2, -Ybf / 2, Yf / 2, Ybf / 2)
            If Yf > 0 And A > 0 Then
                Pict.ForeColor = Color.DarkGray
                Pict.DrawStyle = DashStyle.Solid
                ' Index 0 is not filled; points 1 to 4 make a trapezoid under the plate in the
                ' elevation. With Yf = 400 they are (-250, 1150), (-200, 1200), (200, 1200) and
                ' (250, 1150): 50 wider on each side at the concrete top, meeting the plate
                ' underside at c1.
                Dim RYb1(4), RXb(4) As Single
                RYb1(1) = -Yf / 2 - 50
                RYb1(2) = -Yf / 2
                RYb1(3) = +Yf / 2
                RYb1(4) = +Yf / 2 + 50
                RXb(1) = c1 - 50
                RXb(2) = c1
                RXb(3) = c1
                RXb(4) = c1 - 50
                Pict.FillColor = Color.LightGray
                Pict.Polygon(RYb1, RXb, 4)
                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent
            End If
        End If

        With ColBase(DrawColBaseIndex)
            If .ColType > 0 And .ColIndex > 0 Then
                With MemList(.ColIndex)
                    ' From here on A, B, tF, tW, tt and D hold the column member's sizes rather
                    ' than the plate's. The column elevation and the H or φ dimension later use
                    ' these values.
                    A = .H : B = .B : tF = .Tf : tW = .Tw : tt = .T : D = .D
                End With
                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                Pict.FillColor = Color.DarkRed
                Pict.ForeColor = Color.DarkRed
                If .ColType = 1 Then                    'H形鋼
                    Pict.ForeColor = Color.DarkRed
                    ' H section: two flanges tF thick at plus and minus A/2, each spanning the
                    ' full B, joined by a web tW thick between their inner faces.
                    Pict.Box(-A / 2, -B / 2, -A / 2 + tF, B / 2)         '端部プレート
                    Pict.Box(A / 2, -B / 2, A / 2 - tF, B / 2)           '端部プレート
                    Pict.Box(-A / 2 + tF, -tW / 2, A / 2 - tF, tW / 2)   '接続プレート
                ElseIf .ColType = 2 Then                'BOX形鋼
                    ' Box section: the outer rectangle, drawn with the extra argument 20, and then
                    ' a white rectangle inset by the wall thickness tt, which leaves only the wall
                    ' dark red.
                    Pict.Box(-A / 2, -B / 2, +A / 2, +B / 2, 20)       '外側四角
                    Pict.FillColor = Color.White
                    Pict.Box(-A / 2 + tt, -B / 2 + tt, +A / 2 - tt, +B / 2 - tt, 20)   '内側白ボックス
                ElseIf .ColType = 3 Then                'パイプ
                    ' Pipe: a filled disc of diameter D, then a white disc of radius D/2 - tt,
                    ' which leaves a ring. A and B are set to D so that the elevation and its
                    ' dimension use the diameter.
                    Pict.Circle(0, 0, D / 2)
                    Pict.FillColor = Color.White
                    Pict.Circle(0, 0, D / 2 - tt)
                    B = D : A = D
                End If
            End If

            '----------------------------
            '    ボルト位置(x3-c)
            '----------------------------
            If .Bolt.Pattern > 0 Then
                ' Nx is the number of bolt rows along the vertical axis (1 or 2), and Ny the
                ' number of bolts along the horizontal axis. An unknown pattern gives zeros and
                ' skips all bolt drawing.
                BoltPatternNxNy(DrawColBaseIndex, Nx, Ny)    'ボルトパターンからボルト本数をセット
                If Nx > 0 And Ny > 0 Then

                    Dim Cr As Single = 0
                    Dim bolt_Radious As Single = 0

                    With .Bolt
                        ' Cr is the radius drawn around each bolt: la plus half of
                        ' BoltList(.Index).s. With la = 300 and s = 24, bolt_Radious is 12 and Cr
                        ' is 312.
                        bolt_Radious = BoltList(.Index).s / 2
                        Cr = .la + bolt_Radious
                        Dim Xb(2) As Single
                        Dim Yb(5) As Single
                        ' Yb(1) is the leftmost bolt, each next one sits one pitch Y(i-1) further
                        ' right, and Yb(Ny) is forced to +BoltYb/2. For Ny = 3 with pitches 100,
                        ' 100, 0 this gives -100, 0, 100. For Ny = 1 the single bolt ends at
                        ' +BoltYb/2.
                        Yb(1) = -BoltYb / 2
                        For i = 2 To Ny - 1
                            Yb(i) = Yb(i - 1) + .Y(i - 1)
                        Next
                        Yb(Ny) = +BoltYb / 2
                        ' With one row, the bolts lie on the axis and Xb(2) stays 0. With two
                        ' rows, they lie at plus and minus X/2.
                        If Nx = 1 Then
                            Xb(1) = 0
                        Else
                            Xb(1) = -.X / 2
                            Xb(2) = +.X / 2
                        End If

                        If CheckBox1_Checked = True Then

                            Dim c(100) As Single
                            Dim Honsu As Double

                            ' Only the drawing side of Keisan_Ac is wanted here: the areas it
                            ' writes into c and the count in Honsu are local and discarded.
                            Keisan_Ac(Pict, c, Honsu, True)

                        Else
                            '----------------
                            '    円描画
                            '----------------
                            Pict.ForeColor = Color.DarkGray
                            Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent
                            Dim iBolt As Integer = 0
                            ' Counts bolt by bolt with Ix inner, so only the first T_Num bolts get
                            ' circles. For example, Nx = 2 and T_Num = 3 draw the two bolts of row
                            ' 1 and the first bolt of row 2. No circles are drawn when la is not
                            ' positive.
                            For Iy As Short = 1 To Ny
                                For Ix As Short = 1 To Nx
                                    iBolt = iBolt + 1
                                    If iBolt <= .T_Num AndAlso .la > 0 Then
                                        Pict.Circle(Yb(Iy), Xb(Ix), Cr)
                                        Pict.Circle(Yb(Iy), Xb(Ix), bolt_Radious)
                                    End If
                                Next
                            Next
                        End If

                        Pict.FillColor = Color.DarkRed
                        Pict.ForeColor = Color.DarkRed
                        ' A non-positive .Fai is replaced with 20 before the bolt discs and
                        ' elevation bars, which use it as their width, are drawn.
                        If .Fai <= 0 Then .Fai = 20
                        For Ix As Short = 1 To Nx
                            ' K restarts for each Ix and grows by Nx per position, so a position
                            ' is drawn solid only while Iy × Nx <= T_Num. For example, Nx = 2, Ny
                            ' = 3 and T_Num = 4 draw positions 1 and 2 solid and position 3
                            ' dashed, in both rows alike.
                            K = 0
                            For Iy As Short = 1 To Ny
                                K = K + Nx
                                Pict.ForeColor = Color.DarkRed
                                If K <= .T_Num Then
                                    Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                                    Pict.DrawStyle = DashStyle.Solid
                                Else
                                    Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent
                                    Pict.DrawStyle = DashStyle.Dash
                                End If
                                Pict.Circle(Yb(Iy), Xb(Ix), .Fai / 2)

                            Next
                        Next

                        Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid

                        '----------------
                        '    寸法の描画
                        '----------------
                        'ボルトピッチの寸法描画
                        If DispSunpou1_Checked = True Or DispSunpou2_Checked = True Then


                            Pict.ForeColor = Color.DarkGray
                            Pict.DrawStyle = DashStyle.Solid

                            '5.円と円の間
                            If .X > 0 Then
                                ' The X dimension stands 250 left of the plate edge, with
                                ' extension lines back to 50 from the plate.
                                Dim Xb21 = -Yf / 2 - 50
                                Dim Xb22 = Xb21 - 200
                                DrawSunpouMoji(Pict, Xb22, Xb(2), Xb22, Xb(1), "X")
                                Pict.Line(Xb22, Xb(2), Xb21, Xb(2))
                                Pict.Line(Xb22, Xb(1), Xb21, Xb(1))
                            End If
                        End If

                        'Y方向寸法の描画
                        SepaMin = -Ybf / 2 - 150
                        SepaMax = SepaMin - 300

                        If DispSunpou1_Checked = True Or DispSunpou2_Checked = True Then
                            '1.左側
                            If .a(1) > 0 Then
                                Pict.Line(Yb(1) - .a(1), SepaMax, Yb(1) - .a(1), SepaMin)
                                DrawSunpouMoji(Pict, Yb(1) - .a(1), SepaMax, Yb(1), SepaMax, "a")
                            End If

                            '2.ボルト間
                            If BoltYb > 0 Then
                                For iPitch As Integer = 1 To Ny - 1
                                    ' Odd pitches get valign 1 and even pitches 0, so labels of
                                    ' adjacent short pitches alternate sides of the line instead
                                    ' of overlapping.
                                    Dim valign As Short = IIf(iPitch Mod 2 = 1, 1, 0)
                                    Dim YMoji = "Y"
                                    ' A single pitch is labelled Y; with more than two bolts, the
                                    ' pitches are numbered Y1, Y2 and so on.
                                    If Ny > 2 Then YMoji = "Y" & iPitch.ToString
                                    DrawSunpouMoji(Pict, Yb(iPitch), SepaMax, Yb(iPitch + 1), SepaMax, YMoji, valign)
                                    Pict.Line(Yb(iPitch), SepaMax, Yb(iPitch), SepaMin)
                                Next
                                Pict.Line(Yb(Ny), SepaMax, Yb(Ny), SepaMin)
                            Else
                                Pict.Line(0, SepaMax, 0, SepaMin)
                            End If

                            '3.右側
                            If .a(2) > 0 Then
                                Pict.Line(Yb(Ny) + .a(2), SepaMax, Yb(Ny) + .a(2), SepaMin)
                                DrawSunpouMoji(Pict, Yb(Ny), SepaMax, Yb(Ny) + .a(2), SepaMax, "a'")

                            End If

                            '5.先端距離
                            If .a(3) > 0 And KisoType = 1 Then
                                ' Only for KisoType 1, the a2 dimension is raised by 1.8 text
                                ' heights so it does not sit on top of the a' dimension, which
                                ' starts at the same bolt.
                                Dim a3DimY As Single = Math.Abs(Pict.TextHeight("0", False)) * 1.8
                                Pict.Line(Yb(Ny) + .a(3), SepaMax + a3DimY, Yb(Ny) + .a(3), SepaMin)
                                DrawSunpouMoji(Pict, Yb(Ny), SepaMax + a3DimY, Yb(Ny) + .a(3), SepaMax + a3DimY, "a2")

                            End If

                            ' Overall dimension from the left edge Yb(1) - a(1) to the right edge
                            ' Yb(Ny) + a(2), placed a further 170 down.
                            SepaMax = SepaMin - 470
                            Pict.SunpouLine(Yb(1) - .a(1), SepaMax, Yb(Ny) + .a(2), SepaMax, Color.Black, 1)
                            Pict.Line(Yb(1) - .a(1), SepaMax, Yb(1) - .a(1), SepaMin)
                            Pict.Line(Yb(Ny) + .a(2), SepaMax, Yb(Ny) + .a(2), SepaMin)
                        End If

                        Pict.ForeColor = Color.DarkRed
                        Pict.FillColor = Color.DarkRed

                        '縦方向
                        K = 0
                        ' Elevation: one bar per bolt position along the horizontal axis. K grows
                        ' by Nx as in the plan, so positions beyond T_Num are dashed and left
                        ' unfilled, and they get no cone.
                        For Iy As Integer = 1 To Ny
                            Pict.ForeColor = Color.DarkRed
                            K = K + Nx
                            If K <= .T_Num Then
                                Pict.DrawStyle = DashStyle.Solid
                                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                            Else
                                Pict.DrawStyle = DashStyle.Dash
                                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent
                            End If
                            ' With c1 = 1200, c0 = 30 and la = 300, the bar runs from 810 up to
                            ' 1270, 40 above the plate top, and the nut box sits between 830 and
                            ' 850, 2 × bolt_Radious wide.
                            SepaMin = c1 + c0 + 40       '上端を上にずらす
                            SepaMax = c1 - 50 - .la - 40
                            Pict.Box(Yb(Iy) - .Fai / 2, SepaMax, Yb(Iy) + .Fai / 2, SepaMin, 0)
                            Pict.Box(Yb(Iy) - bolt_Radious, SepaMax + 40 - 20, Yb(Iy) + bolt_Radious, SepaMax + 40) 'ナット描画

                            '長さ図
                            If K <= .T_Num Then
                                ' The cone drawing spans from the bolt end at 1150 - la up to the
                                ' concrete top at 1150.
                                SepaMin = c1 - 50
                                SepaMax = SepaMin - .la

                                Dim XMiddle As Single = .la + bolt_Radious

                                ' The cone's half-width Cr is cut so it stops at the concrete
                                ' edge. For example, Yb = -100, X5 = -250 and Cr = 310 give Yb -
                                ' Cr = -410 < -250, so XMiddle becomes 310 - 160 = 150 and the
                                ' left side lies on X5.
                                If Yb(Iy) - XMiddle < X5 Then XMiddle = XMiddle - (X5 - (Yb(Iy) - XMiddle)) '左端を越えたら描画カット
                                Dim XMiddle2 As Single = .la + bolt_Radious
                                If Yb(Iy) + XMiddle2 > X6 Then XMiddle2 = XMiddle2 - ((Yb(Iy) + XMiddle2) - X6)

                                If CheckBox1_Checked = True Then
                                    '定着長斜線あり
                                    Pict.ForeColor = Color.Blue

                                    ' At most six points are used: the bolt's two sides at its
                                    ' end, plus one or two points per side, two when that side was
                                    ' cut at X5 or X6.
                                    Dim Xb3(6) As Single
                                    Dim Yb3(6) As Single
                                    Dim K2 As Integer = 0
                                    K2 = K2 + 1
                                    Xb3(K2) = Yb(Iy) - bolt_Radious : Yb3(K2) = SepaMax
                                    ' A cut side runs up the concrete edge: it starts XMiddle
                                    ' above the bolt end and ends at the concrete top. An uncut
                                    ' side goes straight to Cr at the top.
                                    If XMiddle < Cr Then
                                        K2 = K2 + 1
                                        Xb3(K2) = Yb(Iy) - XMiddle : Yb3(K2) = SepaMax + XMiddle
                                        K2 = K2 + 1
                                        Xb3(K2) = Yb(Iy) - XMiddle : Yb3(K2) = SepaMax + .la
                                    Else
                                        K2 = K2 + 1
                                        Xb3(K2) = Yb(Iy) - Cr : Yb3(K2) = SepaMax + .la
                                    End If
                                    If XMiddle2 < Cr Then
                                        K2 = K2 + 1
                                        Xb3(K2) = Yb(Iy) + XMiddle2 : Yb3(K2) = SepaMax + .la
                                        K2 = K2 + 1
                                        Xb3(K2) = Yb(Iy) + XMiddle2 : Yb3(K2) = SepaMax + XMiddle2
                                    Else
                                        K2 = K2 + 1
                                        Xb3(K2) = Yb(Iy) + Cr : Yb3(K2) = SepaMax + .la
                                    End If
                                    K2 = K2 + 1 : Xb3(K2) = Yb(Iy) + bolt_Radious : Yb3(K2) = SepaMax
                                    Pict.FillColor = Color.LightBlue
                                    ' An alpha of 100 makes the light blue translucent so the bolt
                                    ' bar shows through. It is reset to 255 afterwards, because
                                    ' the fill state carries over.
                                    Pict.FillColorAlfa = 100
                                    Pict.Polygon(Xb3, Yb3, K2)
                                    Pict.FillColor = Color.DarkRed
                                    Pict.FillColorAlfa = 255
                                Else
                                    '定着長斜線なし
                                    Pict.ForeColor = Color.DarkGray
                                    ' Without CheckBox1, the cone is drawn as two 45-degree lines
                                    ' that reach the full Cr, plus a line of width 2 × Cr at the
                                    ' concrete top. None of them is clipped at X5 or X6.
                                    Pict.Line(Yb(Iy) - bolt_Radious, SepaMax, Yb(Iy) - Cr, SepaMax + Cr)
                                    Pict.Line(Yb(Iy) + bolt_Radious, SepaMax, Yb(Iy) + Cr, SepaMax + Cr)
                                    Pict.Line(Yb(Iy) - Cr, SepaMax + .la, Yb(Iy) + Cr, SepaMax + .la)
                                End If
                            End If

                            Pict.DrawStyle = DashStyle.Solid

                            '定着長
                            If DispSunpou1_Checked = True Or DispSunpou2_Checked = True Then
                                ' The la dimension is drawn once, beside the first bolt, 150 to
                                ' its left.
                                If Iy = 1 Then
                                    Pict.ForeColor = Color.DarkGray
                                    Pict.DrawStyle = DashStyle.Solid
                                    SepaMin = c1 - 50
                                    SepaMax = SepaMin - .la
                                    DrawSunpouMoji(Pict, Yb(1) - 150, SepaMin, Yb(1) - 150, SepaMax, "la")
                                    Pict.Line(Yb(1) - 150, SepaMax, Yb(1), SepaMax)
                                    Pict.Line(Yb(1) - 150, SepaMin, Yb(1), SepaMin)
                                End If
                            End If
                        Next

                        '円筒型柱脚の場合の描画
                        If .D > 0 Then
                            If DispSunpou1_Checked = True Or DispSunpou2_Checked = True Then
                                Pict.ForeColor = Color.DarkGray
                                SepaMax = c1 + 200
                                Dim D_Y1 As Double = -A / 2
                                Dim D_Y2 As Double = D_Y1 + .D
                                If .D_PosY = -1 Then
                                    D_Y1 = A / 2 - .D
                                    D_Y2 = A / 2
                                End If
                                DrawSunpouMoji(Pict, D_Y1, SepaMax, D_Y2, SepaMax, "D")
                                Pict.Line(D_Y1, SepaMax, D_Y1, c1)
                                Pict.Line(D_Y2, SepaMax, D_Y2, c1)
                            End If
                        End If

                    End With

                End If
            End If

            '基礎梁せい(H)寸法

            If Yf > 0 And A > 0 Then
                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent
                Pict.ForeColor = Color.DarkRed
                ' Elevation: the plate from c1 to c1 + c0, then the column, A wide, up to J2. For
                ' an H section, the inner faces of the flanges are added tF inside each side.
                Pict.Box(-Yf / 2, c1, Yf / 2, c1 + c0)
                Pict.Box(-A / 2, c1 + c0, A / 2, J2)
                If ColBase(DrawColBaseIndex).ColType = 1 Then Pict.Box(-A / 2 + tF, c1 + c0, A / 2 - tF, J2)
                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                Pict.ForeColor = Color.White
                Pict.FillColor = Color.White
                ' A white band 20 tall and 100 wider on each side is painted across J2, so the
                ' column appears cut off there.
                Pict.Box(-A / 2 - 100, J2 - 10, A / 2 + 100, J2 + 10)

                Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSTransparent

                If DispSunpou1_Checked = True Or DispSunpou2_Checked = True Then
                    With ColBase(DrawColBaseIndex)
                        If .ColType = 1 Or .ColType = 2 Then
                            ' H and box columns are labelled H; any other column type gets φ,
                            ' because for a pipe A now holds D.
                            DrawSunpouMoji(Pict, -A / 2, c1 + 500, A / 2, c1 + 500, "H")
                        Else
                            DrawSunpouMoji(Pict, -A / 2, c1 + 500, A / 2, c1 + 500, "φ")
                        End If
                    End With
                End If

            End If

        End With

        Pict.DrawStyle = DashStyle.DashDot
        ' Dash-dot axes through the origin, across the whole picture. The dash style is then reset
        ' to solid for later drawing.
        Pict.Line(Pict.ScaleX1, 0, Pict.ScaleX2, 0, Color.DarkGray)
        Pict.Line(0, Pict.ScaleY1, 0, Pict.ScaleY2, Color.DarkGray)
        Pict.DrawStyle = DashStyle.Solid

        Pict.AutoRedraw = False

    End Sub


    ''' <summary>
    ''' Draws a dimension line from (X1, Y1) to (X2, Y2) in black and prints text along it. The
    ''' number is the straight-line length, so (0,0) to (300,400) prints 500 and 1234.6 prints
    ''' 1,235. When both display flags are set, the label goes on the side opposite the number. When
    ''' neither is set, only the line is drawn.
    ''' </summary>
    Public Sub DrawSunpouMoji(Pict As ScalePictureBox, X1 As Double, Y1 As Double, X2 As Double, Y2 As Double, Moji As String, Optional ByVal valign As Short = 1)
        Dim DX As Double, DY As Double, R As Double
        DX = X2 - X1 : DY = Y2 - Y1
        R = Math.Sqrt(DX * DX + DY * DY)
        Pict.ForeColor = Color.Black
        Pict.SunpouLineOnly(X1, Y1, X2, Y2)
        If DispSunpou1_Checked = True And DispSunpou2_Checked = True Then
            Pict.Print(R.ToString("###,##0"), X1, Y1, X2, Y2, 2, valign)
            Pict.Print(Moji, X1, Y1, X2, Y2, 2, IIf(valign = 1, 0, 1))
        ElseIf DispSunpou1_Checked = True Then
            Pict.Print(R.ToString("###,##0"), X1, Y1, X2, Y2, 2, valign)
        ElseIf DispSunpou2_Checked = True Then
            Pict.Print(Moji, X1, Y1, X2, Y2, 2, valign)
        End If
    End Sub

#Region "ボルト配置によるコンクリート面積を求める"
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    '   ボルト配置からコンクリートの面積を求める
    '++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Function Keisan_Ac(Pict As ScalePictureBox,
                                     ByVal Ac() As Single, _
                        Optional ByRef Honsu As Double = 0, _
                        Optional ByVal DrawSw As Boolean = False) As Integer
        ' Splits the circle of radius Cr around each bolt into pieces, writes their areas into
        ' Ac(1..n), draws them when DrawSw is True and returns n. Honsu receives T_Num. Ac must be
        ' sized by the caller; Draw passes 101 entries. Pieces of the upper circle are doubled to
        ' stand for the mirror image below the axis. Pieces of a circle that stays clear of the
        ' axis are multiplied by the row count instead.
        Dim Xb() As Single, Yb() As Single, K As Integer
        Dim X() As Single, Y() As Single
        Dim AcX() As Single, AcY() As Single
        Dim For_i As Integer, For_J As Integer, For_k As Integer
        Dim Cr As Single, bolt_Radious As Single
        Dim MaxSn As Integer
        Dim NN As Integer, NN1 As Integer, NN0 As Integer
        Dim Xp As Double, Yp As Double
        Dim Xp1 As Double, Yp1 As Double, Xp2 As Double, Yp2 As Double
        Dim Xp3 As Double, Yp3 As Double, Xp4 As Double, Yp4 As Double
        Dim Xp5 As Double, Yp5 As Double, Xp6 As Double, Yp6 As Double
        Dim Ang2 As Double, Ang3 As Double, Ang4 As Double, Ang5 As Double
        Dim SX1 As Double, SY1 As Double
        Dim X1 As Double, Y1 As Double, X2 As Double, Y2 As Double

        '-------------------
        '   柱の有無
        '-------------------
        If DrawColBaseIndex < 1 Then
            Keisan_Ac = 0
        ElseIf ColBase(DrawColBaseIndex).KisoType <> 0 Then
            Keisan_Ac = Keisan_Ac2(Pict, Ac, Honsu, DrawSw)
        Else
            '-------------------------
            '    ボルト位置(X3-3)
            '-------------------------
            ReDim Xb(2), Yb(5), X(4), Y(4)
            ReDim AcX(100), AcY(100)
            Dim NN2 As Integer

            With ColBase(DrawColBaseIndex)
                If .ColIndex > 0 Then
                    If .ColType = 1 Then
                        With MemList(.ColIndex)
                        End With
                    ElseIf .ColType = 2 Then
                        With MemList(.ColIndex)
                        End With
                    ElseIf .ColType = 3 Then
                        With MemList(.ColIndex)
                        End With
                    End If
                End If
            End With

            For_i = 0 : For_J = 0 : For_k = 0
            bolt_Radious = 0

            ' For_J receives the row count (Nx) and For_k the bolts per row (Ny). With an unknown
            ' pattern both are 0, the bolt loop never runs, and 0 is returned.
            Call BoltPatternNxNy(DrawColBaseIndex, For_J, For_k)    'ボルトパターンからボルト本数をセット
            MaxSn = 0
            With ColBase(DrawColBaseIndex).Bolt
                MaxSn = .T_Num
                ' Same bolt positions as Draw, with two extra entries: Yb(0) is the left concrete
                ' edge and Yb(For_k + 1) the right edge. They serve as the outer cut lines for the
                ' first and last bolts.
                Dim BoltYb As Single = .Y(1) + .Y(2) + .Y(3)
                Yb(1) = -BoltYb / 2
                For ii As Short = 2 To For_k - 1
                    Yb(ii) = Yb(ii - 1) + .Y(ii - 1)
                Next
                Yb(For_k) = +BoltYb / 2
                Yb(0) = Yb(1) - .a(1)
                Yb(For_k + 1) = Yb(For_k) + .a(2)
                If For_J = 1 Then
                    Xb(1) = 0
                Else
                    Xb(1) = -.X / 2
                    Xb(2) = +.X / 2
                End If
                bolt_Radious = BoltList(.Index).s / 2
                Cr = .la + bolt_Radious
            End With

            'X方向、Y方向の中央線
            Y1 = -1000
            Y2 = 1000
            SY1 = Xb(2)
            Ang4 = 180
            SX1 = Yb(0)
            If EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp1, Yp1, Xp2, Yp2) > 0 Then
                Ang4 = Math.Atan((Yp2 - SY1) / (Xp2 - SX1)) * 180 / Math.PI
            End If

            Honsu = 0
            NN2 = 0
            ' One pass per bolt position along the horizontal axis. The circle around the upper
            ' bolt is split, and the lower row is covered by mirroring or by the For_J multiplier.
            For I2 As Integer = 1 To For_k

                If DrawSw = True Then
                    Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                    Pict.FillColor = Color.LightBlue
                    Pict.FillColorAlfa = 200
                    Pict.ForeColor = Color.Pink
                End If
                SX1 = Yb(I2)
                'X方向の中央線
                NN0 = EnsenKouten2D(SX1, SY1, Cr, -999999, 0, 999999, 0, Xp, Yp, Xp5, Yp5, Xp6, Yp6)
                Dim V1, V2
                If NN0 > 0 Then
                    If Xp5 > Xp6 Then
                        V1 = Xp5 : V2 = Xp6 : Swap(V1, V2)
                        Xp6 = V2 : Xp5 = V1
                        V2 = Yp5 : V1 = Yp6 : Swap(V2, V1)
                        Yp6 = V1 : Yp5 = V2
                    End If
                End If


                ' NN2 counts bolts as For_J per position, and the loop stops once it passes T_Num.
                ' For example, For_J = 2, For_k = 3 and T_Num = 4 handle positions 1 and 2 only.
                NN2 = NN2 + For_J
                If NN2 > MaxSn Then
                    Exit For
                    'ホンスウがRC係数量のT_Num以上の場合は、付着周長も考慮して算出したいため、スルーする
                End If

                Dim NB As Integer
                ' Ba, BX2 and BY2 hold one slot per piece, addressed by fixed numbers: 1, 2, 10,
                ' 11, 12, 21 and 22. The collecting loop reads slots 1 to 30 and clears them after
                ' each bolt.
                Dim Ba(100) As Double, BX2(100) As Double, BY2(100) As Double
                Dim M1_Y As Single = 0

                '○RC
                If Cr > Xb(2) Then  '上側
                    '外側寸法
                    M1_Y = (Yb(I2) + Yb(I2 + 1)) / 2
                    If NN2 = MaxSn Then M1_Y = Yb(For_k + 1)
                    X1 = M1_Y : X2 = M1_Y
                    ' Each cut runs straight up the y axis, so EnsenKouten2D returns the lower
                    ' crossing first. The swap keeps Yp1 <= Yp2 in any case.
                    NN = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp1, Yp1, Xp2, Yp2)
                    If NN > 0 Then
                        If Yp1 > Yp2 Then
                            V1 = Xp1 : V2 = Xp2 : Swap(V1, V2)
                            Xp2 = V2 : Xp1 = V1
                            V2 = Yp1 : V1 = Yp2 : Swap(V2, V1)
                            Yp2 = V1 : Yp1 = V2
                        End If
                    End If

                    '内側寸法
                    M1_Y = (Yb(I2) + Yb(I2 - 1)) / 2
                    If I2 = 1 Then M1_Y = Yb(0)
                    X1 = M1_Y : X2 = M1_Y
                    NN1 = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp3, Yp3, Xp4, Yp4)
                    If NN1 > 0 Then
                        If Yp3 > Yp4 Then
                            V1 = Xp3 : V2 = Xp4 : Swap(V1, V2)
                            Xp4 = V2 : Xp3 = V1
                            V2 = Yp3 : V1 = Yp4 : Swap(V2, V1)
                            Yp4 = V1 : Yp3 = V2
                        End If
                    End If

                    If NN > 0 Then
                        'スキン・プレート
                        K = 0
                        ' Piece 21 is the triangle from the bolt to both outer-cut crossings,
                        ' counted only when both crossings lie above the axis (Yp1 > 0). It is
                        ' doubled for its mirror below the axis.
                        If Yp1 > 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp1 : X(3) = Xp2
                            Y(1) = SY1
                            Y(2) = Yp1 : Y(3) = Yp2
                            NB = 21
                            Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                            Call MnCenter(X, Y, K, BX2(NB), BY2(NB))
                        End If
                        ' The mirror is drawn by negating every y in place. X and Y are rebuilt
                        ' before their next use.
                        If DrawSw = True And K > 0 Then
                            Pict.ForeColor = Color.Red
                            Pict.Polygon(X, Y, K)
                            For N As Integer = 1 To K
                                Y(N) = -Y(N)
                            Next
                            Pict.Polygon(X, Y, K)
                        End If
                    End If

                    '2.1 コーナー部
                    If NN > 0 And NN0 > 0 And Yp1 > 0 Then
                        Ang2 = ithta(SX1, SY1, Xp6, Yp6)
                        Ang3 = ithta(SX1, SY1, Xp1, Yp1)
                        If Ang2 > Ang3 Then Ang3 = Ang3 + 360
                        NB = 22
                        Ba(NB) = 2 * Math.PI * Cr * Cr * ((Ang3 - Ang2) / 360)
                        Call FanCenter(SX1, SY1, Cr, Ang2, Ang3, BX2(NB), BY2(NB))
                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang2, Ang3)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            ' Reflecting in the axis maps an angle θ to 360 - θ, so the mirrored
                            ' arc runs from 360 - Ang3 to 360 - Ang2 around the lower bolt.
                            Dim InR2 As Single = 360 - Ang3
                            Dim InR1 As Single = 360 - Ang2
                            Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                            Pict.Circle(SX1, Xb(1), bolt_Radious)

                        End If
                        ' Ang5 marks where the top arc starts: the upper outer-cut point, or else
                        ' the right axis crossing, or else 0 degrees.
                        Ang5 = ithta(SX1, SY1, Xp2, Yp2)
                    ElseIf NN > 0 Then
                        Ang5 = ithta(SX1, SY1, Xp2, Yp2)
                    ElseIf NN0 > 0 Then
                        Ang5 = ithta(SX1, SY1, Xp6, Yp6)
                    Else
                        Ang5 = 0
                    End If

                    ' Piece 1 is the inner-cut triangle. If both inner crossings are at or below
                    ' the axis, K stays 0, MensekiKeisan returns 0 and the collecting loop skips
                    ' the slot.
                    If NN1 > 0 Then
                        'スキン・プレート（内側）
                        K = 0
                        If Yp3 > 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp3 : X(3) = Xp4
                            Y(1) = SY1
                            Y(2) = Yp3 : Y(3) = Yp4
                        End If
                        NB = 1
                        Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If
                    End If

                    '2.2 コーナー部
                    If NN1 > 0 And NN0 > 0 And Yp3 > 0 Then
                        Ang2 = ithta(SX1, SY1, Xp3, Yp3)
                        Ang3 = ithta(SX1, SY1, Xp5, Yp5)

                        If Ang2 > Ang3 Then Ang3 = Ang3 + 360
                        NB = 2
                        Ba(NB) = 2 * Math.PI * Cr * Cr * ((Ang3 - Ang2) / 360)
                        Call FanCenter(SX1, SY1, Cr, Ang2, Ang3, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang2, Ang3)

                            Dim InR2 As Single = 360 - Ang3
                            Dim InR1 As Single = 360 - Ang2
                            Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                            Pict.Circle(SX1, Xb(1), bolt_Radious)
                        End If
                        ' Ang4 marks where the top arc ends: the upper inner-cut point, or else
                        ' the left axis crossing, or else 180 degrees.
                        Ang4 = ithta(SX1, SY1, Xp4, Yp4)

                    ElseIf NN1 > 0 Then
                        Ang4 = ithta(SX1, SY1, Xp4, Yp4)
                    ElseIf NN0 > 0 Then
                        Ang4 = ithta(SX1, SY1, Xp5, Yp5)
                    Else
                        Ang4 = 180
                    End If

                    ' Piece 10 is the arc between the two cuts through the top of the circle. For
                    ' example, Ang5 = 60 and Ang4 = 120 give a 60-degree sector of area 2·π·Cr²/6
                    ' including the mirror.
                    If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                    NB = 10
                    Ba(NB) = 2 * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                    Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))

                    If DrawSw = True Then
                        If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                        Pict.ForeColor = Color.Blue
                        Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                        Pict.Circle(SX1, SY1, bolt_Radious)

                        Dim InR2 As Single = 360 - Ang4
                        Dim InR1 As Single = 360 - Ang5
                        Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                        Pict.Circle(SX1, Xb(1), bolt_Radious)
                    End If

                    'スキン・プレート（外側）
                    If NN0 > 0 Then
                        K = 0
                        If Xp5 >= Xp3 Or NN1 = 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp5
                            X(3) = SX1
                            Y(1) = SY1
                            Y(2) = 0 : Y(3) = 0
                        ElseIf NN1 > 0 Then
                            K = 4
                            X(1) = SX1
                            X(2) = Xp3
                            X(3) = Xp3
                            X(4) = SX1
                            Y(1) = SY1
                            Y(2) = Yp4
                            Y(3) = 0
                            Y(4) = 0
                        End If
                        NB = 11
                        Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Polygon(X, Y, K)
                            For N As Integer = 1 To K
                                Y(N) = -Y(N)
                            Next
                            Pict.Polygon(X, Y, K)
                        End If

                        ' Piece 12 is the same fill on the right side, bounded by the right axis
                        ' crossing or by the outer cut.
                        K = 0
                        If Xp6 <= Xp1 Or NN = 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp6
                            X(3) = SX1
                            Y(1) = SY1
                            Y(2) = 0 : Y(3) = 0
                        ElseIf NN > 0 Then
                            K = 4
                            X(1) = SX1
                            X(2) = Xp2
                            X(3) = Xp2
                            X(4) = SX1
                            Y(1) = SY1
                            Y(2) = Yp2
                            Y(3) = 0
                            Y(4) = 0
                        End If

                        NB = 12
                        Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Polygon(X, Y, K)
                            For N As Integer = 1 To K
                                Y(N) = -Y(N)
                            Next
                            Pict.Polygon(X, Y, K)
                        End If
                    End If

                Else    '下側

                    '外側寸法
                    M1_Y = (Yb(I2) + Yb(I2 + 1)) / 2
                    If NN2 = MaxSn Then M1_Y = Yb(For_k + 1)
                    X1 = M1_Y : X2 = M1_Y
                    NN = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp1, Yp1, Xp2, Yp2)

                    '内側寸法
                    M1_Y = (Yb(I2) + Yb(I2 - 1)) / 2
                    If I2 = 1 Then M1_Y = Yb(0)
                    X1 = M1_Y : X2 = M1_Y
                    NN1 = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp3, Yp3, Xp4, Yp4)


                    ' Angles of the top ends of each cut: Ang5 from the outer cut and Ang4 from
                    ' the inner cut. When only one cut exists, both angles come from that cut's
                    ' two points.
                    If NN > 0 Then
                        Ang5 = ithta(SX1, SY1, Xp2, Yp2)
                        If NN1 = 0 Then Ang4 = ithta(SX1, SY1, Xp1, Yp1)
                    End If

                    If NN1 > 0 Then
                        Ang4 = ithta(SX1, SY1, Xp4, Yp4)
                        If NN = 0 Then Ang5 = ithta(SX1, SY1, Xp3, Yp3)
                    End If


                    ' No cut crosses: the whole circle is one piece. FanCenter with angles 0 and 0
                    ' puts its label at (SX1 + 50, SY1 + 50).
                    If NN = 0 And NN1 = 0 Then
                        '円全体
                        NB = 1
                        Ba(NB) = For_J * Math.PI * Cr * Cr
                        Call FanCenter(SX1, SY1, Cr, 0, 0, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr)
                            Pict.Circle(SX1, SY1, bolt_Radious)
                            If For_J = 2 Then
                                Pict.Circle(SX1, Xb(1), Cr)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If
                        End If

                    ElseIf NN = 0 Then
                        ' Only the inner cut crosses. For example, the lower point at 225 degrees
                        ' and the upper at 135 degrees become 225 to 495, a 270-degree sector.
                        ' Adding the triangle to the chord gives the circle less the segment
                        ' beyond the cut.
                        If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                        NB = 2
                        Ba(NB) = For_J * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                        Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))

                        'ボルト内側
                        K = 3
                        X(1) = SX1
                        X(2) = Xp3 : X(3) = Xp4
                        Y(1) = SY1
                        Y(2) = Yp3 : Y(3) = Yp4

                        NB = 1
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            If For_J = 2 Then
                                '左右反転した場合は作成
                                Dim InR2 As Single = 360 - Ang4
                                Dim InR1 As Single = 360 - Ang5
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If

                            Pict.Polygon(X, Y, K)

                            If For_J = 2 Then
                                '左右反転した場合は作成
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If

                        End If

                    ElseIf NN1 = 0 Then
                        ' Only the outer cut crosses. The upper point (say 45 degrees) and the
                        ' lower point (say 315 degrees) give the 270-degree sector on the bolt's
                        ' left, plus the triangle to the chord.
                        If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                        NB = 1
                        Ba(NB) = For_J * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                        Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))

                        'ボルト内側
                        K = 3
                        X(1) = SX1
                        X(2) = Xp1 : X(3) = Xp2
                        Y(1) = SY1
                        Y(2) = Yp1 : Y(3) = Yp2

                        NB = 2
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            If For_J = 2 Then
                                Dim InR2 As Single = 360 - Ang4
                                Dim InR1 As Single = 360 - Ang5
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If

                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                    Else
                        '扇型 
                        NB = 2
                        ' Both cuts cross: the sector between them above the bolt and its mirror
                        ' below, plus one triangle against each cut.
                        Ba(NB) = 2 * For_J * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                        ' The label point is placed on the upper sector only, though the area
                        ' already counts both the upper sector and its mirrored lower one.
                        Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            '左右反転した場合、描画
                            Dim InR2 As Single = 360 - Ang4
                            Dim InR1 As Single = 360 - Ang5

                            Pict.Circle(SX1, SY1, Cr, , InR2, InR1)

                            '左右反転した場合、描画
                            If For_J = 2 Then
                                Pict.Circle(SX1, Xb(1), Cr, , Ang5, Ang4) 'ボルト位置に反転した図を作成
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If
                        End If

                        K = 3
                        X(1) = SX1
                        X(2) = Xp1 : X(3) = Xp2
                        Y(1) = SY1
                        Y(2) = Yp1 : Y(3) = Yp2

                        ' Piece 3 is the triangle against the outer cut and piece 1 the triangle
                        ' against the inner cut. Both are multiplied only by For_J, because each
                        ' cut meets the circle once.
                        NB = 3
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                        K = 3
                        X(1) = SX1
                        X(2) = Xp3 : X(3) = Xp4
                        Y(1) = SY1
                        Y(2) = Yp3 : Y(3) = Yp4

                        NB = 1
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                    End If
                End If

                ' Appends every positive slot, in slot-number order rather than computation order,
                ' to Ac with its label point. A "(n)" label is printed at the point and at its
                ' mirror below the axis. Each slot is cleared so the next bolt starts from zero.
                Dim KK1 = 1
                Do
                    If Ba(KK1) > 0 Then
                        For_i = For_i + 1
                        Ac(For_i) = Ba(KK1)
                        AcX(For_i) = BX2(KK1)
                        AcY(For_i) = BY2(KK1)
                        If DrawSw = True Then
                            Pict.ForeColor = Color.Black
                            Pict.FillColor = Color.White
                            Dim Rx2 As Single = Math.Abs(Pict.TextHeight("0", False)) * 0.7
                            Dim Xb_x2 = AcX(For_i)
                            Dim Xb_y2 = AcY(For_i)
                            Pict.ForeColor = Color.White
                            Pict.Circle(Xb_x2, Xb_y2, Rx2)
                            Pict.Circle(Xb_x2, -Xb_y2, Rx2)
                            Pict.ForeColor = Color.Black
                            Dim MojiStr = "(" & For_i.ToString & ")"
                            Pict.Print(MojiStr, Xb_x2, Xb_y2, , , 2, 2)
                            Pict.Print(MojiStr, Xb_x2, -Xb_y2, , , 2, 2)
                        End If
                    End If
                    Ba(KK1) = 0
                    KK1 = KK1 + 1
                Loop Until KK1 > 30
            Next

            ' Honsu is always T_Num, even when the loop stopped at an earlier bolt.
            Honsu = MaxSn

            Return For_i
        End If
    End Function

    ''' <summary>
    ''' Does the same split as Keisan_Ac for records with a nonzero KisoType. In addition, every
    ''' piece is clipped by the horizontal segment at y = KisoB/2: polygons through Sepa_Polygon,
    ''' sectors through Sepa_Fan. Unlike Keisan_Ac, pieces take consecutive slot numbers, so labels
    ''' follow the order of computation. It returns the piece count, writes areas into Ac(1..n) and
    ''' sets Honsu to T_Num.
    ''' </summary>
    Public Function Keisan_Ac2(Pict As ScalePictureBox,
                                     ByVal Ac() As Single, _
                        Optional ByRef Honsu As Double = 0, _
                        Optional ByVal DrawSw As Boolean = False) As Integer
        Dim Xb() As Single, Yb() As Single, K As Integer
        Dim X() As Single, Y() As Single
        Dim FanX() As Single, FanY() As Single, FanN As Integer
        Dim FanX2() As Single, FanY2() As Single, FanN2 As Integer
        Dim AcX() As Single, AcY() As Single
        Dim T11 As Single, T12 As Single, T21 As Single, T22 As Single
        Dim For_i As Integer, For_J As Integer, For_k As Integer
        Dim Cr As Single, bolt_Radious As Single
        Dim MaxSn As Integer
        Dim NN As Integer, NN1 As Integer, NN0 As Integer
        Dim Xp As Double, Yp As Double
        Dim Xp1 As Double, Yp1 As Double, Xp2 As Double, Yp2 As Double
        Dim Xp3 As Double, Yp3 As Double, Xp4 As Double, Yp4 As Double
        Dim Xp5 As Double, Yp5 As Double, Xp6 As Double, Yp6 As Double
        Dim Ang2 As Double, Ang3 As Double, Ang4 As Double, Ang5 As Double
        Dim SX1 As Double, SY1 As Double
        Dim X1 As Double, Y1 As Double, X2 As Double, Y2 As Double
        Dim ColS1 As Double
        Dim ColS2 As Double
        Dim KisoS1 As Double
        Dim KisoS2 As Double

        '-------------------
        '   柱の有無
        '-------------------
        If DrawColBaseIndex < 1 Then
            ' Returns 0 when no record is selected or KisoType is 0. Keisan_Ac handles the latter.
            Keisan_Ac2 = 0
        ElseIf ColBase(DrawColBaseIndex).KisoType = 0 Then
            Keisan_Ac2 = 0
        Else
            '-------------------------
            '    ボルト位置(X3-3)
            '-------------------------
            ReDim Xb(2), Yb(5), X(4), Y(4)
            ReDim AcX(100), AcY(100)
            Dim NN2 As Integer

            With ColBase(DrawColBaseIndex)
                If .ColIndex > 0 Then
                    If .ColType = 1 Then
                        With MemList(.ColIndex)
                        End With
                    ElseIf .ColType = 2 Then
                        With MemList(.ColIndex)
                        End With
                    ElseIf .ColType = 3 Then
                        With MemList(.ColIndex)
                        End With
                    End If
                End If
            End With

            ' Empty arrays for Sepa_Fan, which replaces them ByRef with the polygons it builds.
            ReDim FanX(0), FanY(0), FanX2(0), FanY2(0)

            For_i = 0 : For_J = 0 : For_k = 0
            bolt_Radious = 0
            Call BoltPatternNxNy(DrawColBaseIndex, For_J, For_k)    'ボルトパターンからボルト本数をセット
            MaxSn = 0
            With ColBase(DrawColBaseIndex).Bolt
                MaxSn = .T_Num
                Dim BoltYb As Single = .Y(1) + .Y(2) + .Y(3)
                Yb(1) = -BoltYb / 2
                For ii As Short = 2 To For_k - 1
                    Yb(ii) = Yb(ii - 1) + .Y(ii - 1)
                Next
                Yb(For_k) = +BoltYb / 2
                Yb(0) = Yb(1) - .a(1)
                Yb(For_k + 1) = Yb(For_k) + .a(2)
                If For_J = 1 Then
                    Xb(1) = 0
                Else
                    Xb(1) = -.X / 2
                    Xb(2) = +.X / 2
                End If
                bolt_Radious = BoltList(.Index).s / 2
                Cr = .la + bolt_Radious
            End With

            '   基礎梁幅による区切り範囲
            ColS1 = Yb(0) - 2 * Cr
            ColS2 = Yb(For_k) + 2 * Cr
            KisoS1 = ColBase(DrawColBaseIndex).KisoB / 2
            KisoS2 = KisoS1

            'X方向、Y方向の中央線
            Y1 = -1000
            Y2 = 1000
            SY1 = Xb(2)
            Ang4 = 180
            SX1 = Yb(0)
            If EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp1, Yp1, Xp2, Yp2) > 0 Then
                Ang4 = Math.Atan((Yp2 - SY1) / (Xp2 - SX1)) * 180 / Math.PI
            End If

            Honsu = 0
            NN2 = 0
            For I2 As Integer = 1 To For_k

                If DrawSw = True Then
                    Pict.FillStyle = ScalePictureBox.Fill_Style.vbFSSolid
                    Pict.FillColor = Color.LightBlue
                    Pict.FillColorAlfa = 200
                    Pict.ForeColor = Color.Pink
                End If
                SX1 = Yb(I2)
                'X方向の中央線
                NN0 = EnsenKouten2D(SX1, SY1, Cr, -999999, 0, 999999, 0, Xp, Yp, Xp5, Yp5, Xp6, Yp6)
                Dim V1, V2
                If NN0 > 0 Then
                    If Xp5 > Xp6 Then
                        V1 = Xp5 : V2 = Xp6 : Swap(V1, V2)
                        Xp6 = V2 : Xp5 = V1
                        V2 = Yp5 : V1 = Yp6 : Swap(V2, V1)
                        Yp6 = V1 : Yp5 = V2
                    End If
                End If


                NN2 = NN2 + For_J
                If NN2 > MaxSn Then
                    Exit For
                    'ホンスウがRC係数量のT_Num以上の場合は、付着周長も考慮して算出したいため、スルーする
                End If

                ' NB starts at 0 for each bolt and grows by one per piece, so Ba(1..NB) fills in
                ' order.
                Dim NB As Integer = 0
                Dim Ba(100) As Double, BX2(100) As Double, BY2(100) As Double
                Dim M1_Y As Single = 0

                If Cr > Xb(2) Then  '上側
                    '外側寸法
                    M1_Y = (Yb(I2) + Yb(I2 + 1)) / 2
                    If NN2 = MaxSn Then M1_Y = Yb(For_k + 1)
                    X1 = M1_Y : X2 = M1_Y
                    NN = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp1, Yp1, Xp2, Yp2)
                    If NN > 0 Then
                        If Yp1 > Yp2 Then
                            V1 = Xp1 : V2 = Xp2 : Swap(V1, V2)
                            Xp2 = V2 : Xp1 = V1
                            V2 = Yp1 : V1 = Yp2 : Swap(V2, V1)
                            Yp2 = V1 : Yp1 = V2
                        End If
                    End If

                    '内側寸法
                    M1_Y = (Yb(I2) + Yb(I2 - 1)) / 2
                    If I2 = 1 Then M1_Y = Yb(0)
                    X1 = M1_Y : X2 = M1_Y
                    NN1 = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp3, Yp3, Xp4, Yp4)
                    If NN1 > 0 Then
                        If Yp3 > Yp4 Then
                            V1 = Xp3 : V2 = Xp4 : Swap(V1, V2)
                            Xp4 = V2 : Xp3 = V1
                            V2 = Yp3 : V1 = Yp4 : Swap(V2, V1)
                            Yp4 = V1 : Yp3 = V2
                        End If
                    End If

                    If NN > 0 Then
                        'スキン・プレート
                        K = 0
                        If Yp1 > 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp1 : X(3) = Xp2
                            Y(1) = SY1
                            Y(2) = Yp1 : Y(3) = Yp2
                            ' Clips the triangle to the part below y = KisoB/2. K becomes the
                            ' clipped vertex count, and X and Y may be replaced by new arrays.
                            K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)
                            NB = NB + 1
                            Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                            Call MnCenter(X, Y, K, BX2(NB), BY2(NB))
                        End If
                        If DrawSw = True And K > 0 Then
                            Pict.ForeColor = Color.Red
                            Pict.Polygon(X, Y, K)
                            For N As Integer = 1 To K
                                Y(N) = -Y(N)
                            Next
                            Pict.Polygon(X, Y, K)
                        End If
                    End If

                    '2.1 コーナー部
                    If NN > 0 And NN0 > 0 And Yp1 > 0 Then
                        Ang2 = ithta(SX1, SY1, Xp6, Yp6)
                        Ang3 = ithta(SX1, SY1, Xp1, Yp1)
                        If Ang2 > Ang3 Then Ang3 = Ang3 + 360
                        ' A slot is reserved before the split test. When Sepa_Fan does split the
                        ' sector, that slot stays 0 and the collecting loop skips it.
                        NB = NB + 1
                        If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, Ang2, Ang3, T11, T12, T21, T22, _
                                    FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                            Ba(NB) = 2 * Math.PI * Cr * Cr * ((Ang3 - Ang2) / 360)
                            Call FanCenter(SX1, SY1, Cr, Ang2, Ang3, BX2(NB), BY2(NB))
                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Circle(SX1, SY1, Cr, , Ang2, Ang3)
                                Pict.Circle(SX1, SY1, bolt_Radious)

                                Dim InR2 As Single = 360 - Ang3
                                Dim InR1 As Single = 360 - Ang2
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If
                        Else
                            ' When the sector is split, its parts are counted separately: up to
                            ' two remaining arcs, T11 to T12 and T21 to T22, and the polygons FanX
                            ' and FanX2 that reach the clip line. An arc of zero length is
                            ' skipped.
                            If T12 - T11 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                                Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T12
                                    Dim InR1 As Single = 360 - T11
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If T22 - T21 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                                Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T22
                                    Dim InR1 As Single = 360 - T21
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If FanN > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                                Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX, FanY, FanN)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN
                                            FanY(N) = -FanY(N)
                                        Next
                                        Pict.Polygon(FanX, FanY, FanN)
                                    End If
                                End If
                            End If
                            If FanN2 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                                Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN2
                                            FanY2(N) = -FanY2(N)
                                        Next
                                        Pict.Polygon(FanX2, FanY2, FanN2)
                                    End If
                                End If
                            End If
                        End If
                        Ang5 = ithta(SX1, SY1, Xp2, Yp2)
                    ElseIf NN > 0 Then
                        Ang5 = ithta(SX1, SY1, Xp2, Yp2)
                    ElseIf NN0 > 0 Then
                        Ang5 = ithta(SX1, SY1, Xp6, Yp6)
                    Else
                        Ang5 = 0
                    End If

                    If NN1 > 0 Then
                        'スキン・プレート（内側）
                        K = 0
                        If Yp3 > 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp3 : X(3) = Xp4
                            Y(1) = SY1
                            Y(2) = Yp3 : Y(3) = Yp4
                            K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)
                        End If
                        ' NB advances even when both inner crossings lie at or below the axis. The
                        ' slot then holds 0 and is skipped.
                        NB = NB + 1
                        Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If
                    End If

                    '2.2 コーナー部
                    If NN1 > 0 And NN0 > 0 And Yp3 > 0 Then
                        Ang2 = ithta(SX1, SY1, Xp3, Yp3)
                        Ang3 = ithta(SX1, SY1, Xp5, Yp5)
                        If Ang2 > Ang3 Then Ang3 = Ang3 + 360
                        NB = NB + 1
                        If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, Ang2, Ang3, T11, T12, T21, T22, _
                                    FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                            Ba(NB) = 2 * Math.PI * Cr * Cr * ((Ang3 - Ang2) / 360)
                            Call FanCenter(SX1, SY1, Cr, Ang2, Ang3, BX2(NB), BY2(NB))
                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Circle(SX1, SY1, Cr, , Ang2, Ang3)

                                Dim InR2 As Single = 360 - Ang3
                                Dim InR1 As Single = 360 - Ang2
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If
                        Else
                            If T12 - T11 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                                Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T12
                                    Dim InR1 As Single = 360 - T11
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If T22 - T21 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                                Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T22
                                    Dim InR1 As Single = 360 - T21
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If FanN > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                                Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX, FanY, FanN)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN
                                            FanY(N) = -FanY(N)
                                        Next
                                        Pict.Polygon(FanX, FanY, FanN)
                                    End If
                                End If
                            End If
                            If FanN2 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                                Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN2
                                            FanY2(N) = -FanY2(N)
                                        Next
                                        Pict.Polygon(FanX2, FanY2, FanN2)
                                    End If
                                End If
                            End If
                        End If
                        Ang4 = ithta(SX1, SY1, Xp4, Yp4)
                    ElseIf NN1 > 0 Then
                        Ang4 = ithta(SX1, SY1, Xp4, Yp4)
                    ElseIf NN0 > 0 Then
                        Ang4 = ithta(SX1, SY1, Xp5, Yp5)
                    Else
                        Ang4 = 180
                    End If

                    If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                    ' The top arc between the cuts is tested against the clip segment as well. A
                    ' return of 0 keeps it whole, with area 2·π·Cr²·(Ang4 - Ang5)/360.
                    If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, Ang5, Ang4, T11, T12, T21, T22, _
                                FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                        NB = NB + 1
                        Ba(NB) = 2 * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                        Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            Dim InR2 As Single = 360 - Ang4
                            Dim InR1 As Single = 360 - Ang5
                            Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                            Pict.Circle(SX1, Xb(1), bolt_Radious)
                        End If
                    Else
                        If T12 - T11 > 0 Then
                            NB = NB + 1
                            Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                            Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                Pict.Circle(SX1, SY1, bolt_Radious)
                                Dim InR2 As Single = 360 - T12
                                Dim InR1 As Single = 360 - T11
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If
                        End If
                        If T22 - T21 > 0 Then
                            NB = NB + 1
                            Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                            Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                Pict.Circle(SX1, SY1, bolt_Radious)
                                Dim InR2 As Single = 360 - T22
                                Dim InR1 As Single = 360 - T21
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If
                        End If
                        If FanN > 0 Then
                            NB = NB + 1
                            Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                            Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Polygon(FanX, FanY, FanN)
                                If For_J = 2 Then
                                    For N As Integer = 1 To FanN
                                        FanY(N) = -FanY(N)
                                    Next
                                    Pict.Polygon(FanX, FanY, FanN)
                                End If
                            End If
                        End If
                        If FanN2 > 0 Then
                            NB = NB + 1
                            Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                            Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Polygon(FanX2, FanY2, FanN2)
                                If For_J = 2 Then
                                    For N As Integer = 1 To FanN2
                                        FanY2(N) = -FanY2(N)
                                    Next
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                End If
                            End If
                        End If
                    End If

                    'スキン・プレート（外側）
                    If NN0 > 0 Then
                        K = 0
                        If Xp5 >= Xp3 Or NN1 = 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp5
                            X(3) = SX1
                            Y(1) = SY1
                            Y(2) = 0 : Y(3) = 0
                        ElseIf NN1 > 0 Then
                            K = 4
                            X(1) = SX1
                            X(2) = Xp3
                            X(3) = Xp3
                            X(4) = SX1
                            Y(1) = SY1
                            Y(2) = Yp4
                            Y(3) = 0
                            Y(4) = 0
                        End If
                        ' The axis-side fill polygons are also clipped at y = KisoB/2 before being
                        ' measured.
                        K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)
                        NB = NB + 1
                        Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Polygon(X, Y, K)
                            For N As Integer = 1 To K
                                Y(N) = -Y(N)
                            Next
                            Pict.Polygon(X, Y, K)
                        End If

                        K = 0
                        If Xp6 <= Xp1 Or NN = 0 Then
                            K = 3
                            X(1) = SX1
                            X(2) = Xp6
                            X(3) = SX1
                            Y(1) = SY1
                            Y(2) = 0 : Y(3) = 0
                        ElseIf NN > 0 Then
                            K = 4
                            X(1) = SX1
                            X(2) = Xp2
                            X(3) = Xp2
                            X(4) = SX1
                            Y(1) = SY1
                            Y(2) = Yp2
                            Y(3) = 0
                            Y(4) = 0
                        End If
                        K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)
                        NB = NB + 1
                        Ba(NB) = 2 * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Polygon(X, Y, K)
                            For N As Integer = 1 To K
                                Y(N) = -Y(N)
                            Next
                            Pict.Polygon(X, Y, K)
                        End If
                    End If

                Else    '下側

                    '外側寸法
                    M1_Y = (Yb(I2) + Yb(I2 + 1)) / 2
                    If NN2 = MaxSn Then M1_Y = Yb(For_k + 1)
                    X1 = M1_Y : X2 = M1_Y
                    NN = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp1, Yp1, Xp2, Yp2)

                    '内側寸法
                    M1_Y = (Yb(I2) + Yb(I2 - 1)) / 2
                    If I2 = 1 Then M1_Y = Yb(0)
                    X1 = M1_Y : X2 = M1_Y
                    NN1 = EnsenKouten2D(SX1, SY1, Cr, X1, Y1, X2, Y2, Xp, Yp, Xp3, Yp3, Xp4, Yp4)

                    If NN > 0 Then
                        Ang5 = ithta(SX1, SY1, Xp2, Yp2)
                        If NN1 = 0 Then Ang4 = ithta(SX1, SY1, Xp1, Yp1)
                    End If

                    If NN1 > 0 Then
                        Ang4 = ithta(SX1, SY1, Xp4, Yp4)
                        If NN = 0 Then Ang5 = ithta(SX1, SY1, Xp3, Yp3)
                    End If

                    If NN = 0 And NN1 = 0 Then
                        '円全体
                        If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, 0, 0, T11, T12, T21, T22, _
                                    FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                            NB = NB + 1
                            Ba(NB) = For_J * Math.PI * Cr * Cr
                            Call FanCenter(SX1, SY1, Cr, 0, 0, BX2(NB), BY2(NB))

                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Circle(SX1, SY1, Cr)
                                Pict.Circle(SX1, SY1, bolt_Radious)
                                If For_J = 2 Then
                                    Pict.Circle(SX1, Xb(1), Cr)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                        Else
                            If T12 - T11 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                                Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T12
                                    Dim InR1 As Single = 360 - T11
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If T22 - T21 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                                Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T22
                                    Dim InR1 As Single = 360 - T21
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If FanN > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                                Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX, FanY, FanN)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN
                                            FanY(N) = -FanY(N)
                                        Next
                                        Pict.Polygon(FanX, FanY, FanN)
                                    End If
                                End If
                            End If
                            If FanN2 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                                Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN2
                                            FanY2(N) = -FanY2(N)
                                        Next
                                        Pict.Polygon(FanX2, FanY2, FanN2)
                                    End If
                                End If
                            End If
                        End If

                    ElseIf NN = 0 Then
                        If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                        If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, Ang5, Ang4, T11, T12, T21, T22, _
                                    FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                            NB = NB + 1
                            Ba(NB) = For_J * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                            Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))
                        Else
                            If T12 - T11 > 0 Then
                                NB = NB + 1
                                ' Pieces of a split sector in the lower case are counted twice
                                ' here, while the unsplit sector above is multiplied by For_J.
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                                Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T12
                                    Dim InR1 As Single = 360 - T11
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If T22 - T21 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                                Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T22
                                    Dim InR1 As Single = 360 - T21
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If FanN > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                                Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX, FanY, FanN)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN
                                            FanY(N) = -FanY(N)
                                        Next
                                        Pict.Polygon(FanX, FanY, FanN)
                                    End If
                                End If
                            End If
                            If FanN2 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                                Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN2
                                            FanY2(N) = -FanY2(N)
                                        Next
                                        Pict.Polygon(FanX2, FanY2, FanN2)
                                    End If
                                End If
                            End If
                        End If

                        'ボルト内側
                        K = 3
                        X(1) = SX1
                        X(2) = Xp3 : X(3) = Xp4
                        Y(1) = SY1
                        Y(2) = Yp3 : Y(3) = Yp4
                        ' The triangle against the inner cut is clipped at y = KisoB/2 too, then
                        ' multiplied by For_J.
                        K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)

                        NB = NB + 1
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            If For_J = 2 Then
                                '左右反転した場合は作成
                                Dim InR2 As Single = 360 - Ang4
                                Dim InR1 As Single = 360 - Ang5
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If

                            Pict.Polygon(X, Y, K)

                            If For_J = 2 Then
                                '左右反転した場合は作成
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                    ElseIf NN1 = 0 Then
                        If Ang5 > Ang4 Then Ang4 = Ang4 + 360
                        If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, Ang5, Ang4, T11, T12, T21, T22, _
                                    FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                            NB = NB + 1
                            Ba(NB) = For_J * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                            Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))
                        Else
                            If T12 - T11 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                                Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T12
                                    Dim InR1 As Single = 360 - T11
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If T22 - T21 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                                Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T22
                                    Dim InR1 As Single = 360 - T21
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If FanN > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                                Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX, FanY, FanN)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN
                                            FanY(N) = -FanY(N)
                                        Next
                                        Pict.Polygon(FanX, FanY, FanN)
                                    End If
                                End If
                            End If
                            If FanN2 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                                Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN2
                                            FanY2(N) = -FanY2(N)
                                        Next
                                        Pict.Polygon(FanX2, FanY2, FanN2)
                                    End If
                                End If
                            End If
                        End If

                        'ボルト内側
                        K = 3
                        X(1) = SX1
                        X(2) = Xp1 : X(3) = Xp2
                        Y(1) = SY1
                        Y(2) = Yp1 : Y(3) = Yp2
                        K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)

                        NB = NB + 1
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.ForeColor = Color.Blue
                            Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                            Pict.Circle(SX1, SY1, bolt_Radious)

                            If For_J = 2 Then
                                Dim InR2 As Single = 360 - Ang4
                                Dim InR1 As Single = 360 - Ang5
                                Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                Pict.Circle(SX1, Xb(1), bolt_Radious)
                            End If

                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                    Else
                        '扇型 
                        If Sepa_Fan(ColS1, KisoS1, ColS2, KisoS2, SX1, SY1, Cr, Ang5, Ang4, T11, T12, T21, T22, _
                                    FanX, FanY, FanN, FanX2, FanY2, FanN2) = 0 Then
                            NB = NB + 1
                            Ba(NB) = 2 * For_J * Math.PI * Cr * Cr * (Ang4 - Ang5) / 360
                            Call FanCenter(SX1, SY1, Cr, Ang5, Ang4, BX2(NB), BY2(NB))

                            If DrawSw = True Then
                                Pict.ForeColor = Color.Blue
                                Pict.Circle(SX1, SY1, Cr, , Ang5, Ang4)
                                Pict.Circle(SX1, SY1, bolt_Radious)

                                '左右反転した場合、描画
                                Dim InR2 As Single = 360 - Ang4
                                Dim InR1 As Single = 360 - Ang5

                                Pict.Circle(SX1, SY1, Cr, , InR2, InR1)

                                '左右反転した場合、描画
                                If For_J = 2 Then
                                    Pict.Circle(SX1, Xb(1), Cr, , Ang5, Ang4) 'ボルト位置に反転した図を作成
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                        Else
                            If T12 - T11 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T12 - T11) / 360
                                Call FanCenter(SX1, SY1, Cr, T11, T12, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T11, T12)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T12
                                    Dim InR1 As Single = 360 - T11
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If T22 - T21 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * Math.PI * Cr * Cr * (T22 - T21) / 360
                                Call FanCenter(SX1, SY1, Cr, T21, T22, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Circle(SX1, SY1, Cr, , T21, T22)
                                    Pict.Circle(SX1, SY1, bolt_Radious)
                                    Dim InR2 As Single = 360 - T22
                                    Dim InR1 As Single = 360 - T21
                                    Pict.Circle(SX1, Xb(1), Cr, , InR2, InR1)
                                    Pict.Circle(SX1, Xb(1), bolt_Radious)
                                End If
                            End If
                            If FanN > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX, FanY, FanN)
                                Call MnCenter(FanX, FanY, FanN, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX, FanY, FanN)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN
                                            FanY(N) = -FanY(N)
                                        Next
                                        Pict.Polygon(FanX, FanY, FanN)
                                    End If
                                End If
                            End If
                            If FanN2 > 0 Then
                                NB = NB + 1
                                Ba(NB) = 2 * MensekiKeisan(FanX2, FanY2, FanN2)
                                Call MnCenter(FanX2, FanY2, FanN2, BX2(NB), BY2(NB))
                                If DrawSw = True Then
                                    Pict.ForeColor = Color.Blue
                                    Pict.Polygon(FanX2, FanY2, FanN2)
                                    If For_J = 2 Then
                                        For N As Integer = 1 To FanN2
                                            FanY2(N) = -FanY2(N)
                                        Next
                                        Pict.Polygon(FanX2, FanY2, FanN2)
                                    End If
                                End If
                            End If
                        End If

                        K = 3
                        X(1) = SX1
                        X(2) = Xp1 : X(3) = Xp2
                        Y(1) = SY1
                        Y(2) = Yp1 : Y(3) = Yp2
                        K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)

                        NB = NB + 1
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                        K = 3
                        X(1) = SX1
                        X(2) = Xp3 : X(3) = Xp4
                        Y(1) = SY1
                        Y(2) = Yp3 : Y(3) = Yp4
                        K = Sepa_Polygon(ColS1, KisoS1, ColS2, KisoS2, X, Y, K)

                        NB = NB + 1
                        Ba(NB) = For_J * MensekiKeisan(X, Y, K)
                        Call MnCenter(X, Y, K, BX2(NB), BY2(NB))

                        If DrawSw = True Then
                            Pict.Polygon(X, Y, K)
                            If For_J = 2 Then
                                For N As Integer = 1 To K
                                    Y(N) = -Y(N)
                                Next
                                Pict.Polygon(X, Y, K)
                            End If
                        End If

                    End If
                End If

                ' Same collection as in Keisan_Ac: positive slots are appended to Ac with their
                ' label points, labels are printed at each point and its mirror, and the slots are
                ' cleared for the next bolt.
                Dim KK1 = 1
                Do
                    If Ba(KK1) > 0 Then
                        For_i = For_i + 1
                        Ac(For_i) = Ba(KK1)
                        AcX(For_i) = BX2(KK1)
                        AcY(For_i) = BY2(KK1)
                        If DrawSw = True Then
                            Pict.ForeColor = Color.Black
                            Pict.FillColor = Color.White
                            Dim Rx2 As Single = Math.Abs(Pict.TextHeight("0", False)) * 0.7
                            Dim Xb_x2 = AcX(For_i)
                            Dim Xb_y2 = AcY(For_i)
                            Pict.ForeColor = Color.White
                            Pict.Circle(Xb_x2, Xb_y2, Rx2)
                            Pict.Circle(Xb_x2, -Xb_y2, Rx2)
                            Pict.ForeColor = Color.Black
                            Dim MojiStr = "(" & For_i.ToString & ")"
                            Pict.Print(MojiStr, Xb_x2, Xb_y2, , , 2, 2)
                            Pict.Print(MojiStr, Xb_x2, -Xb_y2, , , 2, 2)
                        End If
                    End If
                    Ba(KK1) = 0
                    KK1 = KK1 + 1
                Loop Until KK1 > 30
            Next

            Honsu = MaxSn

            Return For_i
        End If
    End Function
#End Region

    ''' <summary>
    ''' Splits the sector of radius R around (Cx, Cy) from angle T1 to T2 by the segment (X1,
    ''' Y1)-(X2, Y2). The return value tells the result. 0: the segment misses the sector and
    ''' callers use the whole sector. 1: it crosses both bounding radii, and only the triangle
    ''' Mnx/Mny is kept. 2 or 3: it crosses the arc once or twice. In those cases T11..T12 and
    ''' T21..T22 give the arc parts kept, and Mnx/Mny the polygon reaching the segment. Mnx2/Mny2
    ''' are never filled, so Mn2 is always 0.
    ''' </summary>
    Public Function Sepa_Fan(X1 As Single, Y1 As Single, X2 As Single, Y2 As Single, _
                            ByVal Cx As Single, ByVal Cy As Single, ByVal R As Single, _
                            ByRef T1 As Single, ByRef T2 As Single, _
                            ByRef T11 As Single, ByRef T12 As Single, _
                            ByRef T21 As Single, ByRef T22 As Single, _
                             ByRef Mnx() As Single, ByRef Mny() As Single, ByRef Mn As Integer, _
                             ByRef Mnx2() As Single, ByRef Mny2() As Single, ByRef Mn2 As Integer _
                             ) As Integer
        Dim PX11 As Single, PY11 As Single
        Dim X31 As Single, Y31 As Single, X41 As Single, Y41 As Single

        ' All outputs are reset first, so callers can test T12 - T11 > 0, T22 - T21 > 0, Mn > 0
        ' and Mn2 > 0 without checking the return value.
        Mn = 0 : Mn2 = 0


        T11 = 0 : T12 = 0
        T21 = 0 : T22 = 0

        ' End points of the arc at T1 and T2. The two radii to them bound the sector.
        Dim SX1 As Double = Cx + R * Math.Cos(T1 * Math.PI / 180)
        Dim SY1 As Double = Cy + R * Math.Sin(T1 * Math.PI / 180)
        Dim SX2 As Double = Cx + R * Math.Cos(T2 * Math.PI / 180)
        Dim SY2 As Double = Cy + R * Math.Sin(T2 * Math.PI / 180)

        ' LLL is True when the segment crosses the radius from the centre to the start of the arc.
        Dim LLL As Boolean = LineCxy(X1, Y1, X2, Y2, Cx, Cy, SX1, SY1, X31, Y31) > 0

        If LLL And LineCxy(X1, Y1, X2, Y2, Cx, Cy, SX2, SY2, X41, Y41) > 0 Then
            ' Both radii are crossed, so only the triangle from the centre to the two crossings is
            ' kept, and no arc part remains.
            Mn = 3 : ReDim Mnx(Mn), Mny(Mn)
            Mnx(1) = Cx : Mny(1) = Cy
            Mnx(2) = X31 : Mny(2) = Y31
            Mnx(3) = X41 : Mny(3) = Y41
            Sepa_Fan = 1
        Else

            ' When the sector has been lifted past 360, the crossing angles from ithta, which lie
            ' in 0..360, are lifted by 360 as well. For example, a crossing at 5 degrees is
            ' compared as 365 against a range of 340 to 370.
            Dim Ang11 As Double = IIf(T2 <= 360, 0, 360)
            ' Only a result of 1, where the segment cuts the circle, is split further. Any other
            ' result returns 0.
            Dim NN As Integer = EnsenKouten2D(Cx, Cy, R, X1, Y1, X2, Y2, PX11, PY11, X31, Y31, X41, Y41)
            If NN = 1 Then
                Dim Ang111 As Double = ithta(Cx, Cy, X31, Y31) + Ang11
                Dim Ang112 As Double = ithta(Cx, Cy, X41, Y41) + Ang11
                Dim NN22 As Short
                ' Orders the two crossings by angle so that Ang111 <= Ang112, with their points
                ' swapped along.
                If Ang111 > Ang112 Then
                    Dim V1, V2
                    V1 = Ang111 : V2 = Ang112 : Swap(V1, V2)
                    Ang112 = V2 : Ang111 = V1
                    V2 = X31 : V1 = X41 : Swap(V2, V1)
                    X41 = V1 : X31 = V2
                    V1 = Y31 : V2 = Y41 : Swap(V1, V2)
                    Y41 = V2 : Y31 = V1
                End If

                '範囲内に存在する交点の数を得る
                NN22 = 0
                NN = 0
                ' NN counts the crossings within T1..T2. NN22 records which one was seen last, so
                ' with a single crossing it names that crossing.
                If Ang111 >= T1 And Ang111 <= T2 Then NN = NN + 1 : NN22 = 1
                If Ang112 >= T1 And Ang112 <= T2 Then NN = NN + 1 : NN22 = 2
                If NN = 2 Then
                    ' Both crossings lie on the arc. The arc keeps its two ends, T1 to Ang111 and
                    ' Ang112 to T2, and the triangle from the centre to the two crossings fills
                    ' the middle. The function returns 3.
                    T11 = T1 : T12 = Ang111
                    T21 = Ang112 : T22 = T2
                    Mn = 3 : ReDim Mnx(Mn), Mny(Mn)
                    Mnx(1) = Cx : Mny(1) = Cy
                    Mnx(2) = X31 : Mny(2) = Y31
                    Mnx(3) = X41 : Mny(3) = Y41
                    NN = 3

                ElseIf NN = 1 Then
                    If NN22 = 1 Then
                        ' Only the lower-angle crossing lies on the arc. The arc T1 to Ang111 is
                        ' kept, and the polygon runs from the centre along the T2 radius, stopping
                        ' where that radius meets the segment or else at the arc end, back to the
                        ' crossing.
                        T11 = T1 : T12 = Ang111
                        Mn = 3 : ReDim Mnx(Mn), Mny(Mn)
                        Mnx(1) = Cx : Mny(1) = Cy

                        Dim Rad12S As Double = T2 * Math.PI / 180
                        Dim Rad12SS1 As Double = Cx + R * Math.Cos(Rad12S)
                        Dim Rad12SS2 As Double = Cy + R * Math.Sin(Rad12S)

                        'ボルトと鋼管が交差している場合
                        If LineCxy(Cx, Cy, Rad12SS1, Rad12SS2, _
      X1, Y1, X2, Y2, PX11, PY11) > 0 Then
                            Mnx(2) = PX11
                            Mny(2) = PY11
                        Else

                            Mnx(2) = Rad12SS1
                            Mny(2) = Rad12SS2

                        End If

                        Mnx(3) = X31 : Mny(3) = Y31
                        NN = 2
                    Else
                        ' Only the higher-angle crossing lies on the arc. This mirrors the case
                        ' above: the arc Ang112 to T2 is kept, and the polygon uses the T1 radius.
                        T11 = Ang112 : T12 = T2
                        Mn = 3 : ReDim Mnx(Mn), Mny(Mn)
                        Mnx(1) = Cx : Mny(1) = Cy
                        Mnx(2) = X41 : Mny(2) = Y41
                        Dim Rad12S As Double = T1 * Math.PI / 180
                        Dim UX1 As Double = Cx + R * Math.Cos(Rad12S)
                        Dim UY1 As Double = Cy + R * Math.Sin(Rad12S)

                        'ボルトと鋼管が交差している場合
                        If LineCxy(Cx, Cy, UX1, UY1, _
      X1, Y1, X2, Y2, PX11, PY11) > 0 Then
                            Mnx(3) = PX11
                            Mny(3) = PY11
                        Else

                            Mnx(3) = UX1
                            Mny(3) = UY1

                        End If

                        NN = 2
                    End If
                End If

                Sepa_Fan = NN
            Else
                Sepa_Fan = 0
            End If
        End If

    End Function

    ''' <summary>
    ''' Cuts the polygon Mnx/Mny(1..Mn) with the segment (X1, Y1)-(X2, Y2), keeping the side with y
    ''' below Y1. Only Y1 is compared, so the segment is treated as horizontal. With exactly two
    ''' crossings, the caller's arrays are replaced by new ones holding the kept part, and its count
    ''' is returned. Otherwise the polygon is unchanged and Mn is returned.
    ''' </summary>
    Public Function Sepa_Polygon(X1 As Single, Y1 As Single, X2 As Single, Y2 As Single, _
                          ByRef Mnx() As Single, ByRef Mny() As Single, ByVal Mn As Integer) As Integer
        ' XS, XSX and XSY have a slot for every edge, from index 1: a crossing exactly at a vertex
        ' is found on both edges that meet there, so there can be more than two.
        Dim XS(Mn) As Integer, XSX(Mn) As Single, XSY(Mn) As Single
        Dim NS As Integer = 0
        Dim XX1 As Single, XY1 As Single
        For N As Short = 1 To Mn
            Dim N2 As Short = N + 1
            If N2 > Mn Then N2 = 1
            ' The crossing with each edge, from vertex N to the next, wraps from the last vertex
            ' back to the first. XS records the edge number so the kept vertices can be copied
            ' around it.
            Dim NNN As Integer = LineCxy(X1, Y1, X2, Y2, Mnx(N), Mny(N), Mnx(N2), Mny(N2), XX1, XY1)
            If NNN > 0 Then
                NS = NS + 1 : XSX(NS) = XX1 : XSY(NS) = XY1 : XS(NS) = N
            End If
        Next
        If NS = 2 Then
            Dim AX(Mn + 2) As Single, AY(Mn + 2) As Single
            Dim NS2 As Integer = 0

            ' The first vertex is below the line. The kept part runs from vertex 1 to the first
            ' crossing, across the line to the second crossing, then on to the last vertex. For
            ' example, the triangle (0,0), (10,100), (-10,100) cut at y = 50 keeps (0,0), (5,50),
            ' (-5,50).
            If Mny(1) < Y1 Then
                For N As Short = 1 To XS(1)
                    NS2 = NS2 + 1 : AX(NS2) = Mnx(N) : AY(NS2) = Mny(N)
                Next
                NS2 = NS2 + 1 : AX(NS2) = XSX(1) : AY(NS2) = XSY(1)
                NS2 = NS2 + 1 : AX(NS2) = XSX(2) : AY(NS2) = XSY(2)
                For N As Short = XS(2) + 1 To Mn
                    NS2 = NS2 + 1 : AX(NS2) = Mnx(N) : AY(NS2) = Mny(N)
                Next
            Else
                ' The first vertex is on or above the line. The kept part starts at the first
                ' crossing, follows the vertices between the two crossed edges and closes at the
                ' second crossing.
                NS2 = 0
                NS2 = NS2 + 1 : AX(NS2) = XSX(1) : AY(NS2) = XSY(1)
                For N As Short = XS(1) + 1 To XS(2)
                    NS2 = NS2 + 1 : AX(NS2) = Mnx(N) : AY(NS2) = Mny(N)
                Next
                NS2 = NS2 + 1 : AX(NS2) = XSX(2) : AY(NS2) = XSY(2)
            End If
            Mn = NS2
            ' Element 0 of the new arrays is not filled. The clones replace the caller's arrays,
            ' which are then only NS2 + 1 elements long.
            ReDim Preserve AX(NS2), AY(NS2)
            Mnx = AX.Clone : Mny = AY.Clone

            Sepa_Polygon = NS2
        Else
            Sepa_Polygon = Mn
        End If


    End Function

    ''' <summary>
    ''' Label point for a sector: half the radius out along the bisecting angle. For example, centre
    ''' (0,0), R = 312 and angles 60 to 120 give (0, 156). Angles 0 and 0 stand for a whole circle
    ''' and give a fixed offset of (50, 50) from the centre instead.
    ''' </summary>
    Public Sub FanCenter(Cx As Double, Cy As Double, R As Double, T1 As Double, T2 As Double, ByRef X As Double, ByRef Y As Double)
        If T1 = 0 And T2 = 0 Then
            X = Cx + 50 : Y = Cy + 50 : Exit Sub
        End If
        Dim Rad = (T1 + T2) / 2 * Math.PI / 180
        X = Cx + 0.5 * R * Math.Cos(Rad)
        Y = Cy + 0.5 * R * Math.Sin(Rad)
    End Sub


    ''' <summary>
    ''' Returns the signed area of the polygon Mnx/Mny(1..Mn) and sets Gx, Gy to its centroid. Each
    ''' edge adds exact integrals of y, x·y and y²/2 over its run in x. For the square (0,0), (2,0),
    ''' (2,2), (0,2), the area is -4 and the moments are -4 and -4, so the centroid is (1, 1). A
    ''' zero area gives (0, 0).
    ''' </summary>
    Public Function MnCenter(Mnx() As Single, Mny() As Single, ByVal Mn As Integer, _
                         ByRef Gx As Double, ByRef Gy As Double) As Double
        Dim Mn3S As Double = 0, Mn3X As Double = 0, Mn3Y As Double = 0
        Dim TX As Double
        For N As Integer = 1 To Mn
            Dim N2 As Integer = IIf(N < Mn, N + 1, 1)
            TX = Mnx(N2) - Mnx(N)
            Dim Mn3ST As Double = 0
            Mn3ST = 0.5 * Mny(N) * TX * (Mnx(N) * 2 + Mnx(N2)) / 3
            Mn3ST = Mn3ST + 0.5 * Mny(N2) * TX * (Mnx(N) + Mnx(N2) * 2) / 3
            Mn3X = Mn3X + Mn3ST
            Mn3ST = 0.5 * Mny(N) * TX * Mny(N) / 3
            Mn3ST = Mn3ST + 0.5 * Mny(N2) * TX * (Mny(N) + Mny(N2)) / 3
            Mn3Y = Mn3Y + Mn3ST
            '面積
            Mn3S = Mn3S + TX * (Mny(N) + Mny(N2)) / 2
        Next
        If Not Mn3S = 0 Then
            Gx = Mn3X / Mn3S
            Gy = Mn3Y / Mn3S
        Else
            Gx = 0
            Gy = 0
        End If
        Return Mn3S
    End Function

    ''' <summary>
    ''' Direction from (X1, Y1) to (X2, Y2) in degrees, from 0 up to but not including 360, measured
    ''' anticlockwise from +x. Coincident points give 0. The axis cases are set directly. Otherwise
    ''' Atan is moved into the right quadrant: (1, -1) gives -45 + 360 = 315, and (-1, 1) gives 180
    ''' - 45 = 135.
    ''' </summary>
    Public Function ithta(X1 As Double, Y1 As Double, X2 As Double, Y2 As Double) As Double
        Dim DX As Double, DY As Double
        DX = X2 - X1
        DY = Y2 - Y1

        If DX = 0 And DY = 0 Then
            ithta = 0
            Exit Function
        End If

        Dim RR As Double = 0
        If DX = 0 Then
            If DY > 0 Then
                RR = RR + Math.PI / 2
            Else
                RR = RR + Math.PI * 3 / 2
            End If
        End If
        If DY = 0 Then
            If DX > 0 Then
                RR = 0
            Else
                RR = Math.PI
            End If
        End If

        ' RR is still 0 both when neither axis case applied and for the +x direction. For +x the
        ' Atan below also gives 0, so sharing the test does no harm.
        If RR = 0 Then
            RR = Math.Atan(DY / DX)
            If DX < 0 And DY < 0 Then RR = Math.PI + RR
            If DX < 0 And DY > 0 Then RR = Math.PI + RR
            If DX > 0 And DY > 0 Then RR = +RR
            If DX > 0 And DY < 0 Then RR = Math.PI * 2 + RR
        End If
        ithta = RR * 180 / Math.PI
    End Function
    ''' <summary>
    ''' Area of the polygon X/Y(1..N) as a sum of trapezoids under each edge. Each height sum is
    ''' taken as its absolute value before the total's absolute value is returned. For the triangle
    ''' (0,0), (4,0), (0,3), the edges add 0, -6 and 0, giving 6. N = 0 gives 0.
    ''' </summary>
    Public Function MensekiKeisan(ByVal X() As Single, ByVal Y() As Single, ByVal N As Integer) As Double
        Dim I As Integer
        Dim L As Integer
        Dim S As Double, Ss As Double, Sa As Double

        Sa = 0
        For i = 1 To N
            L = IIf(i < N, i + 1, 1)    'I = Nのとき、L = 1, I < Nのとき、L = i + 1
            S = X(L) - X(i)         '辺長
            Ss = Math.Abs(Y(L) + Y(i))  '対辺長の和
            Sa = Sa + S * Ss / 2
        Next i
        Return Math.Abs(Sa)         '面積を求める
    End Function
    ''' <summary>
    ''' Crossings of the circle at (Cx, Cy) of radius R with the line through (X1, Y1) and (X2, Y2).
    ''' XX1, YY1 lies toward the first end and XX2, YY2 toward the second, and Px, Py is the foot of
    ''' the perpendicular. The function returns 1 when a crossing lies within the segment's extent,
    ''' and 0 when the boxes do not overlap. It returns 2 when the line misses but the foot lies at
    ''' or above the circle's top.
    ''' </summary>
    Public Function EnsenKouten2D(ByVal Cx As Double, ByVal Cy As Double, ByVal R As Double, _
                                  ByVal X1 As Double, ByVal Y1 As Double, ByVal X2 As Double, ByVal Y2 As Double, _
                                  ByRef Px As Double, ByRef Py As Double, _
                                  ByRef XX1 As Double, ByRef YY1 As Double, _
                                  ByRef XX2 As Double, ByRef YY2 As Double) As Integer
        '   円と線分の交点
        Dim R0 As Double, dx As Double, Dy As Double
        Dim c1 As Double, s1 As Double, ri As Double
        Dim FlSw As Boolean, FlSw2 As Boolean
        Dim FlSw3 As Boolean, FlSw4 As Boolean
        Dim Dx1 As Double, Dx2 As Double, Dy1 As Double, Dy2 As Double


        EnsenKouten2D = 0

        ' Quick rejection: the segment's box must overlap the circle's box, or nothing further is
        ' computed and the result stays 0.
        If CheckMinMax(X1, Y1, X2, Y2, Cx - R, Cy - R, Cx + R, Cy + R) = True Then

            R0 = ProjectionDistance(Cx, Cy, X1, Y1, X2, Y2, Px, Py)
            ' The line is at least R from the centre, so there is no crossing. Only the case where
            ' the foot lies at or above Cy + R is marked, with 2.
            If R0 >= R Then
                If Py >= Cy + R Then EnsenKouten2D = 2
            Else
                '円内に入っている
                dx = X2 - X1 : Dy = Y2 - Y1
                ri = Math.Sqrt(dx * dx + Dy * Dy)
                c1 = dx / ri : s1 = Dy / ri
                ri = Math.Sqrt(R * R - R0 * R0)
                XX1 = Px - c1 * ri
                YY1 = Py - s1 * ri
                XX2 = Px + c1 * ri
                YY2 = Py + s1 * ri

                '同一範囲内に２点がある場合
                If X1 > X2 Then
                    Dx1 = X2 : Dx2 = X1
                Else
                    Dx1 = X1 : Dx2 = X2
                End If
                If Y1 > Y2 Then
                    Dy1 = Y2 : Dy2 = Y1
                Else
                    Dy1 = Y1 : Dy2 = Y2
                End If
                FlSw = XX1 >= Dx1 And XX1 <= Dx2
                FlSw2 = XX2 >= Dx1 And XX2 <= Dx2
                FlSw3 = YY1 >= Dy1 And YY1 <= Dy2
                FlSw4 = YY2 >= Dy1 And YY2 <= Dy2
                ' One crossing in x range and one in y range are enough. Both points are returned
                ' even if one lies beyond the segment's ends.
                If (FlSw = True Or FlSw2 = True) And (FlSw3 = True Or FlSw4 = True) Then
                    EnsenKouten2D = 1
                Else
                    '円の接線が線分に入っている場合で線が中心を通る場合
                    Dx1 = Cx - R : Dx2 = Cx + R
                    Dy1 = Cy - R : Dy2 = Cy + R

                    Dim FlSw5 As Double = XX1 >= Dx1 And XX2 <= Dx2
                    Dim FlSw6 As Double = YY1 >= Dy1 And YY1 <= Dy2
                    Dim FlSw7 As Double = YY2 >= Dy1 And YY2 <= Dy2
                    If FlSw5 And FlSw6 And FlSw7 Then
                        EnsenKouten2D = 1
                    End If
                End If
            End If
        End If
    End Function
    ''' <summary>
    ''' Two modes. With X22 and Y22 omitted, it tests whether point (X21, Y21) lies in the box of
    ''' the first segment, widened by 0.1 on every side. With them given, it tests whether the two
    ''' segments' boxes overlap.
    ''' </summary>
    Public Function CheckMinMax(ByVal X11 As Double, ByVal Y11 As Double, _
                                ByVal X12 As Double, ByVal Y12 As Double, _
                                ByVal X21 As Double, ByVal Y21 As Double, _
                                Optional ByVal X22 As Object = Nothing, Optional ByVal Y22 As Object = Nothing) As Boolean

        Dim A As Single, B As Single, C As Single, D As Single, E As Single, F As Single, G As Single, H As Single
        Dim V1, V2 As Object
        CheckMinMax = False

        ' Orders the first segment's ends so that X11 <= X12 and Y11 <= Y12. The swap goes through
        ' Object variables and copies back.
        If X11 > X12 Then V1 = X11 : V2 = X12 : Swap(V1, V2) : X12 = V2 : X11 = V1
        If Y11 > Y12 Then V2 = Y11 : V1 = Y12 : Swap(V2, V1) : Y12 = V1 : Y11 = V2

        If IsNothing(X22) = True Or IsNothing(Y22) = True Then
            If X21 >= X11 - 0.1 And X21 <= X12 + 0.1 And Y21 >= Y11 - 0.1 And Y21 <= Y12 + 0.1 Then
                CheckMinMax = True
            End If

            Exit Function '処理を中断してプロシージャーを終了する

        End If

        ' Orders the second box's corners the same way. X22 and Y22 are Object, so they can be
        ' passed to Swap directly.
        If X21 > X22 Then V1 = X21 : Swap(V1, X22) : X21 = CDbl(V1)
        If Y21 > Y22 Then V1 = Y21 : Swap(V1, Y22) : Y21 = CDbl(V1)

        ' The boxes overlap when the sum of their widths reaches the width of their union, and the
        ' same holds for the heights. For example, x ranges 0..10 and 5..20 give 10 + 15 = 25 >=
        ' 20.
        A = X12 - X11 : B = Y12 - Y11 : C = X22 - X21 : D = Y22 - Y21
        E = IIf(X11 < X21, X11, X21) : F = IIf(X12 > X22, X12, X22)
        G = IIf(Y11 < Y21, Y11, Y21) : H = IIf(Y12 > Y22, Y12, Y22)
        CheckMinMax = A + C >= F - E And B + D >= H - G

    End Function

    ''' <summary>
    ''' Distance from (Px, Py) to the infinite line through (Lx1, Ly1) and (Lx2, Ly2), with the foot
    ''' of the perpendicular returned in Cx, Cy. For example, (0, 100) against the line x = 30 gives
    ''' the foot (30, 100) and distance 30.
    ''' </summary>
    Public Function ProjectionDistance(Px, Py, Lx1, Ly1, Lx2, Ly2, ByRef Cx, ByRef Cy) As Double
        Dim CaseL As Double, FaiL As Double
        Dim A As Double, B As Double, C As Double, D As Double

        Cx = Px : Cy = Py
        CaseL = Lx2 - Lx1 : FaiL = Ly2 - Ly1
        Dim Xx As Double, Yy As Double
        ' Crosses the line with a perpendicular through P. The rErr of -99 makes LineCxy treat
        ' both as infinite lines, so it returns 2 whenever they are not parallel.
        If LineCxy(Lx1, Ly1, Lx2, Ly2, _
                  Px - FaiL, Py + CaseL, Px + FaiL, Py - CaseL, Xx, Yy, -99) > 0 Then
            Cx = Xx : Cy = Yy
        ElseIf Math.Abs(CaseL) <= 0.02 Then
            Cx = Lx1
        ElseIf Math.Abs(FaiL) <= 0.02 Then
            Cy = Ly1
        ElseIf CaseL <> 0 Then
            A = FaiL / CaseL : B = Ly1 - A * Lx1
            If A <> 0 Then
                C = Px / A : D = 1 / A
                If A + D <> 0 Then
                    Cx = (Py + C - B) / (A + D)
                    Cy = -Cx * D + C + Py
                End If
            End If
        End If

        ' The distance is measured to Cx, Cy. When no branch changed them, they are still P itself
        ' and the distance is 0.
        CaseL = Px - Cx : FaiL = Py - Cy
        ProjectionDistance = Math.Sqrt(CaseL * CaseL + FaiL * FaiL)


    End Function


    Public Function LineCxy(ByVal X1 As Double, ByVal Y1 As Double, _
                            ByVal X2 As Double, ByVal Y2 As Double, _
                            ByVal X3 As Double, ByVal Y3 As Double, _
                            ByVal X4 As Double, ByVal Y4 As Double, _
                            ByRef X As Double, ByRef Y As Double, _
                   Optional ByVal rErr As Double = 0) As Integer
        '-----------------------------------------------------
        '   直線１（X1, Y1)-(X2, Y2)と直線２(X3, Y3)-(X4, Y4)の交点(X, Y)
        '     戻り値： 0 存在しない 
        '              1 存在するが同一線上
        '              2 存在する 
        '              　rErrが負の場合には、X,Yは無限直線上の交点を求める
        '-----------------------------------------------------
        Dim N As Integer
        N = 0
        ' X and Y start at the midpoint of the first segment. When the function returns 0, they
        ' are left there.
        X = (X1 + X2) / 2 : Y = (Y1 + Y2) / 2
        Dim Xa As Double, Ya As Double, Xb As Double, Yb As Double
        Xa = X2 - X1 : Ya = Y2 - Y1
        Xb = X4 - X3 : Yb = Y4 - Y3
        '直線が点に縮んでいる時
        If Math.Abs(Xb) + Math.Abs(Xa) = 0 Or Math.Abs(Ya) + Math.Abs(Yb) = 0 Then
            LineCxy = 0
            Exit Function
        End If
        '直線が平行な時
        Dim rTn As Double, rTm As Double


        ' Parallel or near-parallel segments, those whose unit directions have a dot product of at
        ' least 0.99999, return 0. The test only runs when neither segment is vertical.
        If Not Xa * Xb = 0 Then
            If Math.Abs(Yb / Xb - Ya / Xa) <= 1.0E-06 Then
                LineCxy = 0
                Exit Function
            End If
            rTn = Math.Sqrt(Xa * Xa + Ya * Ya)
            rTm = Math.Sqrt(Xb * Xb + Yb * Yb)
            If rTn <= 1.0E-06 Or rTm <= 1.0E-06 Then
                LineCxy = 0
                Exit Function
            End If
            If Math.Abs(Xa / rTn * Xb / rTm + Ya / rTn * Yb / rTm) >= 0.99999 Then
                LineCxy = 0
                Exit Function
            End If
        End If


        '点が線上にある
        If (Math.Abs(X1 - X3) <= rErr And Math.Abs(Y1 - Y3) <= rErr) Or (Math.Abs(X1 - X4) <= rErr And Math.Abs(Y1 - Y4) <= rErr) Then
            X = X1 : Y = Y1
            N = 1
        ElseIf (Math.Abs(X2 - X3) <= rErr And Math.Abs(Y2 - Y3) <= rErr) Or (Math.Abs(X2 - X4) <= rErr And Math.Abs(Y2 - Y4) <= rErr) Then
            X = X2 : Y = Y2
            N = 1
        Else
            '交点の計算
            Dim p As Double
            ' When one of the segments is vertical or horizontal, the crossing is solved directly
            ' from that segment's fixed coordinate.
            If Xa * Xb * Ya * Yb = 0 Then
                '片方が平行な時
                If Xa = 0 Then
                    X = X1
                    Y = Yb * (X - X3) / Xb + Y3
                ElseIf Xb = 0 Then
                    X = X3
                    Y = Ya * (X - X1) / Xa + Y1
                ElseIf Ya = 0 Then
                    Y = Y1
                    X = Xb * (Y - Y3) / Yb + X3
                ElseIf Yb = 0 Then
                    Y = Y3
                    X = Xa * (Y - Y1) / Ya + X1
                End If
            Else
                '普通の時
                p = (Yb * (X3 - X1) - Xb * (Y3 - Y1)) / (Xa * Yb - Ya * Xb)
                X = X1 + p * Xa
                Y = Y1 + p * Ya
            End If

            If rErr < 0 Then
                '無限直線としての交点を求める
                N = 2
            Else
                '有限線分に交点があるか計算
                N = 0

                ' For finite segments the crossing must lie within both segments' boxes, with the
                ' 0.1 tolerance of CheckMinMax.
                If CheckMinMax(X1, Y1, X2, Y2, X, Y) _
                  AndAlso CheckMinMax(X3, Y3, X4, Y4, X, Y) Then

                    N = 2 ' 線上
                End If
            End If
        End If
        LineCxy = N
    End Function
    ''' <summary>
    ''' Maps the bolt pattern number to row and position counts. ColType 1 takes patterns 1 to 5,
    ''' giving 1×2, 2×1, 2×2, 2×3 and 2×4. ColType 2 and 3 take 6 to 9, or 10 to 13, giving 1×1,
    ''' 1×2, 2×1 and 2×2. Any other combination leaves both counts at 0 and returns False.
    ''' </summary>
    Public Function BoltPatternNxNy(ByVal Indx As Integer, ByRef Nx As Integer, ByRef Ny As Integer) As Boolean
        Dim Nn As Integer
        Nn = ColBase(Indx).Bolt.Pattern
        Nx = 0 : Ny = 0
        If ColBase(Indx).ColType = 1 Then
            If Nn = 1 Then
                Nx = 1 : Ny = 2
            ElseIf Nn = 2 Then
                Nx = 2 : Ny = 1
            ElseIf Nn = 3 Then
                Nx = 2 : Ny = 2
            ElseIf Nn = 4 Then
                Nx = 2 : Ny = 3
            ElseIf Nn = 5 Then
                Nx = 2 : Ny = 4
            End If
        ElseIf ColBase(Indx).ColType = 2 Or ColBase(Indx).ColType = 3 Then
            If Nn = 6 Or Nn = 10 Then
                Nx = 1 : Ny = 1
            ElseIf Nn = 7 Or Nn = 11 Then
                Nx = 1 : Ny = 2
            ElseIf Nn = 8 Or Nn = 12 Then
                Nx = 2 : Ny = 1
            ElseIf Nn = 9 Or Nn = 13 Then
                Nx = 2 : Ny = 2
            End If
        End If
        BoltPatternNxNy = Nx > 0 And Ny > 0
    End Function
    ''' <summary>
    ''' Exchanges two Object values. Callers holding Double or Single values copy them into Object
    ''' variables, swap those and copy them back.
    ''' </summary>
    Public Sub Swap(ByRef V1 As Object, ByRef V2 As Object)
        Dim V As Object
        V = V1 : V1 = V2 : V2 = V
    End Sub
End Module
