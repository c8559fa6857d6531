' Stand-in for ComponentOne's print preview control (namespace C1.Win.C1PrintPreview), the members Frmmainbillprintp
' and its designer use: a plain control that shows the pages its C1PrintDocument laid out (toolbar, page list, page
' view, status bar) and prints them through System.Drawing.Printing on the default printer.
Imports System.Drawing.Printing
Imports C1.C1PrintDocument
Imports PrintDoc = C1.C1PrintDocument.C1PrintDocument

Namespace Global.C1.Win.C1PrintPreview

    Public Enum ToolBarButtonActionEnum
        None
        FileOpen
        FileSave
        FilePrint
        PageSetup
        Reflow
        [Stop]
        DocInfo
        ShowNavigationBar
        MouseHand
        MouseZoom
        MouseZoomOut
        MouseSelect
        FindText
        GoFirst
        GoPrev
        GoNext
        GoLast
        HistoryPrev
        HistoryNext
        ZoomOut
        ZoomIn
        ViewActualSize
        ViewFullPage
        ViewPageWidth
        ViewTwoPages
        ViewFourPages
        Help
    End Enum

    Public Class PreviewToolBarButton
        Inherits ToolBarButton
        Public Property Action As ToolBarButtonActionEnum
    End Class

    ''' <summary>The left pane: a list of the pages (ThumbnailsView); OutlineView stays empty.</summary>
    Public Class NavigationBar
        Inherits Panel
        Public Shadows Property Padding As Point
        Public ReadOnly OutlineView As New TreeView With {.Dock = DockStyle.Fill}
        ''' <summary>
        ''' In this stub each page shows as one line of text in a plain list, not as a small picture
        ''' of the page as in the library's thumbnails view.
        ''' </summary>
        Public ReadOnly ThumbnailsView As New ListView With {.Dock = DockStyle.Fill, .View = View.List, .MultiSelect = False, .HideSelection = False}
        Public Sub New()
            Controls.Add(ThumbnailsView)
            Controls.Add(OutlineView)
        End Sub
    End Class

    Public Class C1PrintPreview
        Inherits Control
        Implements System.ComponentModel.ISupportInitialize
        ' Captions in ToolBarButtonActionEnum order; an action with none is not offered (its button is hidden).
        Private Shared ReadOnly captions() As String = ",,,打印,,刷新,,,页面列表,,,,,,首页,上页,下页,末页,,,缩小,放大,实际大小,整页,页宽,两页,四页,".Split(","c)
        Public ReadOnly ToolBar As New ToolBar With {.Appearance = ToolBarAppearance.Flat, .TextAlign = ToolBarTextAlign.Right, .Wrappable = False}
        Public ReadOnly StatusBar As New StatusBar
        Public ReadOnly NavigationBar As New NavigationBar With {.Dock = DockStyle.Left}
        Public ReadOnly Splitter As New Splitter With {.Dock = DockStyle.Left}
        Public C1DPageSettings As String
        Private ReadOnly view As New Panel With {.Dock = DockStyle.Fill, .AutoScroll = True, .BackColor = Color.Gray}
        Private WithEvents sheet As New PageSheet
        Private WithEvents doc As PrintDoc
        Private page As Integer, zoom As Single = 1, mode As ToolBarButtonActionEnum = ToolBarButtonActionEnum.ViewFullPage
        Private Const Gap = 10

        Private Class PageSheet
            Inherits Control
            Public Sub New()
                DoubleBuffered = True
            End Sub
        End Class

        Public Sub New()
            view.Controls.Add(sheet)
            Controls.AddRange(New Control() {view, Splitter, NavigationBar, StatusBar, ToolBar})
            AddHandler ToolBar.ButtonClick, Sub(s, e) DoAction(CType(e.Button, PreviewToolBarButton).Action)
            AddHandler NavigationBar.ThumbnailsView.SelectedIndexChanged, Sub(s, e) If NavigationBar.ThumbnailsView.SelectedIndices.Count > 0 Then ShowPage(NavigationBar.ThumbnailsView.SelectedIndices(0))
            AddHandler view.Resize, Sub(s, e) ShowPage(page)
        End Sub

        Public Property Document As PrintDoc
            Get
                Return doc
            End Get
            Set(ByVal value As PrintDoc)
                doc = value
                doc_Changed()
            End Set
        End Property

        Public Property PageSettings As DocPageSettings
            Get
                Return doc.PageSettings
            End Get
            Set(ByVal value As DocPageSettings)
                doc.PageSettings = value
            End Set
        End Property

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
            For Each b As PreviewToolBarButton In ToolBar.Buttons
                If b.Style <> ToolBarButtonStyle.Separator Then
                    b.Text = captions(b.Action)
                    If b.Text = "" Then b.Visible = False
                    If b.Style = ToolBarButtonStyle.DropDownButton Then b.Style = ToolBarButtonStyle.ToggleButton
                End If
            Next
        End Sub

        Private Sub doc_Changed() Handles doc.Changed
            Dim n = If(doc Is Nothing, 0, doc.Pages.Count)
            NavigationBar.ThumbnailsView.Items.Clear()
            For i = 1 To n
                NavigationBar.ThumbnailsView.Items.Add("第 " & i & " 页")
            Next
            ShowPage(0)
        End Sub

        Private Sub DoAction(ByVal a As ToolBarButtonActionEnum)
            Dim n = If(doc Is Nothing, 0, doc.Pages.Count)
            Select Case a
                Case ToolBarButtonActionEnum.FilePrint : Print()
                Case ToolBarButtonActionEnum.Reflow : doc.Reflow()
                Case ToolBarButtonActionEnum.ShowNavigationBar
                    NavigationBar.Visible = Not NavigationBar.Visible
                    Splitter.Visible = NavigationBar.Visible
                Case ToolBarButtonActionEnum.GoFirst : ShowPage(0)
                Case ToolBarButtonActionEnum.GoPrev : ShowPage(page - 1)
                Case ToolBarButtonActionEnum.GoNext : ShowPage(page + 1)
                Case ToolBarButtonActionEnum.GoLast : ShowPage(n - 1)
                Case ToolBarButtonActionEnum.ZoomIn, ToolBarButtonActionEnum.ZoomOut
                    mode = ToolBarButtonActionEnum.None
                    zoom = If(a = ToolBarButtonActionEnum.ZoomIn, zoom * 1.25F, zoom / 1.25F)
                    ShowPage(page)
                Case Else
                    mode = a
                    ShowPage(page)
            End Select
        End Sub

        ''' <summary>Shows page i (and the next ones in the two- and four-page views) at the zoom the view mode asks for.</summary>
        Private Sub ShowPage(ByVal i As Integer)
            Dim n = If(doc Is Nothing, 0, doc.Pages.Count)
            page = Math.Max(0, Math.Min(i, n - 1))
            Dim per = PerView(), ps = If(doc Is Nothing, New SizeF(827, 1169), doc.PageSize())
            Dim dpi As Single
            Using g = sheet.CreateGraphics()
                dpi = g.DpiX / 100
            End Using
            Dim fw = (view.ClientSize.Width - Gap * (per + 1)) / (per * ps.Width * dpi), fh = (view.ClientSize.Height - 2 * Gap) / (ps.Height * dpi)
            Select Case mode
                Case ToolBarButtonActionEnum.ViewActualSize : zoom = 1
                Case ToolBarButtonActionEnum.ViewPageWidth : zoom = fw
                Case ToolBarButtonActionEnum.None
                Case Else : zoom = Math.Min(fw, fh)
            End Select
            zoom = Math.Max(zoom, 0.05F)
            sheet.Size = New Size(CInt(per * (ps.Width * dpi * zoom + Gap) + Gap), CInt(ps.Height * dpi * zoom + 2 * Gap))
            sheet.Location = New Point(Math.Max(0, (view.ClientSize.Width - sheet.Width) \ 2) + view.AutoScrollPosition.X, view.AutoScrollPosition.Y)
            sheet.Invalidate()
            For Each b As PreviewToolBarButton In ToolBar.Buttons
                Select Case b.Action
                    Case ToolBarButtonActionEnum.GoFirst, ToolBarButtonActionEnum.GoPrev : b.Enabled = page > 0
                    Case ToolBarButtonActionEnum.GoNext, ToolBarButtonActionEnum.GoLast : b.Enabled = page + 1 < n
                    Case ToolBarButtonActionEnum.ViewActualSize To ToolBarButtonActionEnum.ViewFourPages : b.Pushed = b.Action = mode
                End Select
            Next
            StatusBar.Text = If(n = 0, "", "第 " & (page + 1) & " 页 / 共 " & n & " 页    " & Math.Round(zoom * 100) & "%")
        End Sub

        Private Function PerView() As Integer
            Return If(mode = ToolBarButtonActionEnum.ViewTwoPages, 2, If(mode = ToolBarButtonActionEnum.ViewFourPages, 4, 1))
        End Function

        Private Sub sheet_Paint(ByVal sender As Object, ByVal e As PaintEventArgs) Handles sheet.Paint
            If doc Is Nothing Then Return
            Dim g = e.Graphics, ps = doc.PageSize(), dpi = g.DpiX / 100
            For k = 0 To PerView() - 1
                If page + k >= doc.Pages.Count Then Exit For
                Dim x = Gap + k * (ps.Width * dpi * zoom + Gap)
                g.ResetTransform()
                g.FillRectangle(Brushes.DimGray, x + 4, Gap + 4, ps.Width * dpi * zoom, ps.Height * dpi * zoom)
                g.TranslateTransform(x, Gap)
                g.ScaleTransform(dpi * zoom, dpi * zoom)
                doc.DrawPage(g, page + k)
            Next
        End Sub

        ''' <summary>Prints every page on the default printer; without one (or when printing fails) it says so and returns.</summary>
        Public Sub Print()
            If doc Is Nothing OrElse doc.Pages.Count = 0 Then Return
            Try
                Dim pd As New PrintDocument With {.DocumentName = doc.DocumentName}, i = 0
                If PrinterSettings.InstalledPrinters.Count = 0 OrElse Not pd.PrinterSettings.IsValid Then
                    MessageBox.Show("没有找到打印机，不能打印。", "打印", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Return
                End If
                Dim p = doc.PageSettings
                pd.DefaultPageSettings.Landscape = p.Landscape
                For Each z As PaperSize In pd.PrinterSettings.PaperSizes
                    If Math.Abs(z.Width - p.PaperSize.Width) < 3 AndAlso Math.Abs(z.Height - p.PaperSize.Height) < 3 Then pd.DefaultPageSettings.PaperSize = z
                Next
                ' Mono misplaces text drawn straight on a printer's graphics: each page goes as a 200 dpi picture.
                AddHandler pd.PrintPage, Sub(s, e)
                                             Dim ps = doc.PageSize()
                                             Using bmp As New Bitmap(CInt(ps.Width * 2), CInt(ps.Height * 2)), g = Graphics.FromImage(bmp)
                                                 g.ScaleTransform(2, 2)
                                                 doc.DrawPage(g, i)
                                                 e.Graphics.DrawImage(bmp, 0, 0, ps.Width, ps.Height)
                                             End Using
                                             i += 1
                                             e.HasMorePages = i < doc.Pages.Count
                                         End Sub
                pd.Print()
            Catch ex As Exception
                MessageBox.Show("打印失败：" & ex.Message, "打印", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End Try
        End Sub
    End Class
End Namespace
