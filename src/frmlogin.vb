Imports System.Data.SqlServerCe

Public Class frmlogin

    ''' <summary>
    ''' Opens frmmain when the text equals admin.password, which frmtanzim's btnramz_Click changes;
    ''' otherwise warns and stays.
    ''' </summary>
    Private Sub btnenter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnenter.Click
        Dim con As New SqlCeConnection
        Dim cmd As New SqlCeCommand
        con.ConnectionString = "Data Source=" + Application.StartupPath + "\Data.sdf"
        cmd.CommandText = "select password from admin"
        con.Open()
        cmd.Connection = con
        Dim pass As String = cmd.ExecuteScalar
        con.Close()
        If txtramz.Text = pass Then
            txtramz.Text = ""
            frmmain.Show()
            Me.Hide()
        Else
            MessageBox.Show("رمز وارد شده اشتباه است!", "هشدار", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        End If
    End Sub
End Class
