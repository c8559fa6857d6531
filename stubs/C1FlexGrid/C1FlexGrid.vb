' Stand-in for the C1FlexGrid grid control (namespace C1.Win.C1FlexGrid), written from the program's callers:
' cells with fixed header rows/columns, styles and formats, row selection and its events, in-cell editing,
' the ColumnInfo layout text and SaveExcel writing an .xls file through NPOI.
' ColumnInfo (this stand-in's own plain format, held in the forms' .resx files): "<cols>,<fixed cols>|<col 0>|<col 1>|..."
' with each column "Caption;Width[;Flags[;Format]]"; flags H hidden, E editable, B check box, R right, C centred.
Imports System.ComponentModel
Imports NPOI.HSSF.UserModel
Imports NPOI.SS.UserModel

Namespace Global.C1.Win.C1FlexGrid

    Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Public ReadOnly Property Rows As RowCollection
        Public ReadOnly Property Cols As ColumnCollection
        Public Property AllowEditing As Boolean = True
        Public Property SelectionMode As SelectionModeEnum
        Public Property AllowFreezing As AllowFreezingEnum
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        Public Property KeyActionTab As KeyActionEnum = KeyActionEnum.None
        Public Property AllowMerging As AllowMergingEnum
        ''' <summary>
        ''' AllowMerging is used by PaintRow, but AllowSorting, AllowFreezing and AutoResize are
        ''' only stored here. Clicking a header never sorts, unlike C1FlexGrid, which sorts a column
        ''' on a header click when AllowSorting is not None.
        ''' </summary>
        Public Property AllowSorting As AllowSortingEnum
        Public Property AutoResize As Boolean = True
        Public Event RowColChange As EventHandler
        Public Event AfterRowColChange As EventHandler(Of RangeEventArgs)
        Public Event AfterEdit As EventHandler(Of RowColEventArgs)

        Private mStyles As CellStyleCollection
        Private curRow As Integer = -1, curCol As Integer = -1
        Private topRow As Integer = 1, leftPx As Integer
        Private initCount As Integer, quiet As Boolean
        Private ReadOnly vs As New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
        Private ReadOnly hs As New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}
        Private editor As TextBox
        Private editR, editC As Integer
        Private sizing As Integer = -1, sizeX As Integer

        Public Sub New()
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or
                     ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            Rows = New RowCollection(Me)
            Cols = New ColumnCollection(Me)
            Styles = New CellStyleCollection(Nothing)
            ' A new grid starts with one row and one column in this stub, unlike C1FlexGrid, whose
            ' default is 50 rows and 10 columns.
            Rows.Count = 1
            Cols.Count = 1
            Controls.Add(vs) : Controls.Add(hs)
            AddHandler vs.ValueChanged, AddressOf Scrolled
            AddHandler hs.ValueChanged, AddressOf Scrolled
        End Sub

        Private Sub Scrolled(sender As Object, e As EventArgs)
            topRow = Rows.Fixed + vs.Value : leftPx = hs.Value
            PlaceEditor()
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            initCount += 1
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            initCount -= 1
            quiet = True
            LayoutChanged()
            quiet = False
        End Sub

        Public Property Styles As CellStyleCollection
            Get
                Return mStyles
            End Get
            Set(value As CellStyleCollection)
                mStyles = If(value, New CellStyleCollection(Nothing))
                mStyles.Grid = Me
                Invalidate()
            End Set
        End Property

        ' In the format given at the top of this file. Captions go into row 0.
        Public WriteOnly Property ColumnInfo As String
            Set(value As String)
                Dim parts = If(value, "").Split("|"c)
                Dim head = parts(0).Split(","c)
                If head(0).Trim() = "" Then Return
                Cols.Count = CInt(head(0))
                If head.Length > 1 Then Cols.Fixed = CInt(head(1))
                If Rows.Count < 1 Then Rows.Count = 1
                For i = 0 To Cols.Count - 1
                    Dim f = If(i + 1 < parts.Length, parts(i + 1), "").Split(New Char() {";"c}, 4)
                    Dim col = Cols(i), flags = If(f.Length > 2, f(2).ToUpperInvariant(), "")
                    Rows(0).Cell(i).Value = If(f(0) = "", Nothing, f(0))
                    col.WidthDisplay = If(f.Length > 1 AndAlso f(1).Trim() <> "", CInt(f(1)), 80)
                    col.Visible = Not flags.Contains("H")
                    col.AllowEditing = flags.Contains("E")
                    col.IsBoolean = flags.Contains("B")
                    col.TextAlign = If(flags.Contains("R"), TextAlignEnum.RightCenter,
                                    If(flags.Contains("C"), TextAlignEnum.CenterCenter, TextAlignEnum.GeneralCenter))
                    col.Format = If(f.Length > 3, f(3), Nothing)
                Next
            End Set
        End Property

        ' ---- data ----
        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                CheckCell(row, col)
                Dim cells = Rows(row).Cells
                Return If(col < cells.Count, cells(col).Value, Nothing)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        ''' <summary>
        ''' This stub always returns True and converts only numbers to Boolean in boolean columns.
        ''' C1FlexGrid converts the value to the column's DataType and returns False when the
        ''' conversion fails.
        ''' </summary>
        Public Function SetData(row As Integer, col As Integer, value As Object, Optional coerce As Boolean = True) As Boolean
            CheckCell(row, col)
            ' A boolean column holds Boolean values: numbers are coerced, as a Boolean DataType column does.
            If coerce AndAlso Cols(col).IsBoolean AndAlso row >= Rows.Fixed AndAlso IsNumber(value) Then value = CBool(value)
            Rows(row).Cell(col).Value = value
            Invalidate()
            Return True
        End Function

        Private Sub CheckCell(row As Integer, col As Integer)
            If row < 0 OrElse row >= Rows.Count OrElse col < 0 OrElse col >= Cols.Count Then
                Throw New IndexOutOfRangeException("Cell (" & row & "," & col & ") is outside the grid.")
            End If
        End Sub

        Public Function GetCellRange(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As CellRange
            Return New CellRange(Me, r1, c1, r2, c2)
        End Function

        Public Sub SetCellImage(row As Integer, col As Integer, img As Image)
            CheckCell(row, col)
            Rows(row).Cell(col).Image = img
            Invalidate()
        End Sub

        Private Function OwnStyle(r As Integer, c As Integer) As CellStyle
            Dim cells = Rows(r).Cells
            Return If(c < cells.Count, cells(c).Style, Nothing)
        End Function

        Private Function EffectiveFormat(r As Integer, c As Integer) As String
            Dim cs = OwnStyle(r, c), rs = Rows(r).Style
            If cs IsNot Nothing AndAlso cs.Format IsNot Nothing Then Return cs.Format
            If rs IsNot Nothing AndAlso rs.Format IsNot Nothing Then Return rs.Format
            Return Cols(c).Format
        End Function

        ' The text the cell shows: its Format applied to numbers and dates.
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = Item(row, col)
            If v Is Nothing OrElse IsDBNull(v) Then Return ""
            Dim fmt = EffectiveFormat(row, col)
            If TypeOf v Is Date Then
                Dim d = CDate(v)
                If fmt <> "" Then Return Format(d, fmt)
                Return If(d.TimeOfDay.Ticks = 0, d.ToShortDateString(), d.ToString())
            End If
            If fmt <> "" AndAlso IsNumber(v) Then Return Format(v, fmt)
            Return Convert.ToString(v)
        End Function

        Private Shared Function IsNumber(v As Object) As Boolean
            If Not TypeOf v Is IConvertible Then Return False
            Dim t = Type.GetTypeCode(v.GetType())
            Return t >= TypeCode.SByte AndAlso t <= TypeCode.Decimal
        End Function

        ' ---- cursor ----
        Public Property Row As Integer
            Get
                Return curRow
            End Get
            Set(value As Integer)
                ' Setting Row to -1 lands on the first scrollable row, because MoveTo clamps the
                ' index. In C1FlexGrid a Row of -1 removes the cursor instead.
                MoveTo(value, curCol)
            End Set
        End Property
        ''' <summary>
        ''' Col is read-only in this stub, unlike C1FlexGrid, where assigning Col moves the cursor
        ''' to that column.
        ''' </summary>
        Public ReadOnly Property Col As Integer
            Get
                Return curCol
            End Get
        End Property

        ' Moves the cursor (clamped to the scrollable cells) and raises the change events on a real change.
        Private Sub MoveTo(r As Integer, c As Integer)
            If Rows.Count <= Rows.Fixed Then
                r = -1
            Else
                r = Math.Max(Rows.Fixed, Math.Min(r, Rows.Count - 1))
            End If
            If Cols.Count <= Cols.Fixed Then
                c = -1
            Else
                c = Math.Max(Cols.Fixed, Math.Min(c, Cols.Count - 1))
            End If
            If r = curRow AndAlso c = curCol Then Return
            EndEdit(True)
            Dim oldR = New CellRange(Me, curRow, curCol, curRow, curCol)
            curRow = r : curCol = c
            ShowCell(r, c)
            Invalidate()
            If initCount > 0 OrElse quiet Then Return
            RaiseEvent RowColChange(Me, EventArgs.Empty)
            RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldR, New CellRange(Me, r, c, r, c)))
        End Sub

        ' Called whenever the row/column layout changes: keeps the cursor valid and the scroll bars right.
        Friend Sub LayoutChanged()
            If Rows Is Nothing OrElse Cols Is Nothing OrElse initCount > 0 Then Return
            If editor IsNot Nothing AndAlso editor.Visible AndAlso (editR >= Rows.Count OrElse editC >= Cols.Count) Then EndEdit(False)
            If curRow >= Rows.Count OrElse curRow < Rows.Fixed OrElse curCol >= Cols.Count OrElse curCol < Cols.Fixed Then
                MoveTo(curRow, curCol)
            End If
            UpdateScroll()
            PlaceEditor()
            Invalidate()
        End Sub

        ' ---- layout ----
        Private ReadOnly Property FrozenCols As Integer
            Get
                Return Math.Min(Cols.Count, Cols.Fixed + Cols.Frozen)
            End Get
        End Property
        Private Function ColW(c As Integer) As Integer
            Return If(Cols(c).Visible, Cols(c).WidthDisplay, 0)
        End Function
        Private Function ViewW() As Integer
            Return ClientSize.Width - If(vs.Visible, vs.Width, 0)
        End Function
        Private Function ViewH() As Integer
            Return ClientSize.Height - If(hs.Visible, hs.Height, 0)
        End Function
        Private Function FrozenW() As Integer
            Dim w = 0
            For c = 0 To FrozenCols - 1 : w += ColW(c) : Next
            Return w
        End Function
        Private Function FixedH() As Integer
            Dim h = 0
            For r = 0 To Math.Min(Rows.Fixed, Rows.Count) - 1 : h += Rows(r).HeightDisplay : Next
            Return h
        End Function
        Private Function ColX(c As Integer) As Integer
            Dim x = 0
            If c < FrozenCols Then
                For i = 0 To c - 1 : x += ColW(i) : Next
                Return x
            End If
            x = FrozenW() - leftPx
            For i = FrozenCols To c - 1 : x += ColW(i) : Next
            Return x
        End Function
        ' Top of a row, or -1 when it is scrolled out above.
        Private Function RowY(r As Integer) As Integer
            Dim y = 0
            If r < Rows.Fixed Then
                For i = 0 To r - 1 : y += Rows(i).HeightDisplay : Next
                Return y
            End If
            If r < topRow Then Return -1
            y = FixedH()
            For i = topRow To r - 1
                y += Rows(i).HeightDisplay
                If y > ViewH() Then Return y
            Next
            Return y
        End Function
        Private Function CellRect(r As Integer, c As Integer) As Rectangle
            Return New Rectangle(ColX(c), RowY(r), ColW(c), Rows(r).HeightDisplay)
        End Function

        Private Sub UpdateScroll()
            Dim n = Math.Max(0, Rows.Count - Rows.Fixed)
            Dim avail = ClientSize.Height - FixedH() - hs.Height, fit = 0, h = 0
            For r = Rows.Count - 1 To Rows.Fixed Step -1
                h += Rows(r).HeightDisplay
                If h > avail Then Exit For
                fit += 1
            Next
            vs.Visible = fit < n
            If vs.Visible Then
                vs.LargeChange = Math.Max(1, fit) : vs.SmallChange = 1 : vs.Maximum = n - 1
                vs.Value = Math.Min(vs.Value, Math.Max(0, n - fit))
            Else
                vs.Value = 0
            End If
            topRow = Rows.Fixed + vs.Value
            Dim sw = 0
            For c = FrozenCols To Cols.Count - 1 : sw += ColW(c) : Next
            Dim vw = ViewW() - FrozenW()
            hs.Visible = sw > vw AndAlso vw > 0
            If hs.Visible Then
                hs.LargeChange = Math.Max(1, vw) : hs.SmallChange = 20 : hs.Maximum = sw
                hs.Value = Math.Min(hs.Value, Math.Max(0, sw - vw + 1))
            Else
                hs.Value = 0
            End If
            leftPx = hs.Value
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If Rows IsNot Nothing Then UpdateScroll()
        End Sub

        ' Scrolls so that the cell is in view.
        Private Sub ShowCell(r As Integer, c As Integer)
            If r < Rows.Fixed OrElse initCount > 0 Then Return
            UpdateScroll()
            If vs.Visible Then
                Dim v = vs.Value
                If r < topRow Then v = r - Rows.Fixed
                Do While RowY(r) + Rows(r).HeightDisplay > ViewH() AndAlso Rows.Fixed + v < r
                    v += 1 : topRow = Rows.Fixed + v
                Loop
                vs.Value = Math.Min(v, vs.Maximum)
            End If
            If hs.Visible AndAlso c >= FrozenCols Then
                Dim x = ColX(c) + leftPx, vw = ViewW()
                If x - leftPx < FrozenW() Then hs.Value = Math.Max(0, x - FrozenW())
                If x - leftPx + ColW(c) > vw Then hs.Value = Math.Min(hs.Maximum, x + ColW(c) - vw)
            End If
        End Sub

        Private Function HitTest(p As Point, ByRef r As Integer, ByRef c As Integer) As Boolean
            r = -1 : c = -1
            If p.X >= ViewW() OrElse p.Y >= ViewH() Then Return False
            Dim y = 0
            For i = 0 To Rows.Count - 1
                If i = Rows.Fixed Then i = Math.Max(i, topRow)
                If i >= Rows.Count Then Exit For
                Dim h = Rows(i).HeightDisplay
                If p.Y < y Then Exit For
                If p.Y < y + h Then r = i : Exit For
                y += h
            Next
            For i = 0 To Cols.Count - 1
                Dim x = ColX(i)
                If ColW(i) > 0 AndAlso p.X >= x AndAlso p.X < x + ColW(i) AndAlso (i < FrozenCols OrElse p.X >= FrozenW()) Then c = i : Exit For
            Next
            Return r >= 0 AndAlso c >= 0
        End Function

        ' ---- drawing ----
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            Dim g = e.Graphics
            g.Clear(Styles.EmptyArea.BackColor)
            Dim vw = ViewW(), vh = ViewH(), fw = FrozenW()
            Dim y = 0
            For r = 0 To Rows.Count - 1
                If r = Rows.Fixed Then r = Math.Max(r, topRow)
                If r >= Rows.Count OrElse y >= vh Then Exit For
                Dim h = Rows(r).HeightDisplay
                g.SetClip(New Rectangle(fw, 0, Math.Max(0, vw - fw), vh))
                PaintRow(g, r, y, h, FrozenCols, Cols.Count - 1)
                g.SetClip(New Rectangle(0, 0, vw, vh))
                PaintRow(g, r, y, h, 0, FrozenCols - 1)
                y += h
            Next
            g.ResetClip()
            If vs.Visible AndAlso hs.Visible Then g.FillRectangle(SystemBrushes.Control, vw, vh, ClientSize.Width - vw, ClientSize.Height - vh)
        End Sub

        Private Sub PaintRow(g As Graphics, r As Integer, y As Integer, h As Integer, c0 As Integer, c1 As Integer)
            Dim merge = Rows(r).AllowMerging AndAlso (AllowMerging = AllowMergingEnum.RestrictCols OrElse
                        (AllowMerging = AllowMergingEnum.FixedOnly AndAlso r < Rows.Fixed))
            Dim c = c0
            While c <= c1
                If ColW(c) = 0 Then c += 1 : Continue While
                Dim last = c, text = GetDataDisplay(r, c)
                If merge AndAlso text <> "" Then
                    Dim n = c + 1
                    While n <= c1 AndAlso (ColW(n) = 0 OrElse GetDataDisplay(r, n) = text)
                        If ColW(n) > 0 Then last = n
                        n += 1
                    End While
                End If
                Dim x = ColX(c)
                PaintCell(g, r, c, New Rectangle(x, y, ColX(last) + ColW(last) - x, h), text)
                c = last + 1
            End While
        End Sub

        Private Sub PaintCell(g As Graphics, r As Integer, c As Integer, rc As Rectangle, text As String)
            Dim isFixed = r < Rows.Fixed OrElse c < Cols.Fixed
            Dim baseSt = If(isFixed, Styles.Fixed, Styles.Normal)
            Dim cs = OwnStyle(r, c), rs = Rows(r).Style
            Dim st = If(cs, If(rs, baseSt))
            Dim back = Pick(cs?.mBack, rs?.mBack, baseSt.BackColor)
            Dim fore = Pick(cs?.mFore, rs?.mFore, baseSt.ForeColor)
            Dim selected = Not isFixed AndAlso r = curRow AndAlso
                (SelectionMode <> SelectionModeEnum.Default OrElse c = curCol)
            If selected Then back = SystemColors.Highlight : fore = SystemColors.HighlightText
            Using b As New SolidBrush(back) : g.FillRectangle(b, rc) : End Using
            Dim inner = Rectangle.Inflate(rc, -2, 0)
            Dim v = Item(r, c)
            If Cols(c).IsBoolean AndAlso Not isFixed AndAlso (TypeOf v Is Boolean OrElse IsNumber(v)) Then
                Dim box As New Rectangle(rc.X + (rc.Width - 13) \ 2, rc.Y + (rc.Height - 13) \ 2, 13, 13)
                ControlPaint.DrawCheckBox(g, box, If(CBool(v), ButtonState.Checked, ButtonState.Normal) Or ButtonState.Flat)
                text = ""
            End If
            Dim img = If(c < Rows(r).Cells.Count, Rows(r).Cells(c).Image, Nothing)
            If img IsNot Nothing Then
                Dim s = Math.Min(img.Height, rc.Height - 2)
                g.DrawImage(img, inner.X, rc.Y + (rc.Height - s) \ 2, s * img.Width \ Math.Max(1, img.Height), s)
                inner.X += s + 2 : inner.Width -= s + 2
            End If
            If text <> "" Then
                Dim align = If(cs IsNot Nothing AndAlso cs.mAlign.HasValue, cs.mAlign.Value,
                            If(rs IsNot Nothing AndAlso rs.mAlign.HasValue, rs.mAlign.Value,
                            If(isFixed, Cols(c).TextAlignFixed, Cols(c).TextAlign)))
                If align = TextAlignEnum.GeneralCenter Then
                    align = If(r < Rows.Fixed, TextAlignEnum.CenterCenter,
                            If(IsNumber(v) OrElse TypeOf v Is Date, TextAlignEnum.RightCenter, TextAlignEnum.LeftCenter))
                End If
                Dim fl = TextFormatFlags.VerticalCenter Or TextFormatFlags.NoPrefix Or TextFormatFlags.EndEllipsis Or
                    If(align = TextAlignEnum.RightCenter, TextFormatFlags.Right,
                    If(align = TextAlignEnum.CenterCenter, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left))
                ' Text wraps automatically in any row at least two font lines tall, such as a
                ' header row doubled in height. C1FlexGrid wraps only when the cell style's
                ' WordWrap is set.
                If rc.Height < 2 * Font.Height Then fl = fl Or TextFormatFlags.SingleLine Else fl = fl Or TextFormatFlags.WordBreak
                ' The font always comes from the Normal or Fixed style, so a font set on a cell or
                ' row style is ignored here, unlike C1FlexGrid, which draws with the applied
                ' style's font.
                TextRenderer.DrawText(g, text, baseSt.Font, inner, fore, fl)
            End If
            Dim bw = st.Border.Width
            If bw > 0 Then
                Using p As New Pen(st.Border.Color, bw)
                    g.DrawLine(p, rc.Right - 1, rc.Top, rc.Right - 1, rc.Bottom - 1)
                    g.DrawLine(p, rc.Left, rc.Bottom - 1, rc.Right - 1, rc.Bottom - 1)
                End Using
            End If
            If Focused AndAlso r = curRow AndAlso c = curCol AndAlso CanEdit(r, c) Then ControlPaint.DrawFocusRectangle(g, rc)
        End Sub

        Private Shared Function Pick(a As Color?, b As Color?, d As Color) As Color
            If a.HasValue AndAlso Not a.Value.IsEmpty Then Return a.Value
            If b.HasValue AndAlso Not b.Value.IsEmpty Then Return b.Value
            Return d
        End Function

        ' ---- mouse and keys ----
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            sizing = If(e.Button = MouseButtons.Left, SizingCol(e.Location), -1)
            If sizing >= 0 Then sizeX = e.X - Cols(sizing).WidthDisplay : Return
            Dim r, c As Integer
            If e.Button <> MouseButtons.Left OrElse Not HitTest(e.Location, r, c) OrElse r < Rows.Fixed Then Return
            If c < Cols.Fixed Then MoveTo(r, curCol) : Return
            Dim same = r = curRow AndAlso c = curCol
            MoveTo(r, c)
            If e.Clicks > 1 OrElse Not CanEdit(r, c) Then Return
            If Cols(c).IsBoolean Then
                ToggleCell(r, c)
            ElseIf same OrElse SelectionMode = SelectionModeEnum.Default Then
                BeginEdit(Nothing)
            End If
        End Sub

        ' Dragging the right edge of a column in the header rows sets its width.
        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If sizing >= 0 AndAlso e.Button = MouseButtons.Left Then
                Cols(sizing).WidthDisplay = Math.Max(1, e.X - sizeX)
            Else
                sizing = -1
                Cursor = If(SizingCol(e.Location) >= 0, Cursors.VSplit, Cursors.Default)
            End If
        End Sub

        Private Function SizingCol(p As Point) As Integer
            If p.Y >= FixedH() Then Return -1
            For c = Cols.Count - 1 To 0 Step -1
                If ColW(c) > 0 AndAlso Math.Abs(p.X - ColX(c) - ColW(c)) <= 3 Then Return c
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If vs.Visible Then vs.Value = Math.Max(0, Math.Min(vs.Maximum - vs.LargeChange + 1, vs.Value - Math.Sign(e.Delta) * 3))
        End Sub

        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.PageUp, Keys.PageDown, Keys.Home, Keys.End
                    Return True
                Case Keys.Enter
                    Return KeyActionEnter <> KeyActionEnum.None
                Case Keys.Tab
                    Return KeyActionTab <> KeyActionEnum.None
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            Dim page = Math.Max(1, vs.LargeChange)
            Select Case e.KeyCode
                Case Keys.Up : MoveTo(curRow - 1, curCol)
                Case Keys.Down : MoveTo(curRow + 1, curCol)
                Case Keys.PageUp : MoveTo(curRow - page, curCol)
                Case Keys.PageDown : MoveTo(curRow + page, curCol)
                Case Keys.Home : MoveTo(Rows.Fixed, curCol)
                Case Keys.End : MoveTo(Rows.Count - 1, curCol)
                Case Keys.Left : MoveTo(curRow, NextVisibleCol(curCol, -1))
                Case Keys.Right : MoveTo(curRow, NextVisibleCol(curCol, 1))
                Case Keys.Enter : KeyAction(KeyActionEnter)
                Case Keys.Tab : KeyAction(KeyActionTab)
                Case Keys.F2 : If CanEdit(curRow, curCol) Then BeginEdit(Nothing)
                Case Keys.Space : If CanEdit(curRow, curCol) AndAlso Cols(curCol).IsBoolean Then ToggleCell(curRow, curCol)
                Case Else : Return
            End Select
            e.Handled = True
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If Not Char.IsControl(e.KeyChar) AndAlso e.KeyChar <> " "c AndAlso CanEdit(curRow, curCol) AndAlso Not Cols(curCol).IsBoolean Then
                BeginEdit(e.KeyChar.ToString())
                e.Handled = True
            End If
        End Sub

        Private Function NextVisibleCol(c As Integer, d As Integer) As Integer
            Dim n = c + d
            While n >= Cols.Fixed AndAlso n < Cols.Count
                If ColW(n) > 0 Then Return n
                n += d
            End While
            Return c
        End Function

        Private Sub KeyAction(a As KeyActionEnum)
            ' Only MoveDown and MoveAcrossOut are handled; every other action value does nothing
            ' in this stub. C1FlexGrid acts on its other values too, for example moving to the
            ' next column for MoveAcross.
            If a = KeyActionEnum.MoveDown Then
                MoveTo(curRow + 1, curCol)
            ElseIf a = KeyActionEnum.MoveAcrossOut Then
                ' The next visible cell across the rows (an editable one when the grid has any); past the last, the next control.
                Dim wantEdit = AllowEditing AndAlso Cols.List.Any(Function(x) x.AllowEditing AndAlso x.Visible)
                Dim r = curRow, c = curCol
                Do
                    c += 1
                    If c >= Cols.Count Then c = Cols.Fixed : r += 1
                    If r >= Rows.Count OrElse r < 0 Then
                        Parent?.SelectNextControl(Me, True, True, True, True)
                        Return
                    End If
                Loop Until ColW(c) > 0 AndAlso (Not wantEdit OrElse CanEdit(r, c))
                MoveTo(r, c)
            End If
        End Sub

        ' ---- editing ----
        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r >= Rows.Fixed AndAlso r < Rows.Count AndAlso c >= Cols.Fixed AndAlso c < Cols.Count AndAlso
                Rows(r).AllowEditing AndAlso Cols(c).AllowEditing
        End Function

        Private Sub ToggleCell(r As Integer, c As Integer)
            Dim v = Item(r, c)
            SetData(r, c, Not ((TypeOf v Is Boolean OrElse IsNumber(v)) AndAlso CBool(v)))
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        Private Sub BeginEdit(startText As String)
            If editor Is Nothing Then
                editor = New TextBox With {.BorderStyle = BorderStyle.None, .Visible = False}
                Controls.Add(editor)
                AddHandler editor.KeyDown, AddressOf EditorKeyDown
                AddHandler editor.LostFocus, Sub() EndEdit(True)
            End If
            editR = curRow : editC = curCol
            Dim v = Item(editR, editC)
            editor.Font = Font
            editor.AcceptsTab = KeyActionTab <> KeyActionEnum.None
            editor.Text = If(startText, If(v Is Nothing OrElse IsDBNull(v), "", Convert.ToString(v)))
            editor.TextAlign = If(IsNumber(v), HorizontalAlignment.Right, HorizontalAlignment.Left)
            PlaceEditor()
            editor.Visible = True
            editor.Focus()
            If startText Is Nothing Then editor.SelectAll() Else editor.SelectionStart = editor.Text.Length
        End Sub

        Private Sub PlaceEditor()
            If editor Is Nothing OrElse Not editor.Visible OrElse editR >= Rows.Count OrElse editC >= Cols.Count Then Return
            Dim rc = CellRect(editR, editC)
            editor.Bounds = New Rectangle(rc.X + 1, rc.Y + (rc.Height - editor.PreferredHeight) \ 2, Math.Max(10, rc.Width - 3), editor.PreferredHeight)
        End Sub

        Private Sub EditorKeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Escape : EndEdit(False)
                Case Keys.Enter : EndEdit(True) : KeyAction(KeyActionEnter)
                Case Keys.Tab : EndEdit(True) : KeyAction(KeyActionTab)
                Case Keys.Up : EndEdit(True) : MoveTo(curRow - 1, curCol)
                Case Keys.Down : EndEdit(True) : MoveTo(curRow + 1, curCol)
                Case Else : Return
            End Select
            e.Handled = True : e.SuppressKeyPress = True
        End Sub

        ' Stores the edited text (a number when the cell held a number or has a Format) and raises AfterEdit
        ' while Row/Col are still on the edited cell.
        Private Sub EndEdit(commit As Boolean)
            If editor Is Nothing OrElse Not editor.Visible Then Return
            editor.Visible = False
            Dim r = editR, c = editC
            If commit AndAlso r < Rows.Count AndAlso c < Cols.Count Then
                Dim t = editor.Text, old = Item(r, c)
                Dim nv As Object = t
                ' Edited text becomes a Double only when the old value was a number or a Format
                ' applies, and is stored as a String otherwise. C1FlexGrid instead converts the
                ' text to the column's DataType.
                If (IsNumber(old) OrElse EffectiveFormat(r, c) <> "") AndAlso IsNumeric(t) Then nv = CDbl(t)
                If Not Equals(nv, old) AndAlso Not (t = "" AndAlso (old Is Nothing OrElse IsDBNull(old))) Then
                    SetData(r, c, nv)
                    RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
                End If
            End If
            If ContainsFocus Then Focus()
            Invalidate()
        End Sub

        ' ---- export ----
        ' Writes the cells as an .xls sheet: fixed cells only with IncludeFixedCells, hidden columns left out with
        ' VisibleOnly; numbers and dates stay numbers (with the cell's Format), empty cells stay blank.
        Public Sub SaveExcel(fileName As String, sheetName As String, flags As FileFlags)
            EndEdit(True)
            Dim wb As New HSSFWorkbook()
            Dim sh = wb.CreateSheet(sheetName)
            Dim withFixed = (flags And FileFlags.IncludeFixedCells) <> 0
            Dim cs = Enumerable.Range(0, Cols.Count).Where(Function(c) (withFixed OrElse c >= Cols.Fixed) AndAlso
                ((flags And FileFlags.VisibleOnly) = 0 OrElse Cols(c).Visible)).ToList()
            Dim fmtStyles As New Dictionary(Of String, ICellStyle)
            Dim styleFor = Function(fmt As String) As ICellStyle
                               If Not fmtStyles.ContainsKey(fmt) Then
                                   fmtStyles(fmt) = wb.CreateCellStyle()
                                   fmtStyles(fmt).DataFormat = wb.CreateDataFormat().GetFormat(fmt)
                               End If
                               Return fmtStyles(fmt)
                           End Function
            Dim xr = 0
            For r = If(withFixed, 0, Rows.Fixed) To Rows.Count - 1
                Dim row = sh.CreateRow(xr) : xr += 1
                For i = 0 To cs.Count - 1
                    Dim v = Item(r, cs(i)), fmt = EffectiveFormat(r, cs(i))
                    If v Is Nothing OrElse IsDBNull(v) Then Continue For
                    Dim cell = row.CreateCell(i)
                    If TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    ElseIf TypeOf v Is Date Then
                        cell.SetCellValue(CDate(v))
                        cell.CellStyle = styleFor(If(CDate(v).TimeOfDay.Ticks = 0, "yyyy-mm-dd", "yyyy-mm-dd hh:mm:ss"))
                    ElseIf IsNumber(v) Then
                        cell.SetCellValue(CDbl(v))
                        If fmt <> "" Then cell.CellStyle = styleFor(fmt)
                    Else
                        cell.SetCellValue(Convert.ToString(v))
                    End If
                Next
            Next
            For i = 0 To cs.Count - 1
                sh.SetColumnWidth(i, Math.Min(255 * 256, Cols(cs(i)).WidthDisplay * 256 \ 7))
            Next
            Using fs As New IO.FileStream(fileName, IO.FileMode.Create)
                wb.Write(fs)
            End Using
        End Sub
    End Class
End Namespace
