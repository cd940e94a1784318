''' <summary>
''' Shows a print preview of anchor-bolt check reports, one page per ColBase entry, and lets the
''' user zoom, change page setup and print. Form load and the toolbar handlers set RefreshFlg and
''' call Refresh, so the next Paint resets the page counter and hands PrintDocument1 to the preview
''' control, which raises PrintPage once per page. PrintPage advances Page, draws two figures
''' through Pict, then writes every label row and goes back to saved row positions to write the
''' values. PrintText, PrintTextR, TextWidth and TextHeight draw or measure through the shared g,
''' FntName and FntSize, so they work only after PrintPage has set g.
''' </summary>
Public Class frmPreview

    ''' <summary>
    ''' Load, print and page setup set this flag; Paint acts on it once and clears it, so ordinary
    ''' repaints don't bind the preview again.
    ''' </summary>
    Private RefreshFlg As Boolean
    ''' <summary>
    ''' One-based index into ColBase for the page being drawn; PrintPage increments it before use,
    ''' so it must be 0 before a preview or print run starts.
    ''' </summary>
    Private Page As Integer

    Private Fnt As Font
    ''' <summary>
    ''' Point size read by every text helper, so changing it between calls changes both the drawn
    ''' text and the measured widths and heights.
    ''' </summary>
    Private FntSize As Single
    Private FntName As String
    Private FntBold As Boolean
    Private FntItalic As Boolean
    Private FntColor As Brushes
    ''' <summary>
    ''' Surface used by the text helpers; PrintPage assigns it from e.Graphics at the start of each
    ''' page.
    ''' </summary>
    Private g As Graphics

    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ToolStripComboBox1_SelectedIndexChanged parses these percent entries; setting
        ' SelectedIndex to 3 raises that handler, so the preview opens at 100%.
        With Me.ToolStripComboBox1
            .Items.Clear()
            .Items.Add(" 10%")
            .Items.Add(" 50%")
            .Items.Add(" 80%")
            .Items.Add("100%")
            .Items.Add("120%")
            .Items.Add("150%")
            .Items.Add("200%")
            .Items.Add("300%")
            .Items.Add("400%")
            .Items.Add("500%")
            .SelectedIndex = 3
        End With

        ' Margins are in hundredths of an inch, so 30 gives 0.3 inch; PrintPage places everything
        ' relative to MarginBounds.
        Me.PrintDocument1.DefaultPageSettings.Margins.Left = 30
        Me.PrintDocument1.DefaultPageSettings.Margins.Top = 30
        Me.PrintDocument1.DefaultPageSettings.Margins.Bottom = 50
        Me.PrintDocument1.DefaultPageSettings.Margins.Right = 50

        ' Paint sets up the preview only when this flag is set, and Refresh forces that paint
        ' right away.
        RefreshFlg = True
        Refresh()
    End Sub

    Private Sub Form_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

        If RefreshFlg = True Then
            RefreshFlg = False

            Cursor.Current = Cursors.WaitCursor

            '印刷ページを指定する
            Page = 0

            '印刷書式を設定する
            Me.PrintDocument1.PrintController = New Printing.StandardPrintController()
            ' The preview control builds its pages through PrintDocument1_PrintPage, which counts
            ' from Page, reset just above.
            Me.PrintPreviewControl1.Document = Me.PrintDocument1
            Me.PrintPreviewControl1.Columns = 1
            ' One column and ColBaseNum rows stack the pages vertically, one per ColBase entry.
            Me.PrintPreviewControl1.Rows = ColBaseNum

            Cursor.Current = Cursors.Default

        End If
    End Sub

#Region "印刷"

    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage

        '次のページ番号
        Page += 1
        ' When only some pages are printed, the first call jumps to the chosen start page; for
        ' example, FromPage = 3 makes the first sheet show ColBase(3).
        If e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages AndAlso Page = 1 Then
            Page = e.PageSettings.PrinterSettings.FromPage
        End If

        Dim LD As Integer
        Dim TU As Integer
        Dim W As Integer
        Dim H As Integer

        g = e.Graphics
        ' Mono's printer Graphics places text and images in 1/72 inch but lines and rectangles in
        ' 1/100 inch, where the page bounds are in 1/100 inch. On the printed page (not the
        ' preview) PageUnit Point puts all of them in 1/72 inch, and the scale brings them to
        ' 1/100 inch. Mono keeps the Graphics, and its transform, from one page to the next.
        If Not sender.PrintController.IsPreview AndAlso Type.GetType("Mono.Runtime") IsNot Nothing Then g.ResetTransform() : g.PageUnit = GraphicsUnit.Point : g.ScaleTransform(0.72F, 0.72F)

        Dim M As String

        Dim L1 As Integer
        Dim L2 As Integer
        Dim L3 As Integer
        Dim L4 As Integer

        Dim P1 As Single
        Dim P2 As Single
        Dim P3 As Single
        Dim P4 As Single
        Dim P5 As Single
        Dim P6 As Single
        Dim P7 As Single


        LD = e.MarginBounds.Left
        TU = e.MarginBounds.Top
        W = e.MarginBounds.Width
        H = e.MarginBounds.Height

        Me.g = e.Graphics

        ' The text helpers read these fields, so the 10-point base size is set before any
        ' measuring is done.
        FntBold = False
        FntItalic = False
        FntName = Me.Font.Name
        FntSize = 10
        M = ""

        '図の描画（断面）
        DrawColBaseIndex = Page

        ' The cross-section figure is rendered at 300 by 500 with the Scale_ bounds, after
        ' DrawColBaseIndex and the three flags are set for this page and this view, before Draw.
        With Me.Pict
            .Width = 300
            .Height = 500
        End With

        CheckBox1_Checked = False
        DispSunpou1_Checked = True
        DispSunpou2_Checked = True

        Pict.ZoomScale(Scale_xMin, Scale_yMax, Scale_xMax, Scale_yMin)
        Draw(Pict)

        ' The figure sits 35 zero-widths right of the margin and 3 line heights down, beside the
        ' text; source and destination use the same W and H, so one image pixel maps to one unit
        ' of g.
        LD = e.MarginBounds.Left + 35 * TextWidth("0")
        TU = e.MarginBounds.Top + 3 * TextHeight("0")
        W = Pict.Width
        H = Pict.Height

        Me.g.DrawImage(Me.Pict.Image, _
                        New RectangleF(LD, TU, W, H), _
                        New RectangleF(0, 0, W, H), GraphicsUnit.Pixel)

        '図の描画（断面以外）
        With Me.Pict
            ' The second figure uses a fixed -600 to 600 range on both axes in a 300 by 300 image,
            ' with the three flags set the opposite way from the first figure.
            .Width = 300
            .Height = 300
        End With

        CheckBox1_Checked = True
        DispSunpou1_Checked = False
        DispSunpou2_Checked = False

        Pict.ZoomScale(-600, 600, 600, -600)
        Draw(Pict)

        LD = e.MarginBounds.Left + 35 * TextWidth("0")
        ' Placed 45 line heights down, below the first figure.
        TU = e.MarginBounds.Top + 45 * TextHeight("0")
        W = Pict.Width
        H = Pict.Height

        Me.g.DrawImage(Me.Pict.Image, _
                        New RectangleF(LD, TU, W, H), _
                        New RectangleF(0, 0, W, H), GraphicsUnit.Pixel)

        LD = e.MarginBounds.Left
        TU = e.MarginBounds.Top
        W = e.MarginBounds.Width
        H = e.MarginBounds.Height

        ' Columns in zero-digit widths: labels at L1 (2 in), symbols at L2 (8 further), values
        ' right-aligned to end at L3 (18 further), and notes at L4, two past L3.
        L1 = LD + 2 * TextWidth("0")
        L2 = L1 + 8 * TextWidth("0")

        L3 = L2 + 18 * TextWidth("0")

        L4 = L3 + 2 * TextWidth("0")

        ' Header: the project name on the left, today's date right-aligned to the right margin,
        ' then two line steps.
        M = "プロジェクト名：" & ProjectData.Name
        PrintText(M, LD, TU)

        M = Date.Today
        PrintTextR(M, LD + W, TU)
        TU += TextHeight("0")
        TU += TextHeight("0")

        ' The title is drawn at 14 points; the size returns to 10 before the column name is
        ' measured, so its box fits 10-point text.
        FntSize = 14
        '1行目
        M = "P柱アンカーボルトの検討"
        PrintText(M, LD, TU)
        FntSize = 10
        M = " 柱名 : " & ColBase(Page).Name & " "
        ' Subtracting the measured width puts the boxed column name flush with the right margin;
        ' WakuSw = True adds the box.
        PrintText(M, LD + W - TextWidth(M), TU, True)

        '2行目
        TU += TextHeight("0")
        TU += TextHeight("0")

        M = "既設計アンカーボルトで、振動方向に直交する基礎梁の場合について検討する"
        PrintText(M, L1, TU)
        TU += TextHeight(M)
        
        TU += TextHeight("0")
        M = "(1)設計条件"
        PrintText(M, LD, TU)
        TU += TextHeight(M)

        M = " アンカーボルト"
        PrintText(M, LD, TU)
        TU += TextHeight(M)
        ' P1 to P5 and P7 keep the tops of label rows, so the value pass below can return to them
        ' and print each value on its label's line.
        P1 = TU

        M = "強度"
        PrintText(M, L1, TU)
        TU += TextHeight(M)

        M = "設計強度"
        PrintText(M, L1, TU)
        TU += TextHeight(M)

        M = "呼び"
        PrintText(M, L1, TU)
        TU += TextHeight(M)

        M = "定着長さ"
        PrintText(M, L1, TU)
        M = "la(mm)"
        PrintText(M, L2, TU)
        M = "8d以上"
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        M = "間隔"
        PrintText(M, L1, TU)
        M = "X(mm)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "間隔"
        PrintText(M, L1, TU)
        M = "Y(mm)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "端あき(左)"
        PrintText(M, L1, TU)
        M = "a(mm)"
        PrintText(M, L2, TU)
        M = " "
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        M = "端あき(右)"
        PrintText(M, L1, TU)
        M = "a'(mm)"
        PrintText(M, L2, TU)
        M = " "
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        M = "引張ﾎﾙﾄ芯と圧縮ﾌﾗﾝｼﾞの距離"
        PrintText(M, L1, TU)
        TU += TextHeight(M)

        M = "D(mm)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        TU += TextHeight("0")
        M = " コンクリート"
        PrintText(M, LD, TU)
        TU += TextHeight(M)
        P2 = TU

        M = "設計基準強度 Fc (N / mm2)"
        PrintText(M, L1, TU)
        M = "42以下"
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        TU += TextHeight("0")
        M = "(2)アンカーボルトの伸び変形の確保"
        PrintText(M, LD, TU)
        TU += TextHeight(M)

        M = "引張ボルト芯と圧縮フランジの距離"
        PrintText(M, L1, TU)
        TU += TextHeight(M)
        P3 = TU

        M = "D(mm)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "Le1"
        PrintText(M, L2, TU)
        M = "…必要定着長さ "
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        M = "余裕度"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "判定"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        TU += TextHeight("0")
        M = "(3)コンクリートのコーン破壊の防止"
        PrintText(M, LD, TU)
        TU += TextHeight(M)
        P4 = TU

        M = "s(mm)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "Ae(mm2)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "Fu(N / mm2)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)
        P5 = TU

        Dim i As Integer

        ' One Ac row for each of the C_AcN areas, and none when C_AcN is 0; the value pass repeats
        ' the same count starting from P5.
        For i = 1 To ColBase(Page).Result.C_AcN
            M = "(" & i.ToString & ")Ac(mm2)"
            PrintText(M, L2, TU)
            TU += TextHeight(M)
        Next i

        M = "ΣAc(mm2)"
        PrintText(M, L2, TU)
        M = "…コーン破壊面積"
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        ' P6 holds Bolt.a(0) here, not a row position; above 1 it becomes a prefix, so 4 gives
        ' "4AeFu/0.23√Fc", while 1 or less prints the formula alone.
        P6 = ColBase(Page).Bolt.a(0)
        M = IIf(P6 > 1, P6.ToString, "") & "AeFu/0.23√Fc"
        PrintText(M, L2, TU)
        M = "…アンカーボルトの引張強度から決まる必要面積"
        PrintText(M, L4, TU)
        TU += TextHeight(M)

        M = "余裕度"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "判定"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        TU += TextHeight("0")
        M = "(4)対応する製品の有無"
        PrintText(M, LD, TU)
        TU += TextHeight(M)
        P7 = TU

        M = "la/d"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "la(最大)"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        M = "判定"
        PrintText(M, L2, TU)
        TU += TextHeight(M)

        ' Value pass: each block moves TU back to a row saved in the label pass and prints
        ' right-aligned at L3, one TextHeight per row, so its order must match the label order
        ' above.
        With ColBase(Page)

            'アンカーボルト
            TU = P1
            With .Bolt
                M = BoltKyoudoList(.KyoudoIndex).Name
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                ' A SekkeiKyoudo of 1 picks the breaking-strength text; any other value picks the
                ' 1.2-times-yield text.
                If .SekkeiKyoudo = 1 Then
                    M = "破断強度"
                Else
                    M = "降伏強度の1.2倍"
                End If
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = BoltList(.Index).Name
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .la.ToString
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .X.ToString
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                ' Y(1) is always printed; Y(2) and Y(3) are added only when positive, so 100, 150,
                ' 0 gives "100 , 150".
                M = .Y(1).ToString
                For i = 2 To 3
                    If .Y(i) > 0 Then
                        M &= " , " & .Y(i).ToString
                    End If
                Next i
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .a(1).ToString
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .a(2).ToString
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                ' Skips the distance label row so that D lands on the D(mm) row, matching the
                ' two-line label above.
                TU += TextHeight(M)
                M = .D.ToString
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)
            End With

            'コンクリート
            TU = P2

            M = .RC.FC.ToString
            PrintTextR(M, L3, TU)
            TU += TextHeight(M)

            '必要定着長さ
            TU = P3
            With .Result
                M = .A_D.ToString
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                ' The pattern groups thousands and keeps two decimals, so 1234.5 prints as
                ' 1,234.50.
                M = .A_Le1.ToString("###,###0.00")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .A_Yoyu.ToString("###,###0.000")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                If .A_OK Then
                    M = "OK"
                Else
                    M = "NG"
                End If
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)
            End With

            'コーン破壊の防止 
            TU = P4
            With .Result
                M = .C_s.ToString("#,##0.0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .C_Ae.ToString("#,##0.0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .C_F.ToString("#,##0.0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                ' P5 is where the label pass started its Ac rows; after the three rows from P4, TU
                ' already equals it here, and the reset keeps both passes aligned.
                TU = P5
                For i = 1 To .C_AcN
                    M = .C_Ac(i).ToString("#,##0.0")
                    PrintTextR(M, L3, TU)
                    TU += TextHeight(M)
                Next i

                M = .C_AcTotal.ToString("#,##0.0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .C_AeFu.ToString("#,##0.0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .C_Yoyu.ToString("#,##0.000")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                If .C_OK Then
                    M = "OK"
                Else
                    M = "NG"
                End If
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)
            End With

            '製品の有無
            TU = P7
            With .Result
                M = .S_lad.ToString("#,##0.0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                M = .S_laMax.ToString("#,##0")
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)

                If .S_Kiseihin = True Then
                    M = "既成品"
                Else
                    M = "特注品"
                End If
                PrintTextR(M, L3, TU)
                TU += TextHeight(M)
            End With
        End With

        LD = e.MarginBounds.Left
        ' TU is the bottom margin edge, and both footer texts are drawn 1.5 line heights above it,
        ' for example 24 units up for a 16-unit line.
        TU = e.MarginBounds.Top + e.MarginBounds.Height
        M = System.IO.Path.GetFileName(DataFile)
        PrintText(M, LD, TU - 1.5 * TextHeight(M))

        LD = e.MarginBounds.Left + e.MarginBounds.Width
        ' The page counter reads current over total, for example (2/5).
        M = "(" & Page.ToString & "/" & ColBaseNum.ToString & ")"
        PrintTextR(M, LD, TU - 1.5 * TextHeight(M))

        '次ページの有無をセット
        If Page = ColBaseNum OrElse (e.PageSettings.PrinterSettings.PrintRange = Printing.PrintRange.SomePages AndAlso e.PageSettings.PrinterSettings.ToPage <= Page) Then
            e.HasMorePages = False
        Else
            e.HasMorePages = True
        End If

        'メモリの解放
        System.GC.Collect()

    End Sub

    ''' <summary>
    ''' Draws M with its top-left corner at (L, T) in the current FntName and FntSize, using a font
    ''' made and disposed on each call; WakuSw adds a 1-unit outline around the measured text,
    ''' padded by one unit on every side.
    ''' </summary>
    Public Sub PrintText(ByVal M As String, ByVal L As Integer, ByVal T As Integer, Optional ByVal WakuSw As Boolean = False)

        Using Fnt As New Font(FntName, FntSize, FontStyle.Regular)
            g.DrawString(M, Fnt, Brushes.Black, L, T)
        End Using

        If WakuSw = True Then
            Dim WakuSize As Integer = 1
            Using WakuPen As New Pen(Color.Black, 1)
                g.DrawRectangle(WakuPen, L - WakuSize, T - WakuSize, TextWidth(M) + 2 * WakuSize, TextHeight(M) + 2 * WakuSize)
            End Using
        End If

    End Sub

    ''' <summary>
    ''' Right-aligned form: L is the right edge, moved left by the measured width, so L = 500 with a
    ''' width of 40 draws from 460.
    ''' </summary>
    Public Sub PrintTextR(ByVal M As String, ByVal L As Integer, ByVal T As Integer, Optional ByVal WakuSw As Boolean = False)

        L -= TextWidth(M)

        Using Fnt As New Font(FntName, FntSize, FontStyle.Regular)
            g.DrawString(M, Fnt, Brushes.Black, L, T)
        End Using

        If WakuSw = True Then
            Dim WakuSize As Integer = 1
            Using WakuPen As New Pen(Color.Black, 1)
                g.DrawRectangle(WakuPen, L - WakuSize, T - WakuSize, TextWidth(M) + 2 * WakuSize, TextHeight(M) + 2 * WakuSize)
            End Using
        End If

    End Sub

    'テキストの横幅
    Public Function TextWidth(ByVal M As String) As Single
        ' Measured in g's units under its current PageUnit and transform, so the layout and the
        ' drawing use the same scale.
        Using Fnt As New Font(FntName, FntSize, FontStyle.Regular)
            TextWidth = g.MeasureString(M, Fnt).Width
        End Using
    End Function

