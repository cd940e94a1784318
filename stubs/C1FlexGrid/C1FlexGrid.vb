' Stand-in for the commercial grid C1.Win.C1FlexGrid, which no package registry serves. It holds
' only the members that the program's forms call: a grid of cells whose row 0 and column 0 are
' headers, the current cell and a selected range, Clip for the clipboard, and in-place editing
' that BeforeEdit may cancel. Its ColumnInfo and StyleInfo strings use this stand-in's own formats.
Imports System.ComponentModel

''' <summary>
''' This stub defines only Free, whereas the library's AllowMergingEnum also has None and other
''' merging modes.
''' </summary>
Public Enum AllowMergingEnum
    Free
End Enum

Public Enum FocusRectEnum
    None
End Enum

''' <summary>
''' Only Never exists here, whereas the library's HighLightEnum also offers Always and WithFocus.
''' </summary>
Public Enum HighLightEnum
    Never
End Enum

''' <summary>
''' Only Cell exists here, whereas the library's SelectionModeEnum also has modes such as CellRange,
''' Row and ListBox.
''' </summary>
Public Enum SelectionModeEnum
    Cell
End Enum

Namespace Util.BaseControls
    Public Enum BorderStyleEnum
        None
        FixedSingle
    End Enum
End Namespace

''' <summary>
''' In this stub the event data carries only Cancel, unlike the library's RowColEventArgs, which
''' also gives the Row and Col of the cell concerned.
''' </summary>
Public Class RowColEventArgs
    Inherits EventArgs

    Public Property Cancel As Boolean
End Class

Public Class Row
    Friend ReadOnly Values As New Dictionary(Of Integer, Object)
    Private ReadOnly Owner As C1FlexGrid
    Private HeightValue As Integer = -1

    Friend Sub New(ByVal owner As C1FlexGrid)
        Me.Owner = owner
    End Sub

    ''' <summary>Height in pixels; -1 takes Rows.DefaultSize.</summary>
    Public Property Height As Integer
        Get
            Return HeightValue
        End Get
        Set(ByVal value As Integer)
            HeightValue = value
            Owner.Invalidate()
        End Set
    End Property

    Friend ReadOnly Property HeightDisplay As Integer
        Get
            Return If(HeightValue < 0, Owner.Rows.DefaultSize, HeightValue)
        End Get
    End Property
End Class

