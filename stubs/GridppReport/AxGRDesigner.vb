' Stand-in for the Grid++Report template designer control (ActiveX wrapper Axgrdes6Lib.AxGRDesigner):
' edits the loaded template (title, header lines, parameters, orientation and the detail columns) and
' saves it back to the template's file with its 保存 button.
' OcxState (the COM control's saved state) is accepted and not used: this control keeps no such state.
Imports System.ComponentModel

Namespace Axgrdes6Lib

    ''' <summary>
    ''' Unlike the AxHost-based ActiveX wrapper, this is a plain WinForms control built from text
    ''' boxes and a grid. It needs no registered COM component and edits only the fields shown, not
    ''' a visual layout.
    ''' </summary>
    Public Class AxGRDesigner
        Inherits Control
        Implements ISupportInitialize

        Public Property OcxState As AxHost.State
        Public Property Report As gregn6Lib.GridppReport
        Private ReadOnly txttitle As New TextBox With {.Dock = DockStyle.Top}
        Private ReadOnly txthead As New TextBox With {.Dock = DockStyle.Top, .Multiline = True, .Height = 48}
        Private ReadOnly txtpar As New TextBox With {.Dock = DockStyle.Top}
        Private ReadOnly chkland As New CheckBox With {.Dock = DockStyle.Top, .Text = "横向打印"}
        Private ReadOnly dgv As New DataGridView With {.Dock = DockStyle.Fill}

        Public Sub New()
            Controls.Add(dgv)
            For Each c As Control In New Control() {New Label With {.Text = "明细列（宽度单位 1/100 英寸，对齐 L 左 / C 中 / R 右）："}, chkland, txtpar,
                    New Label With {.Text = "参数（逗号分隔，[参数名] 可用在标题和表头中）："}, txthead, New Label With {.Text = "表头（每行一行）："},
                    txttitle, New Label With {.Text = "标题："}}
                If TypeOf c Is Label Then c.Dock = DockStyle.Top : c.Height = 20
                Controls.Add(c)
            Next
            Dim bar As New ToolStrip
            bar.Items.Add("保存", Nothing, AddressOf SaveTemplate)
            Controls.Add(bar)
            For Each h As String In New String() {"字段", "标题", "宽度", "对齐"}
                dgv.Columns.Add(h, h)
            Next
        End Sub

        Public Sub Reload()
            txttitle.Text = Report.Title
            txthead.Text = String.Join(vbCrLf, Report.Headers)
            txtpar.Text = String.Join(",", Report.Parameters.Select(Function(p) p.Name))
            chkland.Checked = Report.Landscape
            dgv.Rows.Clear()
            For Each c As gregn6Lib.GRColumn In Report.Columns
                dgv.Rows.Add(c.Field, c.Caption, c.Width, c.Align)
            Next
        End Sub

        Private Sub SaveTemplate(ByVal sender As Object, ByVal e As EventArgs)
            dgv.EndEdit()
            Report.Title = txttitle.Text
            Report.Headers = txthead.Lines.ToList
            Report.Parameters = txtpar.Text.Split(","c).Where(Function(s) s.Trim <> "").Select(Function(s) New gregn6Lib.IGRParameter With {.Name = s.Trim}).ToList
            Report.Landscape = chkland.Checked
            Report.Columns.Clear()
            For Each r As DataGridViewRow In dgv.Rows
                If r.IsNewRow OrElse CStr(r.Cells(0).Value) = "" Then Continue For
                Report.Columns.Add(New gregn6Lib.GRColumn With {.Field = CStr(r.Cells(0).Value).Trim, .Caption = CStr(r.Cells(1).Value),
                                   .Width = Val(r.Cells(2).Value), .Align = CStr(r.Cells(3).Value)})
            Next
            Try
                Report.SaveToFile(Report.FileName)
                Report.LoadFromFile(Report.FileName)
                MsgBox("模板已保存。", MsgBoxStyle.Information, "报表设计")
            Catch ex As Exception
                MsgBox("保存失败：" & ex.Message, MsgBoxStyle.Information, "报表设计")
            End Try
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
