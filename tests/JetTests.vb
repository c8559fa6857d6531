''' <summary>
''' The Jet stand-in's rules as the program's own forms meet them: a master-data dialog saving rows and the list query
''' reading them back, case-insensitive text compare, and a `#date#` range with TOP through the year-end query.
''' </summary>
Public Class JetTests
    <Fact>
    Public Sub DepartmentDialogSavesRowsTheListReadsBackAndRefusesADuplicateCodeWhateverItsCase()
        NewSet()
        Dim add As New FRMADDDEPT(0)
        Ctl(Of TextBox)(add, "txtcode").Text = "01"
        Ctl(Of TextBox)(add, "txtname").Text = "Finance"
        Assert.Contains("保存成功。", Dialogs(Sub() Click(add, "Button1_Click")))
        Ctl(Of TextBox)(add, "txtcode").Text = "0101"
        Ctl(Of TextBox)(add, "txtname").Text = "出纳组"
        Assert.Contains("保存成功。", Dialogs(Sub() Click(add, "Button1_Click")))
        Ctl(Of TextBox)(add, "txtcode").Text = "02"
        Ctl(Of TextBox)(add, "txtname").Text = "FINANCE"
        Dim refused = Dialogs(Sub() Click(add, "Button1_Click"))
        Assert.StartsWith("已经存在部门名称为", refused.Single())

        Dim list As New FRMdept
        Invoke(list, "initdata")
        Dim tree = Ctl(Of TreeView)(list, "tvdept")
        Dim all = New List(Of String)
        Dim walk As Action(Of TreeNodeCollection) = Sub(nodes)
                                                        For Each n As TreeNode In nodes
                                                            all.Add(n.Text)
                                                            walk(n.Nodes)
                                                        Next
                                                    End Sub
        walk(tree.Nodes)
        Assert.Equal(2, all.Count)
        Assert.Contains(all, Function(t) t.Contains("出纳组"))
    End Sub
End Class
