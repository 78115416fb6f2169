Public Class frmlogin

    ''' <summary>
    ''' Opens frmmain when the text equals admin.password, which frmtanzim's btnramz_Click changes;
    ''' otherwise warns and stays.
    ''' </summary>
    Private Sub btnenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnenter.Click
        If txtramz.Text = GetData("select password from admin").Rows(0)(0) Then
            txtramz.Text = ""
            frmmain.Show()
            Me.Hide()
        Else
            MessageBox.Show("رمز وارد شده اشتباه است!", "هشدار", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        End If
    End Sub
End Class
