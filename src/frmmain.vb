' Keeps records of the motakefin table in the Data.sdf SQL Server Compact file beside the
' executable. It shows them in DataGridView1 and lets the user add, edit, delete, search and
' export them. Field values travel from the text boxes through SqlText into SQL strings for
' SetData, and every reload goes through GetData into the grid, which fires
' DataGridView1_DataSourceChanged to reapply headers and column visibility. After each change the
' handlers recompute the next ID as max(ID) + 1 into txtid. editMode, shared with btnedit,
' switches that button between loading a row and saving it, and grid column indexes 0 to 12 are
' assumed in a fixed order throughout.
Imports System.Data.SqlServerCe
Imports System.Text
Imports System.IO
Public Class frmmain

    ''' <summary>
    ''' Convert.ToString turns Nothing and DBNull into an empty string, and each single quote is
    ''' doubled so the value stays within the surrounding quoted literal, e.g. O'Neil becomes
    ''' O''Neil.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Return Convert.ToString(value).Replace("'", "''")
    End Function

    ''' <summary>
    ''' Closing this form also closes the print form used by btnchap and btnkart, and brings
    ''' frmlogin back.
    ''' </summary>
    Private Sub frmmain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        print.Close()
        frmlogin.Show()
    End Sub


    ''' <summary>
    ''' Suggests the next ID, sets the default choices, the date label and the admin name, starts
    ''' the clock and loads the full table into the grid.
    ''' </summary>
    Private Sub frmmain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim cn As New SqlCeConnection
        Dim cm As New SqlCeCommand
        cn.ConnectionString = "Data Source=" & Application.StartupPath & "\Data.sdf"
        Dim id As Integer
        ' On an empty table max(ID) comes back as DBNull and the first ID is 1; otherwise a max of
        ' 41 gives "42". ExecuteScalar runs twice, once for the null test and once to read the
        ' value.
        cm.CommandText = "select max(ID) from motakefin"
        cn.Open()
        cm.Connection = cn
        If IsDBNull(cm.ExecuteScalar) Then
            txtid.Text = "1"
        Else
            id = CInt(cm.ExecuteScalar)
            txtid.Text = CStr(id + 1)
        End If


        ' These strings must match the combobox items exactly; btnsearch compares
        ' ComboBox1.SelectedItem against the same texts to choose a column.
        ComboBox1.SelectedItem = "نام خانوادگی"
        cbotahol.SelectedItem = "مجرد"
        Label8.Text = persian.PersianDateString(Today(), False)

        ' The first name value in admin is kept in Label17, which btnkart later prints at the top
        ' of the card.
        cm.CommandText = "select name from admin"
        cm.Connection = cn
        Label17.Text = CStr(cm.ExecuteScalar)
        cn.Close()
        Timer1.Start()
        DataGridView1.Font = New Font("Tahoma", 9)
        ' Setting DataSource raises DataGridView1_DataSourceChanged, which sets the headers and
        ' hides the columns chosen in admin.chk.
        DataGridView1.DataSource = GetData("select * from motakefin")
        ' CurrentRow is Nothing when the grid has no rows, so the selection is only made when
        ' there is one.
        If DataGridView1.Rows.Count > 0 Then
            DataGridView1.CurrentRow.Selected = True
        End If
        DataGridView1.Sort(DataGridView1.Columns(0), ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Inserts a new record from the boxes; txtid and txtname must be filled, every other field may
    ''' be empty.
    ''' </summary>
    Private Sub btnsave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsave.Click
        If txtid.Text = "" Or txtname.Text = "" Then
            MessageBox.Show("اطلاعات وارد شده کافی نیست!", "پیام", _
                                                   MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                                  MessageBoxDefaultButton.Button1, _
                                                 MessageBoxOptions.RtlReading Or _
                                                 MessageBoxOptions.RightAlign)
            Exit Sub
        End If
        Try

            ' Each box is run through yk.ConvertCharArabicToPersian and written back before the
            ' insert is built, so the stored values and the boxes on screen match.
            txtname.Text = yk.ConvertCharArabicToPersian(txtname.Text)
            txtfamily.Text = yk.ConvertCharArabicToPersian(txtfamily.Text)
            txtpedar.Text = yk.ConvertCharArabicToPersian(txtpedar.Text)
            txtmelli.Text = yk.ConvertCharArabicToPersian(txtmelli.Text)
            txttahsilat.Text = yk.ConvertCharArabicToPersian(txttahsilat.Text)
            txtshoghl.Text = yk.ConvertCharArabicToPersian(txtshoghl.Text)
            txttelefon.Text = yk.ConvertCharArabicToPersian(txttelefon.Text)
            txtid.Text = yk.ConvertCharArabicToPersian(txtid.Text)
            txtsen.Text = yk.ConvertCharArabicToPersian(txtsen.Text)
            txtemail.Text = yk.ConvertCharArabicToPersian(txtemail.Text)
            txttedad.Text = yk.ConvertCharArabicToPersian(txttedad.Text)
            txtaddress.Text = yk.ConvertCharArabicToPersian(txtaddress.Text)

            ' Values are listed in the same order as the column list, each as an N'...' Unicode
            ' literal. When SetData returns False the boxes keep their contents, so the entry can
            ' be corrected and saved again.
            If SetData("insert into motakefin(ID,name,family,pedar,melli,tahsilat,shoghl,telefon,sen,tahol,email,tedad,address)values(N'" + SqlText(txtid.Text) + "',N'" + SqlText(txtname.Text) + "',N'" + SqlText(txtfamily.Text) + "',N'" + SqlText(txtpedar.Text) + "',N'" + SqlText(txtmelli.Text) + "',N'" + SqlText(txttahsilat.Text) + "',N'" + SqlText(txtshoghl.Text) + "',N'" + SqlText(txttelefon.Text) + "',N'" + SqlText(txtsen.Text) + "',N'" + SqlText(cbotahol.SelectedItem) + "',N'" + SqlText(txtemail.Text) + "',N'" + SqlText(txttedad.Text) + "',N'" + SqlText(txtaddress.Text) + "')") = False Then
                Exit Sub
            End If
            txtname.Text = ""
            txtfamily.Text = ""
            txtpedar.Text = ""
            txtmelli.Text = ""
            txttahsilat.Text = ""
            txtshoghl.Text = ""
            txttelefon.Text = ""
            txtid.Text = ""
            txtsen.Text = ""
            txtemail.Text = ""
            txttedad.Text = ""
            txtaddress.Text = ""
            ' The grid reloads first and the next ID is worked out afterwards, so the suggestion
            ' already counts the row just added.
            DataGridView1.DataSource = GetData("select * from motakefin")
            Dim cn As New SqlCeConnection
            Dim cm As New SqlCeCommand
            cn.ConnectionString = "Data Source=" & Application.StartupPath & "\Data.sdf"
            Dim id As Integer
            cm.CommandText = "select max(ID) from motakefin"
            cn.Open()
            cm.Connection = cn
            If IsDBNull(cm.ExecuteScalar) Then
                txtid.Text = "1"
            Else
                id = CInt(cm.ExecuteScalar)
                txtid.Text = CStr(id + 1)
            End If
            cn.Close()


        Catch ex As Exception

            ' Any error in the insert or the reload ends the handler silently, skipping the
            ' selection and sort below.
            Exit Sub
        End Try

        ' The last grid row is made current and selected before the sort reorders the rows by
        ' column 0.
        DataGridView1.CurrentCell = DataGridView1(0, DataGridView1.RowCount - 1)
        DataGridView1.Rows(DataGridView1.RowCount - 1).Selected = True

        DataGridView1.Sort(DataGridView1.Columns(0), ComponentModel.ListSortDirection.Ascending)

    End Sub

    ''' <summary>
    ''' Deletes every selected grid row after a Yes/No prompt whose default button is No.
    ''' </summary>
    Private Sub btndelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndelete.Click
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim ans As DialogResult
        ans = MessageBox.Show("رکورد(های)انتخاب شده حذف شود؟", "هشدار", _
                                 MessageBoxButtons.YesNo, MessageBoxIcon.Question, _
                                 MessageBoxDefaultButton.Button2, _
                                                 MessageBoxOptions.RtlReading Or _
                                                 MessageBoxOptions.RightAlign)
        If ans = Windows.Forms.DialogResult.Yes Then
            Dim i As Integer
            ' Each selected row gets its own DELETE keyed by the value in column 0. The SetData
            ' result is not checked, so one failed delete does not stop the others.
            For i = 0 To DataGridView1.RowCount - 1
                If DataGridView1.Rows(i).Selected = True Then

                    SetData("delete from motakefin where ID='" + SqlText(DataGridView1.Rows(i).Cells(0).Value) + "'")
                End If
            Next
            DataGridView1.DataSource = GetData("select * from motakefin")
            If DataGridView1.Rows.Count > 0 Then
                DataGridView1.CurrentRow.Selected = True
            End If

        End If
        ' The next ID is recomputed whether or not the user confirmed, since deleting the highest
        ' ID lowers max(ID).
        Dim cn As New SqlCeConnection
        Dim cm As New SqlCeCommand
        cn.ConnectionString = "Data Source=" & Application.StartupPath & "\Data.sdf"
        Dim id As Integer
        cm.CommandText = "select max(ID) from motakefin"
        cn.Open()
        cm.Connection = cn
        If IsDBNull(cm.ExecuteScalar) Then
            txtid.Text = "1"
        Else
            id = CInt(cm.ExecuteScalar)
            txtid.Text = CStr(id + 1)
        End If
        cn.Close()

        ' After a delete the grid may be empty, and CurrentRow would then be Nothing.
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        DataGridView1.CurrentRow.Selected = True
        DataGridView1.Sort(DataGridView1.Columns(0), ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Works in two clicks, driven by editMode. With 0 it copies the current row into the boxes,
    ''' locks the ID and disables save and delete. With 1 it writes an UPDATE for that record and
    ''' returns everything to normal.
    ''' </summary>
    Private Sub btnedit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnedit.Click
        Dim rw As Integer
        Try
            If DataGridView1.Rows.Count = 0 Then Exit Sub
            ' The row index is taken before any reload, so the same position can be selected again
            ' at the end.
            rw = DataGridView1.CurrentCell.RowIndex
            If editMode = 0 Then


                ' ComboBox2 is bound to a one-row query for the current ID. Its SelectedValue
                ' later supplies the WHERE key, so the update reaches the record picked here even
                ' if the grid selection moves in between.
                ComboBox2.DataSource = GetData("select ID from motakefin where ID='" + SqlText(DataGridView1.CurrentRow.Cells(0).Value) + "'")
                txtname.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString()
                txtfamily.Text = DataGridView1.CurrentRow.Cells(2).Value.ToString()
                txtpedar.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString()
                txtmelli.Text = DataGridView1.CurrentRow.Cells(4).Value.ToString()
                txttahsilat.Text = DataGridView1.CurrentRow.Cells(5).Value.ToString()
                txtshoghl.Text = DataGridView1.CurrentRow.Cells(6).Value.ToString()
                txttelefon.Text = DataGridView1.CurrentRow.Cells(7).Value.ToString()
                txtid.Text = DataGridView1.CurrentRow.Cells(0).Value.ToString()
                ' The ID box is locked so the key stays fixed while editing; it is unlocked again
                ' after a successful save.
                txtid.ReadOnly = True
                txtsen.Text = DataGridView1.CurrentRow.Cells(8).Value.ToString()
                cbotahol.SelectedItem = DataGridView1.CurrentRow.Cells(9).Value.ToString()
                ' Cell 11 goes to email and cell 10 to tedad, matching the header order set in
                ' DataGridView1_DataSourceChanged, not the order of the boxes.
                txtemail.Text = DataGridView1.CurrentRow.Cells(11).Value.ToString()
                txttedad.Text = DataGridView1.CurrentRow.Cells(10).Value.ToString()
                txtaddress.Text = DataGridView1.CurrentRow.Cells(12).Value.ToString()
                btnedit.Text = "ذخیره"
                btnedit.Image = My.Resources.ok16
                editMode = 1
                ' Save and delete are disabled so no other action on the boxes or rows can run
                ' until the edit is saved.
                btndelete.Enabled = False
                btnsave.Enabled = False
            ElseIf editMode = 1 Then
                ' A failed update keeps edit mode and the fields, so the entry can be corrected and saved again.
                If SetData("Update motakefin set name='" + SqlText(Trim(txtname.Text)) + "', family= '" + SqlText(Trim(txtfamily.Text)) + "',pedar= '" + SqlText(Trim(txtpedar.Text)) + "', melli= '" + SqlText(Trim(txtmelli.Text)) + "', tahsilat= '" + SqlText(Trim(txttahsilat.Text)) + "', shoghl= '" + SqlText(Trim(txtshoghl.Text)) + "', telefon= '" + SqlText(Trim(txttelefon.Text)) + "', sen= '" + SqlText(Trim(txtsen.Text)) + "', tahol= '" + SqlText(cbotahol.SelectedItem) + "', email= '" + SqlText(Trim(txtemail.Text)) + "', tedad= '" + SqlText(Trim(txttedad.Text)) + "', address= '" + SqlText(Trim(txtaddress.Text)) + "'where ID='" + SqlText(ComboBox2.SelectedValue) + "'") = False Then Exit Sub
                btnedit.Text = "ویرایش"
                btnedit.Image = My.Resources.edit16
                editMode = 0
                txtid.ReadOnly = False
                txtname.Text = ""
                    txtfamily.Text = ""
                    txtpedar.Text = ""
                    txtmelli.Text = ""
                    txttahsilat.Text = ""
                    txtshoghl.Text = ""
                    txttelefon.Text = ""
                    txtid.Text = ""
                    txtsen.Text = ""
                    txtemail.Text = ""
                    txttedad.Text = ""
                    txtaddress.Text = ""
                ' The grid reloads after the update so it shows the new values, then the ID box
                ' receives the next free ID, as in btnsave.
                DataGridView1.DataSource = GetData("select * from motakefin")
                btndelete.Enabled = True
                btnsave.Enabled = True
                Dim cn As New SqlCeConnection
                Dim cm As New SqlCeCommand
                cn.ConnectionString = "Data Source=" & Application.StartupPath & "\Data.sdf"
                Dim id As Integer
                cm.CommandText = "select max(ID) from motakefin"
                cn.Open()
                cm.Connection = cn
                If IsDBNull(cm.ExecuteScalar) Then
                    txtid.Text = "1"
                Else
                    id = CInt(cm.ExecuteScalar)
                    txtid.Text = CStr(id + 1)
                End If
                cn.Close()

            End If
            ' After a reload, row rw may no longer exist; the resulting exception is caught and
            ' the handler ends silently.
            DataGridView1.CurrentCell = DataGridView1(1, rw)
            DataGridView1.Rows(rw).Selected = True
        Catch ex As Exception

            Exit Sub

        End Try
    End Sub

    ''' <summary>
    ''' Empties every field and fills txtid with the next ID, using the same max(ID) + 1 rule as
    ''' frmmain_Load.
    ''' </summary>
    Private Sub btnclear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnclear.Click
        txtname.Text = ""
        txtfamily.Text = ""
        txtpedar.Text = ""
        txtmelli.Text = ""
        txttahsilat.Text = ""
        txtshoghl.Text = ""
        txttelefon.Text = ""
        txtid.Text = ""
        txtsen.Text = ""
        txtemail.Text = ""
        txttedad.Text = ""
        txtaddress.Text = ""
        Dim cn As New SqlCeConnection
            Dim cm As New SqlCeCommand
            cn.ConnectionString = "Data Source=" & Application.StartupPath & "\Data.sdf"
            Dim id As Integer
            cm.CommandText = "select max(ID) from motakefin"
            cn.Open()
            cm.Connection = cn
            If IsDBNull(cm.ExecuteScalar) Then
                txtid.Text = "1"
            Else
                id = CInt(cm.ExecuteScalar)
                txtid.Text = CStr(id + 1)
            End If
            cn.Close()
    End Sub

    ''' <summary>
    ''' Filters the grid by the column chosen in ComboBox1. The ID choice needs an exact match, and
    ''' every other choice matches any value that contains the text.
    ''' </summary>
    Private Sub btnsearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnsearch.Click
        Try
            TextBox1.Text = yk.ConvertCharArabicToPersian(TextBox1.Text)
            Dim S As String = TextBox1.Text

            ' Quotes are removed rather than doubled, so searching for O'Neil looks for ONeil.
            S = S.Replace("'", "")

            Dim str As String
            If ComboBox1.SelectedItem = "شماره ثبت" Then
                str = "ID = N'" + S + "'"
                ' When no branch matches the chosen item, the grid keeps its current rows.
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "نام" Then
                ' With an empty search text the pattern becomes '%%', which matches every non-null
                ' value in the column.
                str = "name Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "نام خانوادگی" Then
                str = "family Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "نام پدر" Then
                str = "pedar Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "کد ملی" Then
                str = "melli Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "تحصیلات" Then
                str = "tahsilat Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "شغل" Then
                str = "shoghl Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "تلفن" Then
                str = "telefon Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "شماره ثبت" Then
                str = "ID Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "سن" Then
                str = "sen Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "وضعیت تأهل" Then
                str = "tahol Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "ایمیل" Then
                str = "email Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "تعداد حضور" Then
                str = "tedad Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            ElseIf ComboBox1.SelectedItem = "آدرس" Then
                str = "address Like N'%" + S + "%'"
                DataGridView1.DataSource = GetData("SELECT  *  FROM    motakefin    WHERE  " + str)
            End If
        Catch ex As Exception
            Exit Sub
        End Try
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    ''' <summary>
    ''' Reloads the whole table, which also clears any search filter, and refreshes the suggested
    ''' next ID.
    ''' </summary>
    Private Sub btnup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnup.Click
        DataGridView1.DataSource = GetData("select * from motakefin")
            Dim cn As New SqlCeConnection
            Dim cm As New SqlCeCommand
            cn.ConnectionString = "Data Source=" & Application.StartupPath & "\Data.sdf"
            Dim id As Integer
            cm.CommandText = "select max(ID) from motakefin"
            cn.Open()
            cm.Connection = cn
            If IsDBNull(cm.ExecuteScalar) Then
                txtid.Text = "1"
            Else
                id = CInt(cm.ExecuteScalar)
                txtid.Text = CStr(id + 1)
            End If
            cn.Close()

        If DataGridView1.Rows.Count = 0 Then Exit Sub
        DataGridView1.CurrentRow.Selected = True
        DataGridView1.Sort(DataGridView1.Columns(0), ComponentModel.ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Saves the grid as an HTML table in a file the user picks: one header row, then one row per
    ''' grid row, using only visible columns.
    ''' </summary>
    Private Sub btnprint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnprint.Click
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim fd As New SaveFileDialog
        fd.Filter = "html files (*.html)|*.html"
        fd.FilterIndex = 2
        fd.RestoreDirectory = True
        If fd.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim s As String
            ' The page declares UTF-8 and sets right-to-left layout, and the StreamWriter below
            ' also writes UTF-8, so Persian text shows correctly.
            s = "<html><style>table {border-collapse: collapse;}table,tr, td {border: 1px solid black;}</style><meta charset=UTF-8><body dir=rtl><table width=100%>" & vbCrLf
            s &= vbTab & "<tr>" & vbCrLf
            For Each cl As DataGridViewColumn In DataGridView1.Columns
                If cl.Visible = True Then
                    ' Color.WhiteSmoke.Name yields the colour name "WhiteSmoke", which HTML
                    ' accepts as a bgcolor value.
                    s &= vbTab & vbTab & String.Format("<td bgcolor={0} align=center><b>&nbsp;{1}</b></td>", Color.WhiteSmoke.Name, cl.HeaderText) & vbCrLf
                End If
            Next
            s &= vbTab & "</tr>" & vbCrLf


            For Each rw As DataGridViewRow In DataGridView1.Rows
                s &= vbTab & "<tr>" & vbCrLf
                For Each cel As DataGridViewCell In rw.Cells
                    If cel.Visible = True Then
                        ' A cell whose value is Nothing or DBNull is formatted as empty text,
                        ' leaving only the &nbsp; in the cell.
                        s &= vbTab & vbTab & String.Format("<td bgcolor={0} align=center>&nbsp;{1}</td>", Color.White.Name, cel.Value) & vbCrLf
                    End If

                Next
                s &= vbTab & "</tr>" & vbCrLf
            Next
            s &= "</body></table></html>"
            ' fd.OpenFile opens the chosen file for writing, creating it or overwriting it.
            Dim sw As New StreamWriter(fd.OpenFile, System.Text.Encoding.UTF8)
            If Not sw Is Nothing Then
                sw.WriteLine(s)
                sw.Close()
            End If
            MessageBox.Show("با موفقیت ذخیره شد.", "پیام", _
                                                  MessageBoxButtons.OK, MessageBoxIcon.Information, _
                                                 MessageBoxDefaultButton.Button1, _
                                                MessageBoxOptions.RtlReading Or _
                                                MessageBoxOptions.RightAlign)
        End If
    End Sub

    ''' <summary>
    ''' Copies the current row into the boxes for viewing. Unlike btnedit it leaves editMode and
    ''' txtid.ReadOnly unchanged and does not disable any button.
    ''' </summary>
    Private Sub btndetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btndetail.Click
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        txtname.Text = DataGridView1.CurrentRow.Cells(1).Value.ToString()
        txtfamily.Text = DataGridView1.CurrentRow.Cells(2).Value.ToString()
        txtpedar.Text = DataGridView1.CurrentRow.Cells(3).Value.ToString()
        txtmelli.Text = DataGridView1.CurrentRow.Cells(4).Value.ToString()
        txttahsilat.Text = DataGridView1.CurrentRow.Cells(5).Value.ToString()
        txtshoghl.Text = DataGridView1.CurrentRow.Cells(6).Value.ToString()
        txttelefon.Text = DataGridView1.CurrentRow.Cells(7).Value.ToString()
        txtid.Text = DataGridView1.CurrentRow.Cells(0).Value.ToString()
        txtsen.Text = DataGridView1.CurrentRow.Cells(8).Value.ToString()
        ' SelectedItem is set by text, so the marital status stored in the row must equal one of
        ' the cbotahol items.
        cbotahol.SelectedItem = DataGridView1.CurrentRow.Cells(9).Value.ToString()
        txtemail.Text = DataGridView1.CurrentRow.Cells(11).Value.ToString()
        txttedad.Text = DataGridView1.CurrentRow.Cells(10).Value.ToString()
        txtaddress.Text = DataGridView1.CurrentRow.Cells(12).Value.ToString()

    End Sub


    Private Sub txtsen_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtsen.TextChanged

    End Sub

    ''' <summary>
    ''' Shows the time of day once a second. The first tick comes after the interval set on the
    ''' timer before Start, and every later tick after 999 ms.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Label9.Text = CStr(TimeOfDay)
        Timer1.Interval = 999
    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The string is passed to the shell, which opens it with the default handler for that
        ' address.
        System.Diagnostics.Process.Start("www.telneto.net")
    End Sub

    ''' <summary>
    ''' Sets the Persian headers and admin.chk's column choice after every load of the grid: Mono's
    ''' DataGridView makes its columns anew for each new data source, where .NET keeps the ones that
    ''' match, so setting them once in frmmain_Load is not enough there.
    ''' </summary>
    Private Sub DataGridView1_DataSourceChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles DataGridView1.DataSourceChanged
        ' GetData returns a table without columns when its query fails.
        If DataGridView1.Columns.Count = 0 Then Exit Sub
        Dim ii As Integer
        Dim chk As String
        ' Header positions follow the column order that select * returns from motakefin; the edit,
        ' detail and card handlers rely on the same indexes.
        DataGridView1.Columns.Item(0).HeaderText = "شماره ثبت"
        DataGridView1.Columns.Item(1).HeaderText = "نام"
        DataGridView1.Columns.Item(2).HeaderText = "نام خانوادگی"
        DataGridView1.Columns.Item(3).HeaderText = "نام پدر"
        DataGridView1.Columns.Item(4).HeaderText = "کد ملی"
        DataGridView1.Columns.Item(5).HeaderText = "تحصیلات"
        DataGridView1.Columns.Item(6).HeaderText = "شغل"
        DataGridView1.Columns.Item(7).HeaderText = "تلفن"
        DataGridView1.Columns.Item(8).HeaderText = "سن"
        DataGridView1.Columns.Item(9).HeaderText = "وضعیت تأهل"
        DataGridView1.Columns.Item(10).HeaderText = "تعداد حضور"
        DataGridView1.Columns.Item(11).HeaderText = "ایمیل"
        DataGridView1.Columns.Item(12).HeaderText = "آدرس"
        ' admin must have at least one row, since Rows(0) is read directly. Characters 1 to 13 of
        ' chk map to grid columns 0 to 12, and "1" shows a column.
        chk = CStr(GetData("select chk from admin").Rows(0)(0))
        For ii = 1 To 13
            ' Mid beyond the end of the string returns "", so a short chk hides the rest. For
            ' example "1100000000001" shows only columns 0, 1 and 12.
            If Mid(chk, ii, 1) = "1" Then
                DataGridView1.Columns(ii - 1).Visible = True
            Else
                DataGridView1.Columns(ii - 1).Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Prints the grid. It builds the same visible-column HTML as btnprint, writes it to rep.html
    ''' in the startup folder, and hands it to a WebBrowser whose DocumentCompleted event calls
    ''' PrintDocument.
    ''' </summary>
    Private Sub btnchap_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnchap.Click
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        Dim s As String
        s = "<html><style>table {border-collapse: collapse;}table,tr, td {border: 1px solid black;}</style><meta charset=UTF-8><body dir=rtl><table width=100%>" & vbCrLf
        s &= vbTab & "<tr border=1>" & vbCrLf
        For Each cl As DataGridViewColumn In DataGridView1.Columns
            If cl.Visible = True Then
                s &= vbTab & vbTab & String.Format("<td bgcolor={0}   align=center><b>&nbsp;{1}</b></td>", Color.WhiteSmoke.Name, cl.HeaderText) & vbCrLf
            End If
        Next
        s &= vbTab & "</tr>" & vbCrLf

        For Each rw As DataGridViewRow In DataGridView1.Rows
            s &= vbTab & "<tr border=1>" & vbCrLf
            For Each cel As DataGridViewCell In rw.Cells
                If cel.Visible = True Then
                    s &= vbTab & vbTab & String.Format("<td bgcolor={0}   align=center>&nbsp;{1}</td>", Color.White.Name, cel.Value) & vbCrLf
                End If

            Next
        Next
        s &= vbTab & "</tr>" & vbCrLf
        s &= "</body></table></html>"
        ' This StreamWriter uses its default UTF-8 encoding, in line with the page's meta charset;
        ' an existing rep.html is overwritten.
        Dim sw As New StreamWriter(Application.StartupPath + "\rep.html")
        If Not sw Is Nothing Then
            sw.WriteLine(s)
            sw.Close()
        End If
        Dim wb As New WebBrowser
        ' The print form is shown and maximized while the WebBrowser is given to it as parent,
        ' then hidden. Navigate returns before loading ends, so PrintDocument runs only once the
        ' page is loaded.
        print.Show()
        print.WindowState = FormWindowState.Maximized
        wb.Parent = print
        AddHandler wb.DocumentCompleted, AddressOf PrintDocument
        wb.Navigate(Application.StartupPath + "\rep.html")
        print.Hide()
    End Sub

    ''' <summary>
    ''' Copies the visible columns and rows into a new Excel workbook through COM interop, leaving
    ''' Excel visible to the user.
    ''' </summary>
    Private Sub btnexcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnexcel.Click
        If DataGridView1.Rows.Count = 0 Then
            Exit Sub
        End If
        ' The thread culture is switched to en-US during the interop calls and put back after the
        ' Try block, so it is restored on success and on error alike.
        Dim ci As System.Globalization.CultureInfo = System.Threading.Thread.CurrentThread.CurrentCulture
        Try
            System.Threading.Thread.CurrentThread.CurrentCulture = New System.Globalization.CultureInfo("en-US")
            If DataGridView1.Rows.Count > 0 Then
                Dim xlAPP As New Microsoft.Office.Interop.Excel.Application
                xlAPP.Visible = True
                Dim xlWkb As Microsoft.Office.Interop.Excel.Workbook = xlAPP.Workbooks.Add
                Dim xlSht As Microsoft.Office.Interop.Excel.Worksheet = CType(xlWkb.ActiveSheet, Microsoft.Office.Interop.Excel.Worksheet)
                Dim sheetColumn, gridRow As Integer
                sheetColumn = 0
                gridRow = 0
                For Each clh As DataGridViewColumn In DataGridView1.Columns
                    If clh.Visible = True Then
                        sheetColumn += 1
                        ' Row 1 holds the headers, and grid row n goes to sheet row n + 1.
                        ' sheetColumn counts only visible columns, so sheet columns stay
                        ' contiguous: with grid columns 0, 2 and 5 visible, they land in A, B and C.
                        xlSht.Cells(1, sheetColumn) = clh.HeaderText
                        xlSht.Cells(1, sheetColumn).font.bold = True
                    End If
                Next
                For Each row As DataGridViewRow In DataGridView1.Rows
                    gridRow += 1
                    sheetColumn = 0
                    For Each cel As DataGridViewCell In row.Cells
                        If cel.Visible = True Then
                            sheetColumn += 1
                            xlSht.Cells(gridRow + 1, sheetColumn) = cel.Value
                        End If
                    Next
                Next
                ' Column widths are fitted once, after all values are written.
                xlSht.Columns.AutoFit()
            End If
        Catch ex As Exception
            ' Any failure is reported with this message, including Excel being unavailable; cells
            ' already written stay in the open workbook.
            MessageBox.Show("اشکال در اتصال به نرم افزار اکسل!", "خطا", _
                                  MessageBoxButtons.OK, MessageBoxIcon.Error, _
                                 MessageBoxDefaultButton.Button1, _
                                MessageBoxOptions.RtlReading Or _
                                MessageBoxOptions.RightAlign)
        End Try
        System.Threading.Thread.CurrentThread.CurrentCulture = ci
    End Sub

    ''' <summary>
    ''' Only keys with codes 48 to 57 (the digits 0 to 9) and backspace (8) reach the box; every
    ''' other typed character is discarded by setting Handled.
    ''' </summary>
    Private Sub txtid_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtid.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
            If Asc(e.KeyChar) = 8 Then
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub txtsen_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtsen.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
            If Asc(e.KeyChar) = 8 Then
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub txtmelli_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtmelli.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
            If Asc(e.KeyChar) = 8 Then
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub txttelefon_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttelefon.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
            ' The phone box additionally accepts space (32) and hyphen (45), so a number such as
            ' "021 555-1234" can be typed.
            If Asc(e.KeyChar) = 8 Or Asc(e.KeyChar) = 32 Or Asc(e.KeyChar) = 45 Then
                e.Handled = False
            End If
        End If
    End Sub

    Private Sub txttedad_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txttedad.KeyPress
        If Asc(e.KeyChar) < 48 Or Asc(e.KeyChar) > 57 Then
            e.Handled = True
            If Asc(e.KeyChar) = 8 Then
                e.Handled = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Clicking any cell selects its whole row, which btndelete checks through Rows(i).Selected.
    ''' </summary>
    Private Sub DataGridView1_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellClick
        Try
            If DataGridView1.Rows.Count = 0 Then
                Exit Sub
            End If
            ' Any exception while selecting the row is ignored.
            DataGridView1.CurrentRow.Selected = True
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btntanzim_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btntanzim.Click
        ' Shows frmtanzim.
        frmtanzim.Show()
    End Sub

    ''' <summary>
    ''' Prints an identity card for the current row. It writes chapkart.html with Label17's text as
    ''' the title line and the row's ID, full name, father's name, education and age, then loads the
    ''' page into a hidden WebBrowser for PrintDocument.
    ''' </summary>
    Private Sub btnkart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnkart.Click
        If DataGridView1.Rows.Count = 0 Then Exit Sub
        Dim path As String = Application.StartupPath & "\chapkart.html"
        Dim varFile As New StreamWriter(path)
        varFile.WriteLine("<html><meta charset=UTF-8><title>چاپ کارت ثبت نام اعتکاف</title>")
        varFile.WriteLine("<style>th, td {padding:5px;text-align:right;border:1 dotted gray;}</style><body dir=rtl><div><table align=center width=350px border=1 cellspacing=0>")
        ' This WriteLine overload treats its first argument as a format string, so {0} is replaced
        ' by the second argument.
        varFile.WriteLine("<tr><td colspan =2 ><center><font size=5> {0}", Label17.Text)
        varFile.WriteLine("</font></center></td></tr>")
        varFile.WriteLine("<tr><td colspan=2><center><b>کارت شناسایی معتکف</b></center>")
        varFile.WriteLine("</td></tr>")
        varFile.WriteLine("<tr><td rowspan=1>شماره عضویت: {0}", DataGridView1.CurrentRow.Cells(0).Value)
        varFile.WriteLine("</td>")
        ' Columns 1 and 2 are joined with a space to make the full name; a DBNull in either one
        ' becomes empty text.
        varFile.WriteLine("<td rowspan=1>نام و نام خانوادگی: {0}", DataGridView1.CurrentRow.Cells(1).Value & " " & DataGridView1.CurrentRow.Cells(2).Value)
        varFile.WriteLine("</td></tr>")
        varFile.WriteLine("<tr><td rowspan=1>نام پدر: {0}", DataGridView1.CurrentRow.Cells(3).Value)
        varFile.WriteLine("</td>")
        varFile.WriteLine("<td rowspan=1>تحصیلات: {0}", DataGridView1.CurrentRow.Cells(5).Value)
        varFile.WriteLine("</td></tr>")
        varFile.WriteLine("<tr><td rowspan=1>سن: {0}", DataGridView1.CurrentRow.Cells(8).Value)
        varFile.WriteLine("</td>")
        varFile.WriteLine("<td rowspan=1>امضا:")
        varFile.WriteLine("</td></tr>")
        varFile.WriteLine("</table></div></body></html>")


        varFile.Close()
        Dim wb As New WebBrowser
        print.Show()
        print.WindowState = FormWindowState.Maximized
        wb.Parent = print
        ' The browser is sized to 400 by 300 pixels, which is larger than the 350 px wide card
        ' table.
        wb.Height = 300
        wb.Width = 400

        AddHandler wb.DocumentCompleted, AddressOf PrintDocument

        ' As in btnchap, the print form is hidden again straight after Navigate, and PrintDocument
        ' runs once the page has loaded.
        wb.Navigate(Application.StartupPath & "\chapkart.html")
        print.Hide()
    End Sub
End Class
