' Shows the account-reconciliation options dialog and reports the choice through shortreturn,
' which the caller should read only after DialogResult is OK.
Option Strict Off
Option Explicit On

Public Class FRMzydzyj
    '** 功能描述: 账户对帐选项窗体
    Public shortreturn As Short '0:按金额 1：按发生额

    Private Sub FRMzydzyj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any state other than radiow checked, including no option selected, yields 1.
        If radiow.Checked = True Then
            shortreturn = 0
        Else
            shortreturn = 1
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
End Class