#End Region

    Private Sub PrintPreviewControl1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PrintPreviewControl1.Click

    End Sub

    'テキストの縦幅
    Public Function TextHeight(ByVal M As String) As Single

        ' Every row advance in PrintPage uses this height as its step; like TextWidth, it needs g
        ' to be set.
        Using Fnt As New Font(FntName, FntSize, FontStyle.Regular)
            TextHeight = g.MeasureString(M, Fnt).Height
        End Using
    End Function

    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged

        Dim dbl As Single

        ' " 50%" becomes " 50", which Single.Parse accepts despite the leading space, giving a
        ' Zoom of 0.5.
        dbl = Single.Parse(Me.ToolStripComboBox1.SelectedItem.ToString.Replace("%", ""))
        Me.PrintPreviewControl1.Zoom = dbl / 100
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        ' The page range is limited to 1 through ColBaseNum and starts out set to the full range.
        Dim pdDlg As New PrintDialog
        pdDlg.Document = Me.PrintDocument1
        pdDlg.AllowSomePages = True
        pdDlg.PrinterSettings.MinimumPage = 1
        pdDlg.PrinterSettings.MaximumPage = ColBaseNum
        pdDlg.PrinterSettings.FromPage = pdDlg.PrinterSettings.MinimumPage
        pdDlg.PrinterSettings.ToPage = pdDlg.PrinterSettings.MaximumPage

        If pdDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' Page restarts at 0 so that PrintPage counts from the first sheet, or from FromPage.
            Page = 0
            Me.PrintDocument1 = pdDlg.Document

            '印刷実行
            ' The preview leaves its own controller on the document, which would print into the
            ' preview again.
            Me.PrintDocument1.PrintController = New Printing.StandardPrintController()
            Me.PrintDocument1.Print()
            '印刷後は設定を全てに戻す
            Me.PrintDocument1.DefaultPageSettings.PrinterSettings.PrintRange = Printing.PrintRange.AllPages

            'プレビュー再描画
            Me.PrintPreviewControl1.InvalidatePreview()

            ' With the range back on AllPages, the next Paint binds the preview again and resets
            ' Page, so the preview shows every page rather than the range just printed.
            RefreshFlg = True
            Refresh()

        End If

    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        Dim psdDlg As New PageSetupDialog
        ' EnableMetric shows the margins in millimetres while the document keeps them in
        ' hundredths of an inch.
        psdDlg.EnableMetric = True
        psdDlg.Document = Me.PrintDocument1

        If psdDlg.ShowDialog = Windows.Forms.DialogResult.OK Then
            Me.PrintDocument1 = psdDlg.Document

            'プレビュー再描画
            Me.PrintPreviewControl1.InvalidatePreview()


            ' New margins or paper reach the preview through the same Paint path that form load
            ' uses.
            RefreshFlg = True
            Me.Refresh()

        End If
    End Sub


End Class