Public Class RowCollection
    Private ReadOnly Owner As C1FlexGrid
    Private ReadOnly Items As New List(Of Row)

    Public Property DefaultSize As Integer = 20

    Friend Sub New(ByVal owner As C1FlexGrid)
        Me.Owner = owner
        Items.Add(New Row(owner))
    End Sub

    ''' <summary>Rows, the header row included. Growing adds empty rows; shrinking drops the last.</summary>
    Public Property Count As Integer
        Get
            Return Items.Count
        End Get
        Set(ByVal value As Integer)
            Do While Items.Count < value
                Items.Add(New Row(Owner))
            Loop
            If Items.Count > value Then Items.RemoveRange(value, Items.Count - value)
            Owner.Invalidate()
        End Set
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Row
        Get
            Return Items(index)
        End Get
    End Property
End Class

Public Class Column
    Public Property Width As Integer = 60
End Class

Public Class ColumnCollection
    Friend ReadOnly Items As New List(Of Column)

    Public ReadOnly Property Count As Integer
        Get
            Return Items.Count
        End Get
    End Property

    Default Public ReadOnly Property Item(ByVal index As Integer) As Column
        Get
            Return Items(index)
        End Get
    End Property
End Class

Public Class C1FlexGrid
    Inherits Control
    Implements ISupportInitialize

    Public Event BeforeEdit(ByVal sender As Object, ByVal e As RowColEventArgs)

    Public ReadOnly Property Rows As RowCollection
    Public ReadOnly Property Cols As New ColumnCollection

    ''' <summary>The current cell, set by a click or by Select.</summary>
    Public Property Row As Integer = 1
    Public Property Col As Integer = 1

    Public Property AllowMerging As AllowMergingEnum
    Public Property AutoResize As Boolean
    Public Property ExtendLastCol As Boolean
    Public Property FocusRect As FocusRectEnum
    Public Property HighLight As HighLightEnum
    Public Property ScrollBars As ScrollBars
    Public Property SelectionMode As SelectionModeEnum
    Public Property UseCompatibleTextRendering As Boolean

    Private BorderStyleValue As Util.BaseControls.BorderStyleEnum
    Private ColumnInfoValue As String = ""
    Private StyleInfoValue As String = ""
    Private CellAlignment As StringAlignment = StringAlignment.Near
    Private SelRow1, SelCol1, SelRow2, SelCol2 As Integer
    Private WithEvents Editor As TextBox

    Public Sub New()
        Rows = New RowCollection(Me)
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property BorderStyle As Util.BaseControls.BorderStyleEnum
        Get
            Return BorderStyleValue
        End Get
        Set(ByVal value As Util.BaseControls.BorderStyleEnum)
            BorderStyleValue = value
            Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' The columns, each "width,caption", separated by ";". Example: "40,No.;90,Ac" gives two
    ''' columns, 40 and 90 pixels wide, whose header cells read "No." and "Ac".
    ''' </summary>
    Public Property ColumnInfo As String
        Get
            Return ColumnInfoValue
        End Get
        Set(ByVal value As String)
            ColumnInfoValue = value
            Cols.Items.Clear()
            For Each part As String In value.Split(";"c)
                Dim fields As String() = part.Split(New Char() {","c}, 2)
                Cols.Items.Add(New Column With {.Width = Integer.Parse(fields(0))})
                Rows(0).Values(Cols.Count - 1) = If(fields.Length > 1, fields(1), "")
            Next
            Invalidate()
        End Set
    End Property

    ''' <summary>The alignment of the data cells: "Left", "Center" or "Right".</summary>
    Public Property StyleInfo As String
        Get
            Return StyleInfoValue
        End Get
        Set(ByVal value As String)
            StyleInfoValue = value
            Select Case value
                Case "Center" : CellAlignment = StringAlignment.Center
                Case "Right" : CellAlignment = StringAlignment.Far
                Case Else : CellAlignment = StringAlignment.Near
            End Select
            Invalidate()
        End Set
    End Property

    Default Public Property Item(ByVal row As Integer, ByVal col As Integer) As Object
        Get
            Dim v As Object = Nothing
            Rows(row).Values.TryGetValue(col, v)
            Return v
        End Get
        Set(ByVal value As Object)
            Rows(row).Values(col) = value
            Invalidate()
        End Set
    End Property

    Public Overloads Sub [Select](ByVal row As Integer, ByVal col As Integer)
        [Select](row, col, row, col, False)
    End Sub

    Public Overloads Sub [Select](ByVal row1 As Integer, ByVal col1 As Integer, ByVal row2 As Integer, ByVal col2 As Integer, ByVal show As Boolean)
        Me.Row = row1 : Me.Col = col1
        SelRow1 = Math.Min(row1, row2) : SelRow2 = Math.Max(row1, row2)
        SelCol1 = Math.Min(col1, col2) : SelCol2 = Math.Max(col1, col2)
        Invalidate()
    End Sub

    ''' <summary>The selected cells as text: a tab between cells, a line break between rows.</summary>
    Public ReadOnly Property Clip As String
        Get
            Dim lines As New List(Of String)
            For r As Integer = SelRow1 To Math.Min(SelRow2, Rows.Count - 1)
                Dim cells As New List(Of String)
                For c As Integer = SelCol1 To Math.Min(SelCol2, Cols.Count - 1)
                    cells.Add(Convert.ToString(Item(r, c)))
                Next
                lines.Add(String.Join(vbTab, cells))
            Next
            Return String.Join(vbCrLf, lines)
        End Get
    End Property

    Private Function CellBounds(ByVal row As Integer, ByVal col As Integer) As Rectangle
        Dim x As Integer = 0, y As Integer = 0
        For c As Integer = 0 To col - 1
            x += Cols(c).Width
        Next
        For r As Integer = 0 To row - 1
            y += Rows(r).HeightDisplay
        Next
        Dim w As Integer = Cols(col).Width
        If ExtendLastCol AndAlso col = Cols.Count - 1 Then w = Math.Max(w, ClientSize.Width - x - 1)
        Return New Rectangle(x, y, w, Rows(row).HeightDisplay)
    End Function

    Private Function HitTest(ByVal p As Point, ByRef row As Integer, ByRef col As Integer) As Boolean
        For r As Integer = 0 To Rows.Count - 1
            For c As Integer = 0 To Cols.Count - 1
                If CellBounds(r, c).Contains(p) Then
                    row = r : col = c
                    Return True
                End If
            Next
        Next
        Return False
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim g As Graphics = e.Graphics
        g.Clear(BackColor)
        Using fmt As New StringFormat(), fixedBrush As New SolidBrush(SystemColors.Control), textBrush As New SolidBrush(ForeColor)
            fmt.LineAlignment = StringAlignment.Center
            For r As Integer = 0 To Rows.Count - 1
                For c As Integer = 0 To Cols.Count - 1
                    Dim rc As Rectangle = CellBounds(r, c)
                    Dim isFixed As Boolean = (r = 0 OrElse c = 0)
                    If isFixed Then g.FillRectangle(fixedBrush, rc)
                    g.DrawRectangle(Pens.DarkGray, rc)
                    fmt.Alignment = If(isFixed, StringAlignment.Center, CellAlignment)
                    g.DrawString(Convert.ToString(Item(r, c)), Font, textBrush, rc, fmt)
                Next
            Next
        End Using
        If BorderStyleValue = Util.BaseControls.BorderStyleEnum.FixedSingle Then
            g.DrawRectangle(Pens.Black, 0, 0, ClientSize.Width - 1, ClientSize.Height - 1)
        End If
    End Sub

    Protected Overrides Sub OnMouseDown(ByVal e As MouseEventArgs)
        MyBase.OnMouseDown(e)
        Focus()
        Dim r, c As Integer
        If e.Button = MouseButtons.Left AndAlso HitTest(e.Location, r, c) Then [Select](r, c)
    End Sub

    ''' <summary>A double-click edits the current data cell in place unless BeforeEdit cancels.</summary>
    Protected Overrides Sub OnDoubleClick(ByVal e As EventArgs)
        MyBase.OnDoubleClick(e)
        If Row < 1 OrElse Col < 1 OrElse Row >= Rows.Count OrElse Col >= Cols.Count Then Exit Sub
        Dim args As New RowColEventArgs()
        RaiseEvent BeforeEdit(Me, args)
        If args.Cancel Then Exit Sub
        Editor = New TextBox With {.Bounds = CellBounds(Row, Col), .Font = Font, .Text = Convert.ToString(Item(Row, Col)), .Tag = New Point(Col, Row)}
        Controls.Add(Editor)
        Editor.Focus()
    End Sub

    Private Sub Editor_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Editor.KeyDown
        If e.KeyCode = Keys.Enter Then
            EndEdit(True)
        ElseIf e.KeyCode = Keys.Escape Then
            EndEdit(False)
        End If
    End Sub

    Private Sub Editor_Leave(ByVal sender As Object, ByVal e As EventArgs) Handles Editor.Leave
        EndEdit(True)
    End Sub

    Private Sub EndEdit(ByVal keep As Boolean)
        If Editor Is Nothing Then Exit Sub
        Dim box As TextBox = Editor
        Editor = Nothing
        Dim cell As Point = CType(box.Tag, Point)
        If keep Then Item(cell.Y, cell.X) = box.Text
        Controls.Remove(box)
        box.Dispose()
    End Sub

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class
