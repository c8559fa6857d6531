' Stand-in for the Grid++Report print viewer control (ActiveX wrapper Axgregn6Lib.AxGRPrintViewer):
' shows the report's pages (title, parameters, the records as a table) one under the other, with a 打印 button.
' OcxState (the COM control's saved state) is accepted and not used: this control keeps no such state.
Imports System.ComponentModel

Namespace Axgregn6Lib

    Public Class AxGRPrintViewer
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property Report As gregn6Lib.GridppReport
        Private ReadOnly bar As New ToolStrip
        Private ReadOnly view As New Pane With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.DimGray}
        Private pages As New List(Of gregn6Lib.GRPage)
        Private zoom As Double = 1
        Private Const Gap As Integer = 16

        Public Sub New()
            bar.Items.Add("打印", Nothing, Sub() If Report IsNot Nothing Then Report.Print(True))
            Controls.Add(view)
            Controls.Add(bar)
            AddHandler view.Paint, AddressOf PaintPages
            AddHandler view.Resize, AddressOf Relayout
            AddHandler view.MouseEnter, Sub() view.Focus()
        End Sub

        Public Sub Start()
            pages = Report.Paginate(Report.PageSize)
            Relayout()
        End Sub

        ' Shows the pages scaled to the viewer's width (never enlarged).
        Private Sub Relayout()
            If Report Is Nothing Then Return
            Dim ps As Size = Report.PageSize
            zoom = Math.Max(0.3, Math.Min(1, (view.ClientSize.Width - 2 * Gap - SystemInformation.VerticalScrollBarWidth) / ps.Width))
            view.AutoScrollMinSize = New Size(CInt(ps.Width * zoom) + 2 * Gap, CInt(pages.Count * (ps.Height * zoom + Gap)) + Gap)
            view.Invalidate()
        End Sub

        Private Sub PaintPages(ByVal sender As Object, ByVal e As PaintEventArgs)
            If Report Is Nothing Then Return
            Dim ps As Size = Report.PageSize
            Dim x As Integer = Math.Max(Gap, CInt(view.ClientSize.Width - ps.Width * zoom) \ 2) + view.AutoScrollPosition.X
            Dim y As Double = Gap + view.AutoScrollPosition.Y
            e.Graphics.TranslateTransform(x, 0)
            e.Graphics.ScaleTransform(CSng(zoom), CSng(zoom))
            For Each p As gregn6Lib.GRPage In pages
                If e.ClipRectangle.IntersectsWith(New Rectangle(x, CInt(y), CInt(ps.Width * zoom), CInt(ps.Height * zoom))) Then
                    e.Graphics.FillRectangle(Brushes.White, 0, CSng(y / zoom), ps.Width, ps.Height)
                    Report.DrawPage(e.Graphics, p, New Point(0, CInt(y / zoom)))
                End If
                y += ps.Height * zoom + Gap
            Next
        End Sub

        ' a page area that takes the focus, so that the mouse wheel scrolls it
        Private Class Pane
            Inherits Panel
            Public Sub New()
                SetStyle(ControlStyles.Selectable Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint, True)
            End Sub
        End Class

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
