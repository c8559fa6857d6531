' Stand-in for the grid library's rows, columns, styles, ranges, event arguments and enums
' (namespace C1.Win.C1FlexGrid), written from the program's callers. The control is in C1FlexGrid.vb.
Namespace Global.C1.Win.C1FlexGrid

    Public Enum SelectionModeEnum
        [Default]
        Row
        ByRow
    End Enum
    Public Enum AllowFreezingEnum
        None
        Columns
        Rows
    End Enum
    Public Enum KeyActionEnum
        None
        MoveDown
        MoveAcrossOut
    End Enum
    Public Enum AllowMergingEnum
        None
        RestrictCols
        FixedOnly
    End Enum
    Public Enum AllowSortingEnum
        None
        Free
    End Enum
    ' GeneralCenter (the default) puts numbers right and text left.
    Public Enum TextAlignEnum
        GeneralCenter
        LeftCenter
        CenterCenter
        RightCenter
    End Enum
    <Flags> Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
        ExportMergedRanges = 2
        VisibleOnly = 8
    End Enum

    Public Class CellBorder
        Friend Owner As CellStyle
        Private mColor As Color = Color.Empty
        Private mWidth As Integer = -1
        Public Property Color As Color
            Get
                If mColor.IsEmpty AndAlso Owner.Base IsNot Nothing Then Return Owner.Base.Border.Color
                Return mColor
            End Get
            Set(value As Color)
                mColor = value
            End Set
        End Property
        Public Property Width As Integer
            Get
                If mWidth < 0 Then Return If(Owner.Base Is Nothing, 1, Owner.Base.Border.Width)
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = value
            End Set
        End Property
        Friend ReadOnly Property IsSet As Boolean
            Get
                Return Not mColor.IsEmpty OrElse mWidth >= 0
            End Get
        End Property
    End Class

    ' A named style. Attributes left unset come from its base (Normal, or Fixed for fixed cells).
    Public Class CellStyle
        Friend Base As CellStyle
        Friend Grid As C1FlexGrid
        Friend Name As String
        Friend mBack, mFore As Color
        Friend mFont As Font
        Friend mFormat As String
        Friend mAlign As TextAlignEnum?
        Public ReadOnly Property Border As New CellBorder
        Friend Sub New(name As String, base As CellStyle)
            Me.Name = name : Me.Base = base : Border.Owner = Me
        End Sub
        Public Property BackColor As Color
            Get
                If mBack.IsEmpty Then
                    If Base IsNot Nothing Then Return Base.BackColor
                    If Name = "Normal" AndAlso Grid IsNot Nothing Then Return Grid.BackColor
                End If
                Return mBack
            End Get
            Set(value As Color)
                mBack = value
            End Set
        End Property
        Public Property ForeColor As Color
            Get
                If mFore.IsEmpty Then
                    If Base IsNot Nothing Then Return Base.ForeColor
                    If Name = "Normal" AndAlso Grid IsNot Nothing Then Return Grid.ForeColor
                End If
                Return mFore
            End Get
            Set(value As Color)
                mFore = value
            End Set
        End Property
        Public Property Font As Font
            Get
                If mFont Is Nothing Then
                    If Base IsNot Nothing Then Return Base.Font
                    Return If(Grid Is Nothing, Control.DefaultFont, Grid.Font)
                End If
                Return mFont
            End Get
            Set(value As Font)
                mFont = value
            End Set
        End Property
        Public Property Format As String
            Get
                If mFormat Is Nothing AndAlso Base IsNot Nothing Then Return Base.Format
                Return mFormat
            End Get
            Set(value As String)
                mFormat = value
            End Set
        End Property
        Public Property TextAlign As TextAlignEnum
            Get
                If mAlign.HasValue Then Return mAlign.Value
                Return If(Base Is Nothing, TextAlignEnum.GeneralCenter, Base.TextAlign)
            End Get
            Set(value As TextAlignEnum)
                mAlign = value
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Private ReadOnly named As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property Normal As New CellStyle("Normal", Nothing)
        Public ReadOnly Property Fixed As CellStyle
        Public ReadOnly Property Highlight As CellStyle
        Public ReadOnly Property EmptyArea As CellStyle
        ' The designer passes the saved style text; an empty one (or Nothing) gives the default styles.
        Public Sub New(styleText As String)
            Fixed = New CellStyle("Fixed", Normal) With {.mBack = SystemColors.Control, .mFore = SystemColors.ControlText}
            Fixed.Border.Color = SystemColors.ControlDark
            Highlight = New CellStyle("Highlight", Normal) With {.mBack = SystemColors.Highlight, .mFore = SystemColors.HighlightText}
            EmptyArea = New CellStyle("EmptyArea", Normal) With {.mBack = SystemColors.AppWorkspace}
            Normal.Border.Color = Color.FromArgb(208, 208, 208)
            Normal.Border.Width = 1
        End Sub
        Friend WriteOnly Property Grid As C1FlexGrid
            Set(value As C1FlexGrid)
                Normal.Grid = value
            End Set
        End Property
        Public Function Add(name As String) As CellStyle
            Dim s As New CellStyle(name, Normal)
            named(name) = s
            Return s
        End Function
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                Return named(name)
            End Get
        End Property
    End Class

    Public Class CellRange
        Public r1, c1, r2, c2 As Integer
        Private ReadOnly grid As C1FlexGrid
        Friend Sub New(g As C1FlexGrid, r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer)
            grid = g : Me.r1 = r1 : Me.c1 = c1 : Me.r2 = r2 : Me.c2 = c2
        End Sub
        ' Sets the style of every cell of the range.
        Public WriteOnly Property Style As CellStyle
            Set(value As CellStyle)
                For r = Math.Min(r1, r2) To Math.Max(r1, r2)
                    For c = Math.Min(c1, c2) To Math.Max(c1, c2)
                        grid.Rows(r).Cell(c).Style = value
                    Next
                Next
                grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class RangeEventArgs
        Inherits EventArgs
        Public ReadOnly OldRange, NewRange As CellRange
        Public Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange : Me.NewRange = newRange
        End Sub
    End Class
    Public Delegate Sub RangeEventHandler(sender As Object, e As RangeEventArgs)

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Row, Col As Integer
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class
    Public Delegate Sub RowColEventHandler(sender As Object, e As RowColEventArgs)

    ' One cell's own value, style and picture.
    Friend Class Cell
        Public Value As Object
        Public Style As CellStyle
        Public Image As Image
    End Class

    Public Class Row
        Friend Grid As C1FlexGrid
        Friend Cells As New List(Of Cell)
        Private mHeight As Integer = -1
        Public Property Style As CellStyle
        Public Property AllowMerging As Boolean
        Public Property AllowEditing As Boolean = True
        Friend Function Cell(c As Integer) As Cell
            While Cells.Count <= c
                Cells.Add(New Cell)
            End While
            Return Cells(c)
        End Function
        Public Property HeightDisplay As Integer
            Get
                If mHeight < 0 Then Return Math.Max(Grid.Rows.DefaultSize, Grid.Rows.MinSize)
                Return Math.Max(mHeight, Grid.Rows.MinSize)
            End Get
            Set(value As Integer)
                mHeight = value
                Grid.LayoutChanged()
            End Set
        End Property
    End Class

    Public Class RowCollection
        Private ReadOnly grid As C1FlexGrid
        Friend ReadOnly List As New List(Of Row)
        Private mFixed As Integer = 1
        Private mDefault As Integer = 20
        Public Property MinSize As Integer
        Friend Sub New(g As C1FlexGrid)
            grid = g
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Row
            Get
                Return List(index)
            End Get
        End Property
        ' Shrinking drops the rows at the end with their data; growing appends empty rows.
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                If value < List.Count Then List.RemoveRange(value, List.Count - value)
                While List.Count < value
                    List.Add(New Row With {.Grid = grid})
                End While
                grid.LayoutChanged()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(value As Integer)
                mFixed = value
                If Count < value Then Count = value Else grid.LayoutChanged()
            End Set
        End Property
        Public Property DefaultSize As Integer
            Get
                Return mDefault
            End Get
            Set(value As Integer)
                mDefault = value
                grid.LayoutChanged()
            End Set
        End Property
        Public Sub Remove(index As Integer)
            List.RemoveAt(index)
            grid.LayoutChanged()
        End Sub
    End Class

    Public Class Column
        Friend Grid As C1FlexGrid
        Friend IsBoolean As Boolean
        Private mVisible As Boolean = True
        Private mWidth As Integer = 80
        Private mFormat As String
        Private mAlign, mAlignFixed As TextAlignEnum
        Public Property AllowEditing As Boolean = True
        Public Property AllowMerging As Boolean
        Public Property Visible As Boolean
            Get
                Return mVisible
            End Get
            Set(value As Boolean)
                mVisible = value
                Grid.LayoutChanged()
            End Set
        End Property
        Public Property WidthDisplay As Integer
            Get
                Return mWidth
            End Get
            Set(value As Integer)
                mWidth = Math.Max(0, value)
                Grid.LayoutChanged()
            End Set
        End Property
        Public Property Format As String
            Get
                Return mFormat
            End Get
            Set(value As String)
                mFormat = value
                Grid.Invalidate()
            End Set
        End Property
        Public Property TextAlign As TextAlignEnum
            Get
                Return mAlign
            End Get
            Set(value As TextAlignEnum)
                mAlign = value
                Grid.Invalidate()
            End Set
        End Property
        Public Property TextAlignFixed As TextAlignEnum
            Get
                Return mAlignFixed
            End Get
            Set(value As TextAlignEnum)
                mAlignFixed = value
                Grid.Invalidate()
            End Set
        End Property
    End Class

    Public Class ColumnCollection
        Private ReadOnly grid As C1FlexGrid
        Friend ReadOnly List As New List(Of Column)
        Private mFixed As Integer = 1
        Public Property Frozen As Integer
        Friend Sub New(g As C1FlexGrid)
            grid = g
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As Column
            Get
                Return List(index)
            End Get
        End Property
        ' Shrinking also drops the cells of the removed columns.
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                If value < List.Count Then
                    List.RemoveRange(value, List.Count - value)
                    For Each r As Row In grid.Rows.List
                        If r.Cells.Count > value Then r.Cells.RemoveRange(value, r.Cells.Count - value)
                    Next
                End If
                While List.Count < value
                    List.Add(New Column With {.Grid = grid})
                End While
                grid.LayoutChanged()
            End Set
        End Property
        Public Property Fixed As Integer
            Get
                Return mFixed
            End Get
            Set(value As Integer)
                mFixed = value
                If Count < value Then Count = value Else grid.LayoutChanged()
            End Set
        End Property
    End Class
End Namespace
