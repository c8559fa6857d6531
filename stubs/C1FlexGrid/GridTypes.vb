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
    End Enum
    ' GeneralCenter (the default) puts numbers right and text left.
    Public Enum TextAlignEnum
        GeneralCenter
        LeftCenter
        CenterCenter
        RightCenter
    End Enum
    <Flags> Public Enum FileFlags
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
    End Class

    ' A named style. Attributes left unset come from its base (Normal, or Fixed for fixed cells).
    Public Class CellStyle
        Friend Base As CellStyle
        Friend Grid As C1FlexGrid ' set on Normal only
        Friend mBack, mFore As Color
        Friend mAlign As TextAlignEnum?
        Public Property Format As String
        Public ReadOnly Property Border As New CellBorder
        Friend Sub New(base As CellStyle)
            Me.Base = base : Border.Owner = Me
        End Sub
        Public Property BackColor As Color
            Get
                If mBack.IsEmpty Then
                    If Base IsNot Nothing Then Return Base.BackColor
                    If Grid IsNot Nothing Then Return Grid.BackColor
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
                    If Grid IsNot Nothing Then Return Grid.ForeColor
                End If
                Return mFore
            End Get
            Set(value As Color)
                mFore = value
            End Set
        End Property
        ''' <summary>
        ''' Read-only here and never stored per style: it comes from the base style, else the grid,
        ''' else Control.DefaultFont. In C1FlexGrid, a CellStyle's Font can also be set.
        ''' </summary>
        Public ReadOnly Property Font As Font
            Get
                If Base IsNot Nothing Then Return Base.Font
                Return If(Grid Is Nothing, Control.DefaultFont, Grid.Font)
            End Get
        End Property
        ''' <summary>
        ''' Write-only here, and nothing in this file reads the stored alignment. In C1FlexGrid,
        ''' CellStyle.TextAlign can be read as well as set.
        ''' </summary>
        Public WriteOnly Property TextAlign As TextAlignEnum
            Set(value As TextAlignEnum)
                mAlign = value
            End Set
        End Property
    End Class

    Public Class CellStyleCollection
        Private ReadOnly named As New Dictionary(Of String, CellStyle)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property Normal As New CellStyle(Nothing)
        Public ReadOnly Property Fixed As CellStyle
        Public ReadOnly Property EmptyArea As CellStyle
        ' The designer passes the saved style text; an empty one (or Nothing) gives the default styles.
        Public Sub New(styleText As String)
            Fixed = New CellStyle(Normal) With {.mBack = SystemColors.Control, .mFore = SystemColors.ControlText}
            Fixed.Border.Color = SystemColors.ControlDark
            EmptyArea = New CellStyle(Normal) With {.mBack = SystemColors.AppWorkspace}
            Normal.Border.Color = Color.FromArgb(208, 208, 208)
            Normal.Border.Width = 1
        End Sub
        Friend WriteOnly Property Grid As C1FlexGrid
            Set(value As C1FlexGrid)
                Normal.Grid = value
            End Set
        End Property
        Public Function Add(name As String) As CellStyle
            Dim s As New CellStyle(Normal)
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
        Friend Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange : Me.NewRange = newRange
        End Sub
    End Class

    Public Class RowColEventArgs
        Inherits EventArgs
        Public ReadOnly Row, Col As Integer
        Friend Sub New(row As Integer, col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class

    ' One cell's own value, style and picture.
    Friend Class Cell
        Public Value As Object
        Public Style As CellStyle
        Public Image As Image
    End Class

    ' What a row and a column share: the grid they belong to.
    Public MustInherit Class RowCol
        Friend Grid As C1FlexGrid
    End Class

    ' The rows or the columns of a grid. Shrinking drops items at the end with their data; growing appends new ones.
    Public MustInherit Class RowColCollection(Of T As {RowCol, New})
        Protected ReadOnly grid As C1FlexGrid
        Friend ReadOnly List As New List(Of T)
        Private mFixed As Integer = 1
        Friend Sub New(g As C1FlexGrid)
            grid = g
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return List(index)
            End Get
        End Property
        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                If value < List.Count Then
                    List.RemoveRange(value, List.Count - value)
                    Shrunk(value)
                End If
                While List.Count < value
                    List.Add(New T With {.Grid = grid})
                End While
                grid.LayoutChanged()
            End Set
        End Property
        Protected Overridable Sub Shrunk(count As Integer)
        End Sub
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

    Public Class Row
        Inherits RowCol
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
        Inherits RowColCollection(Of Row)
        Private mDefault As Integer = 20
        Public Property MinSize As Integer
        Friend Sub New(g As C1FlexGrid)
            MyBase.New(g)
        End Sub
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
        Inherits RowCol
        Friend IsBoolean As Boolean
        Private mVisible As Boolean = True
        Private mWidth As Integer = 80
        Private mFormat As String
        Private mAlign, mAlignFixed As TextAlignEnum
        Friend AllowEditing As Boolean = True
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
        Inherits RowColCollection(Of Column)
        Public Property Frozen As Integer
        Friend Sub New(g As C1FlexGrid)
            MyBase.New(g)
        End Sub
        ' The cells of the removed columns go too.
        Protected Overrides Sub Shrunk(count As Integer)
            For Each r As Row In grid.Rows.List
                If r.Cells.Count > count Then r.Cells.RemoveRange(count, r.Cells.Count - count)
            Next
        End Sub
    End Class
End Namespace
