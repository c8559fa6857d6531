''' <summary>
''' A modal dialog that turns the radio choice and the checkbox into a two-field string in
''' shortreturn, which the caller reads after an OK result.
''' </summary>
Public Class FRMzzdzyj
    Public shortreturn As String


    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' The first field is 0 for radiow, 1 for radioy and 2 otherwise. The second field is 1
        ' only when radioy and chkhd are both checked.
        If radiow.Checked = True Then
            shortreturn = "0,0"
        ElseIf radioy.Checked = True Then
            If chkhd.Checked = True Then
                shortreturn = "1,1"
            Else
                shortreturn = "1,0"
            End If
        Else
            shortreturn = "2,0"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub


    ''' <summary>
    ''' All three radios share this handler, so chkhd is enabled only while radioy is selected.
    ''' </summary>
    Private Sub radiow_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radiow.CheckedChanged, radioy.CheckedChanged, radioje.CheckedChanged
        If radioy.Checked = True Then
            chkhd.Enabled = True
        Else
            chkhd.Enabled = False
        End If
    End Sub
End Class
