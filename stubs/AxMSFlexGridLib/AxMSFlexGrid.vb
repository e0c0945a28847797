' Stands in for the grid OCX and its wrapper (namespaces AxMSFlexGridLib and
' MSFlexGridLib): a plain Windows Forms control with only the members frmApp calls. It keeps a
' cell matrix (text, colours, alignment), paints it with one fixed row and one fixed column
' that stay in place while the rest scrolls, merges equal cells down a column, lets the user
' drag row and column edges, and raises the mouse and EnterCell events. Sizes are in twips
' (15 twips = 1 pixel).
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace MSFlexGridLib
    Public Enum MergeCellsSettings
        flexMergeNever = 0
        flexMergeRestrictColumns = 3
    End Enum

    ' An alignment code is horizontal (0 left, 1 centre, 2 right) * 3 + vertical (0 top, 1 centre,
    ' 2 bottom); 9 (general) and unset paint left and centred.
    Public Enum AlignmentSettings
        flexAlignCenterCenter = 4
    End Enum
End Namespace

Namespace AxMSFlexGridLib
    ' Mouse buttons as bit flags: 1 left, 2 right, 4 middle.
    Public Class DMSFlexGridEvents_MouseDownEvent
        ''' <summary>
        ''' The real event class also carries shift and pointer position fields; this stub keeps
        ''' only the buttons.
        ''' </summary>
        Public button As Short
        Public Sub New(button As Short)
            Me.button = button
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseMoveEvent
        Public button As Short
        Public Sub New(button As Short)
            Me.button = button
        End Sub
    End Class

    Public Class DMSFlexGridEvents_MouseUpEvent
        Public button As Short
        Public Sub New(button As Short)
            Me.button = button
        End Sub
    End Class

    ''' <summary>
    ''' The real AxMSFlexGrid derives from AxHost and hosts the ActiveX grid; this one paints its
    ''' own cells.
    ''' </summary>
    Public Class AxMSFlexGrid
        Inherits ScrollableControl
        Implements ISupportInitialize

        Private Const TW As Integer = 15     ' twips per pixel
        ''' <summary>
        ''' The real grid has settable FixedRows and FixedCols; here one fixed row and one fixed
        ''' column can never change.
        ''' </summary>
        Private Const FIX As Integer = 1     ' fixed rows and fixed columns

        Private Class Cell
            Public Text As String = ""
            Public Back As Color = Color.Empty
            Public Fore As Color = Color.Empty
            Public Align As Integer = -1
        End Class

        Private cells(,) As Cell = New Cell(-1, -1) {}
        Private nRows, nCols, curRow, curCol As Integer
        Private ReadOnly colW As New List(Of Integer), rowH As New List(Of Integer)
        Private ReadOnly colAlign As New List(Of Integer), fixAlign As New List(Of Integer)
        Private ReadOnly mergeC As New List(Of Boolean)
        Private mRow As Integer = -1, mCol As Integer = -1
        Private sizeCol As Integer = -1, sizeRow As Integer = -1

        Public Event EnterCell As EventHandler
        Public Event MouseDownEvent(sender As Object, e As DMSFlexGridEvents_MouseDownEvent)
        Public Event MouseMoveEvent(sender As Object, e As DMSFlexGridEvents_MouseMoveEvent)
        Public Event MouseUpEvent(sender As Object, e As DMSFlexGridEvents_MouseUpEvent)

        Private merge As MSFlexGridLib.MergeCellsSettings, wrap As Boolean

        ' Any setting but flexMergeNever merges equal cells down the columns whose MergeCol is True.
        Public Property MergeCells As MSFlexGridLib.MergeCellsSettings
            Get
                Return merge
            End Get
            Set(value As MSFlexGridLib.MergeCellsSettings)
                merge = value : Invalidate()
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                Return wrap
            End Get
            Set(value As Boolean)
                wrap = value : Invalidate()
            End Set
        End Property

        Public Property AllowUserResizing As Integer   ' 1 columns, 2 rows, 3 both

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = SystemColors.Window
            AutoScroll = True
            SetSize(2, 2)
        End Sub

        ' The designer passes the saved control state; there is none to apply.
        Public WriteOnly Property OcxState As Object
            Set(value As Object)
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ' ---- size of the matrix; cells inside the new bounds keep their contents ----
        Public Property Rows As Integer
            Get
                Return nRows
            End Get
            Set(value As Integer)
                SetSize(value, nCols)
            End Set
        End Property

        Public Property Cols As Integer
            Get
                Return nCols
            End Get
            Set(value As Integer)
                SetSize(nRows, value)
            End Set
        End Property

        Private Sub SetSize(r As Integer, c As Integer)
            Dim n(r - 1, c - 1) As Cell
            For i = 0 To r - 1
                For j = 0 To c - 1
                    n(i, j) = If(i < nRows AndAlso j < nCols, cells(i, j), New Cell)
                Next
            Next
            cells = n : nRows = r : nCols = c
            Fit(rowH, r, 225) : Fit(colW, c, 960)
            Fit(colAlign, c, -1) : Fit(fixAlign, c, -1) : Fit(mergeC, c, False)
            curRow = Math.Min(curRow, r - 1) : curCol = Math.Min(curCol, c - 1)
            Changed()
        End Sub

        Private Shared Sub Fit(Of T)(l As List(Of T), n As Integer, v As T)
            If l.Count > n Then l.RemoveRange(n, l.Count - n)
            While l.Count < n : l.Add(v) : End While
        End Sub

        Private Sub Changed()
            Dim w = 0, h = 0
            For Each x In colW : w += x \ TW : Next
            For Each y In rowH : h += y \ TW : Next
            AutoScrollMinSize = New Size(w, h)
            Invalidate()
        End Sub

        ' ---- current cell; moving outside the matrix throws ----
        Public Property Row As Integer
            Get
                Return curRow
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= nRows Then Throw New ArgumentOutOfRangeException("Row", "Invalid Row value")
                curRow = value : Invalidate()
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return curCol
            End Get
            Set(value As Integer)
                If value < 0 OrElse value >= nCols Then Throw New ArgumentOutOfRangeException("Col", "Invalid Col value")
                curCol = value : Invalidate()
            End Set
        End Property

        Private ReadOnly Property Cur As Cell
            Get
                Return cells(curRow, curCol)
            End Get
        End Property

        Public Overrides Property Text As String
            Get
                Return Cur.Text
            End Get
            Set(value As String)
                Cur.Text = If(value, "") : Invalidate()
            End Set
        End Property

        Public Property TextMatrix(r As Integer, c As Integer) As String
            Get
                Return cells(r, c).Text
            End Get
            Set(value As String)
                cells(r, c).Text = If(value, "") : Invalidate()
            End Set
        End Property

        Public Property CellBackColor As Color
            Get
                Return Cur.Back
            End Get
            Set(value As Color)
                Cur.Back = value : Invalidate()
            End Set
        End Property

        Public Property CellForeColor As Color
            Get
                Return Cur.Fore
            End Get
            Set(value As Color)
                Cur.Fore = value : Invalidate()
            End Set
        End Property

        Public Property CellAlignment As Integer
            Get
                Return Cur.Align
            End Get
            Set(value As Integer)
                Cur.Align = value : Invalidate()
            End Set
        End Property

        Public Property ColAlignment(c As Integer) As Integer
            Get
                Return colAlign(c)
            End Get
            Set(value As Integer)
                colAlign(c) = value : Invalidate()
            End Set
        End Property

        ' Alignment of the fixed cells of column c.
        Public Property FixedAlignment(c As Integer) As Integer
            Get
                Return fixAlign(c)
            End Get
            Set(value As Integer)
                fixAlign(c) = value : Invalidate()
            End Set
        End Property

        Public Property MergeCol(c As Integer) As Boolean
            Get
                Return mergeC(c)
            End Get
            Set(value As Boolean)
                mergeC(c) = value : Invalidate()
            End Set
        End Property

        Public Property ColWidth(c As Integer) As Integer
            Get
                Return colW(c)
            End Get
            Set(value As Integer)
                colW(c) = value : Changed()
            End Set
        End Property

        Public Property RowHeight(r As Integer) As Integer
            Get
                Return rowH(r)
            End Get
            Set(value As Integer)
                rowH(r) = value : Changed()
            End Set
        End Property

        Public ReadOnly Property CellWidth As Integer
            Get
                Return colW(curCol)
            End Get
        End Property

        Public ReadOnly Property CellHeight As Integer
            Get
                Return rowH(curRow)
            End Get
        End Property

        ' Cell under the mouse at its last move or press; -1 outside the cells.
        Public ReadOnly Property MouseRow As Integer
            Get
                Return mRow
            End Get
        End Property

        Public ReadOnly Property MouseCol As Integer
            Get
                Return mCol
            End Get
        End Property

        ' ---- geometry in pixels; fixed rows/columns do not scroll ----
        Private Shared Function Pos(sizes As List(Of Integer), i As Integer, scroll As Integer) As Integer
            Dim p = 0
            For k = 0 To i - 1 : p += sizes(k) \ TW : Next
            Return If(i >= FIX, p + scroll, p)
        End Function

        Private Shared Function Hit(sizes As List(Of Integer), v As Integer, scroll As Integer) As Integer
            For i = 0 To sizes.Count - 1
                Dim p = Pos(sizes, i, scroll)
                If v >= p AndAlso v < p + sizes(i) \ TW Then Return i
            Next
            Return -1
        End Function

        ' Index whose far edge lies within 2 pixels of v, or -1.
        Private Shared Function Edge(sizes As List(Of Integer), v As Integer, scroll As Integer) As Integer
            For i = 0 To sizes.Count - 1
                If Math.Abs(Pos(sizes, i, scroll) + sizes(i) \ TW - v) <= 2 Then Return i
            Next
            Return -1
        End Function

        ' Rows in the merged run starting at (r, c): 0 if the cell continues a run above it.
        Private Function Span(r As Integer, c As Integer) As Integer
            Dim t = cells(r, c).Text
            If merge = 0 OrElse Not mergeC(c) OrElse r < FIX OrElse t = "" Then Return 1
            If r > FIX AndAlso cells(r - 1, c).Text = t Then Return 0
            Dim n = 1
            While r + n < nRows AndAlso cells(r + n, c).Text = t : n += 1 : End While
            Return n
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics, sx = AutoScrollPosition.X, sy = AutoScrollPosition.Y
            g.Clear(SystemColors.AppWorkspace)
            ' Scrolling cells first, then the fixed column and row over them, the corner last.
            For layer = 0 To 2
                For r = 0 To nRows - 1
                    For c = 0 To nCols - 1
                        If If(r < FIX, 1, 0) + If(c < FIX, 1, 0) <> layer Then Continue For
                        Dim n = Span(r, c)
                        If n = 0 Then Continue For
                        Dim h = 0
                        For k = r To r + n - 1 : h += rowH(k) \ TW : Next
                        Dim rc As New Rectangle(Pos(colW, c, sx), Pos(rowH, r, sy), colW(c) \ TW, h)
                        If rc.IntersectsWith(e.ClipRectangle) Then PaintCell(g, r, c, rc)
                    Next
                Next
            Next
        End Sub

        Private Sub PaintCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle)
            Dim k = cells(r, c), fixd = r < FIX OrElse c < FIX
            Dim back = If(Not k.Back.IsEmpty, k.Back, If(fixd, SystemColors.Control, BackColor))
            Using b As New SolidBrush(back)
                g.FillRectangle(b, rc)
            End Using
            Dim pen = If(fixd, Pens.Gray, Pens.Silver)
            g.DrawLine(pen, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
            g.DrawLine(pen, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
            If r = curRow AndAlso c = curCol AndAlso Focused Then ControlPaint.DrawFocusRectangle(g, rc)
            If k.Text = "" Then Return
            Dim a = k.Align
            If a < 0 AndAlso fixd Then a = fixAlign(c)
            If a < 0 Then a = colAlign(c)
            If a < 0 OrElse a > 8 Then a = 1   ' general: left, centred vertically
            Dim place() = {StringAlignment.Near, StringAlignment.Center, StringAlignment.Far}
            Using f As New StringFormat With {.Alignment = place(a \ 3), .LineAlignment = place(a Mod 3), .Trimming = StringTrimming.Character}
                If Not wrap Then f.FormatFlags = StringFormatFlags.NoWrap
                Using b As New SolidBrush(If(k.Fore.IsEmpty, ForeColor, k.Fore))
                    Dim t = k.Text.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
                    g.DrawString(t, Font, b, New RectangleF(rc.X + 2, rc.Y + 1, rc.Width - 4, rc.Height - 2), f)
                End Using
            End Using
        End Sub

        Protected Overrides Sub OnScroll(se As ScrollEventArgs)
            MyBase.OnScroll(se)
            Invalidate()
        End Sub

        ' ---- mouse ----
        Private Shared Function Buttons(b As MouseButtons) As Short
            Dim n As Short = 0
            If (b And MouseButtons.Left) <> 0 Then n = n Or 1S
            If (b And MouseButtons.Right) <> 0 Then n = n Or 2S
            If (b And MouseButtons.Middle) <> 0 Then n = n Or 4S
            Return n
        End Function

        Private Sub Track(p As Point)
            mRow = Hit(rowH, p.Y, AutoScrollPosition.Y)
            mCol = Hit(colW, p.X, AutoScrollPosition.X)
        End Sub

        ' Column edge in the fixed row, or row edge in the fixed column, that the user may drag.
        Private Sub FindEdge(p As Point, ByRef ec As Integer, ByRef er As Integer)
            ec = -1 : er = -1
            If (AllowUserResizing And 1) <> 0 AndAlso mRow >= 0 AndAlso mRow < FIX Then ec = Edge(colW, p.X, AutoScrollPosition.X)
            If (AllowUserResizing And 2) <> 0 AndAlso mCol >= 0 AndAlso mCol < FIX Then er = Edge(rowH, p.Y, AutoScrollPosition.Y)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Track(e.Location)
            FindEdge(e.Location, sizeCol, sizeRow)
            If sizeCol < 0 AndAlso sizeRow < 0 AndAlso mRow >= FIX AndAlso mCol >= FIX Then
                curRow = mRow : curCol = mCol : Invalidate()
                RaiseEvent EnterCell(Me, EventArgs.Empty)
            End If
            RaiseEvent MouseDownEvent(Me, New DMSFlexGridEvents_MouseDownEvent(Buttons(e.Button)))
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If sizeCol >= 0 Then
                colW(sizeCol) = Math.Max(0, e.X - Pos(colW, sizeCol, AutoScrollPosition.X)) * TW : Changed()
            ElseIf sizeRow >= 0 Then
                rowH(sizeRow) = Math.Max(0, e.Y - Pos(rowH, sizeRow, AutoScrollPosition.Y)) * TW : Changed()
            End If
            Track(e.Location)
            Dim ec, er As Integer
            FindEdge(e.Location, ec, er)
            Cursor = If(ec >= 0 OrElse sizeCol >= 0, Cursors.VSplit, If(er >= 0 OrElse sizeRow >= 0, Cursors.HSplit, Cursors.Default))
            RaiseEvent MouseMoveEvent(Me, New DMSFlexGridEvents_MouseMoveEvent(Buttons(e.Button)))
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            sizeCol = -1 : sizeRow = -1
            RaiseEvent MouseUpEvent(Me, New DMSFlexGridEvents_MouseUpEvent(Buttons(e.Button)))
        End Sub
    End Class
End Namespace
