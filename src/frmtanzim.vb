' Settings form over the admin table of the Data.sdf database in the startup folder. On load it
' reads the stored name and a flag string, chk, whose characters ("1" or "0") set twelve
' checkboxes. Saving rebuilds that 13-character string, writes it and the name through
' connection_codes.SetData, then reads chk back to show or hide the first 13 columns of
' frmmain.DataGridView1. The other handlers change the admin password, copy Data.sdf to or from a
' backup folder, and reload frmmain's grid and next ID afterwards.
Imports System.Data.SqlServerCe

Public Class frmtanzim

    Private Sub frmtanzim_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
    End Sub

    ''' <summary>
    ''' Both queries share one open connection and have no WHERE clause, so ExecuteScalar returns
    ''' the first row's value and the form reads the admin table as a single record.
    ''' </summary>
    Private Sub frmtanzim_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim con As New SqlCeConnection
        Dim cmd As New SqlCeCommand
        con.ConnectionString = "Data Source=" + Application.StartupPath + "\Data.sdf"
        cmd.CommandText = "select name from admin"
        con.Open()
        cmd.Connection = con
        txtname.Text = cmd.ExecuteScalar
        cmd.CommandText = "select chk from admin"
        cmd.Connection = con
        Dim chk As String = cmd.ExecuteScalar
        con.Close()
        ' Mid is 1-based. Position 1 has no checkbox because the save always writes "1" there, so
        ' positions 2 to 13 drive the boxes in order. A chk shorter than a position gives an empty
        ' string there, which leaves that box unchecked. For example, "1101000000001" checks
        ' chkname, chkpedar and chkaddress only.
        If Mid(chk, 2, 1) = "1" Then
            chkname.Checked = True
        Else
            chkname.Checked = False
        End If
        If Mid(chk, 3, 1) = "1" Then
            chkfamily.Checked = True
        Else
            chkfamily.Checked = False
        End If
        If Mid(chk, 4, 1) = "1" Then
            chkpedar.Checked = True
        Else
            chkpedar.Checked = False
        End If
        If Mid(chk, 5, 1) = "1" Then
            chkmelli.Checked = True
        Else
            chkmelli.Checked = False
        End If
        If Mid(chk, 6, 1) = "1" Then
            chktahsilat.Checked = True
        Else
            chktahsilat.Checked = False
        End If
        If Mid(chk, 7, 1) = "1" Then
            chkshoghl.Checked = True
        Else
            chkshoghl.Checked = False
        End If
        If Mid(chk, 8, 1) = "1" Then
            chktelefon.Checked = True
        Else
            chktelefon.Checked = False
        End If
        If Mid(chk, 9, 1) = "1" Then
            chksen.Checked = True
        Else
            chksen.Checked = False
        End If
        If Mid(chk, 10, 1) = "1" Then
            chktahol.Checked = True
        Else
            chktahol.Checked = False
        End If
        If Mid(chk, 11, 1) = "1" Then
            chktedad.Checked = True
        Else
            chktedad.Checked = False
        End If
        If Mid(chk, 12, 1) = "1" Then
            chkemail.Checked = True
        Else
            chkemail.Checked = False
        End If
        If Mid(chk, 13, 1) = "1" Then
            chkaddress.Checked = True
        Else
            chkaddress.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The string must keep the same order as the load handler and the column loop below, because
    ''' position N controls both a checkbox and grid column N-1.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        Try
            ' The leading flag is always set.
            Dim str As String = "1"
            If chkname.Checked Then
                ' Appending the integer 1 or 0 adds one character. With every box checked except
                ' chkemail, the result is "1111111111101", where the "0" is position 12.
                str = str & 1
            Else
                str = str & 0
            End If
            If chkfamily.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chkpedar.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chkmelli.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chktahsilat.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chkshoghl.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chktelefon.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chksen.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chktahol.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chktedad.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chkemail.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            If chkaddress.Checked Then
                str = str & 1
            Else
                str = str & 0
            End If
            ' The single UPDATE has no WHERE clause, so it rewrites every admin row. Apostrophes
            ' in the name are doubled to keep the N'...' literal intact, while str holds only
            ' digits. If SetData returns False, the handler stops before touching the main form.
            If connection_codes.SetData("update admin set chk=N'" & str & "',name=N'" & txtname.Text.Replace("'", "''") & "'") = False Then Exit Sub
            Dim con As New SqlCeConnection
            Dim cmd As New SqlCeCommand
            con.ConnectionString = "Data Source=" + Application.StartupPath + "\Data.sdf"
            ' The grid is driven by chk as read back from the database, not by the local str.
            cmd.CommandText = "select chk from admin"
            cmd.Connection = con
            con.Open()
            Dim chk As String = cmd.ExecuteScalar
            con.Close()
            Dim i As Integer = 1
            ' Position i maps to column i-1. Position 1 is always "1" after a save, so column 0
            ' stays visible, and in the example above position 12 ("0") hides Columns(11). The
            ' grid needs at least 13 columns, or the indexer throws and the Catch reports it after
            ' the update has already been stored.
            For i = 1 To 13
                If Mid(chk, i, 1) = "1" Then
                    frmmain.DataGridView1.Columns(i - 1).Visible = True
                Else
                    frmmain.DataGridView1.Columns(i - 1).Visible = False
                End If
            Next
            ' The label on the main form shows the saved name right away, without a reload.
            frmmain.Label17.Text = txtname.Text
            MessageBox.Show("تنظیمات با موفقیت ذخیره شد.", "پیام", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "خطا", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        End Try
    End Sub

    ''' <summary>
    ''' The stored password is read fresh on each click and compared as plain text with the
    ''' current-password box.
    ''' </summary>
    Private Sub btnramz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnramz.Click
        Dim con As New SqlCeConnection
        Dim cmd As New SqlCeCommand
        con.ConnectionString = "Data Source=" + Application.StartupPath + "\Data.sdf"
        cmd.CommandText = "select password from admin"
        con.Open()
        cmd.Connection = con
        Dim pass As String = cmd.ExecuteScalar
        con.Close()
        ' Both conditions are evaluated, and the update runs only when the current password
        ' matches and the two new entries agree.
        If txtramz.Text = pass And txtnramz1.Text = txtnramz2.Text Then
            If connection_codes.SetData("update admin set password=N'" & txtnramz1.Text.Replace("'", "''") & "'") = False Then Exit Sub
            MessageBox.Show("رمز با موفقیت تغییر داده شد.", "پیام", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        Else
            ' A wrong current password is reported first. The mismatch between the new entries is
            ' only reported once the current password is right.
            If txtramz.Text <> pass Then
                MessageBox.Show("رمز فعلی اشتباه وارد شده است!", "هشدار", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
            Else
                If txtnramz1.Text <> txtnramz2.Text Then
                    MessageBox.Show("رمز جدید و تکرار آن با هم برابر نیست!", "هشدار", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
                Else
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The main form is shown before this one closes, so the user returns to it.
    ''' </summary>
    Private Sub btnreturn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnreturn.Click
        frmmain.Show()
        Me.Close()
    End Sub

    Private Sub btnposhtiban_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnposhtiban.Click
        ' The backup folder is created first so the dialog's initial directory exists.
        If System.IO.Directory.Exists(Application.StartupPath & "\backup\") = False Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\backup\")
        Dim f As New SaveFileDialog
        ' The suggested name is "Data" followed by the result of connection_codes.MiladiToShamsi
        ' for today, with the .sdf extension.
        f.FileName = "Data" & connection_codes.MiladiToShamsi(Today) & ".sdf"
        f.Title = "انتخاب مکان ذخیره فایل پشتیبان"
        f.InitialDirectory = Application.StartupPath & "\backup\"
        f.Filter = "Database files (*.sdf)|*.sdf"
        f.FilterIndex = 2
        f.RestoreDirectory = True
        If f.ShowDialog = Windows.Forms.DialogResult.OK Then
            ' The whole database file is copied as is, and this form holds no open connection at
            ' this point.
            FileCopy(Application.StartupPath & "\Data.sdf", f.FileName)
            MessageBox.Show("پشتیبان گیری با موفقیت انجام شد", "پیام", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        End If
    End Sub

    Private Sub btnbazgardani_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnbazgardani.Click
        If System.IO.Directory.Exists(Application.StartupPath & "\backup\") = False Then System.IO.Directory.CreateDirectory(Application.StartupPath & "\backup\")
        ' The warning defaults to the second button (No), so pressing Enter does not replace the
        ' data.
        Dim result As DialogResult = MessageBox.Show("اطلاعات فایل پشتیبان جایگزین اطلاعات فعلی نرم افزار خواهد شد!" & vbNewLine & " در صورت نیاز از اطلاعات فعلی پشتیبان بگیرید. آیا ادامه می دهید؟", "هشدار", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
        If result = DialogResult.Yes Then
            Dim f As New OpenFileDialog
            f.Title = "انتخاب مکان ذخیره فایل پشتیبان"
            f.InitialDirectory = Application.StartupPath & "\backup\"
            f.Filter = "Database files (*.sdf)|*.sdf"
            f.FilterIndex = 2
            f.RestoreDirectory = True
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The chosen file overwrites Data.sdf in the startup folder.
                FileCopy(f.FileName, Application.StartupPath & "\Data.sdf")
                MessageBox.Show("بازگردانی از فایل پشتیبان با موفقیت انجام شد", "پیام", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1, MessageBoxOptions.RtlReading Or MessageBoxOptions.RightAlign)
            End If
        End If

        ' This refresh runs whether or not a restore happened, so the main grid always ends up
        ' showing the current contents of motakefin.
        frmmain.DataGridView1.DataSource = connection_codes.GetData("select * from motakefin")
        Dim con As New SqlCeConnection
        Dim cmd As New SqlCeCommand
        con.ConnectionString = "Data Source=" + Application.StartupPath + "\Data.sdf"
        ' MAX over an empty table returns DBNull, which gives a next ID of 1. Otherwise the query
        ' runs again and adds one, so a maximum of 41 shows 42.
        cmd.CommandText = "select max(ID) from motakefin"
        con.Open()
        cmd.Connection = con
        If IsDBNull(cmd.ExecuteScalar) Then
            frmmain.txtid.Text = "1"
        Else
            Dim id As Integer = cmd.ExecuteScalar
            frmmain.txtid.Text = id + 1
        End If
        con.Close()
        ' With no rows there is no current row to select, so selection is only applied when the
        ' grid has data.
        If frmmain.DataGridView1.Rows.Count = 0 Then

        Else
            frmmain.DataGridView1.CurrentRow.Selected = True
        End If
    End Sub
End Class
