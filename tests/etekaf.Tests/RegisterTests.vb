Imports System.Reflection

Public Class RegisterTests

    <Fact>
    Public Sub Load_shows_register_sorted_with_Persian_headers_date_clock_and_mosque()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   ' Numbers are registered out of order, and the form is closed and opened again
                   ' so the grid is loaded fresh from the database.
                   UI.Register(main, "5", "a")
                   UI.Register(main, "2", "b")
                   main.Close()
                   main = UI.Main()
                   ' The reloaded grid lists rows by ascending number: 2 before 5.
                   Assert.Equal({2, 5}, main.DataGridView1.Rows.Cast(Of DataGridViewRow).Select(Function(row) CInt(row.Cells(0).Value)))
                   Assert.Equal({"شماره ثبت", "نام", "نام خانوادگی", "نام پدر", "کد ملی", "تحصیلات", "شغل", "تلفن", "سن", "وضعیت تأهل", "تعداد حضور", "ایمیل", "آدرس"},
                                main.DataGridView1.Columns.Cast(Of DataGridViewColumn).Select(Function(column) column.HeaderText))
                   Assert.True(main.DataGridView1.Columns.Cast(Of DataGridViewColumn).All(Function(column) column.Visible))
                   ' The proposed number is the highest stored one plus one: 5 + 1 = 6.
                   Assert.Equal("6", main.txtid.Text)
                   Assert.Equal(etekaf.persian.PersianDateString(Today), main.Label8.Text)
                   Assert.Equal("مسجد جامع", main.Label17.Text)
                   ' Label9 starts empty, so messages are pumped for up to three seconds until its
                   ' clock text appears.
                   Dim until = Now.AddSeconds(3)
                   While main.Label9.Text = "" AndAlso Now < until
                       Application.DoEvents()
                   End While
                   Assert.Equal(CStr(TimeOfDay), main.Label9.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_registers_with_Persian_letters_and_proposes_next_number()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   ' On an empty register the proposed number is 1.
                   Assert.Equal("1", main.txtid.Text)
                   ' Name and surname are typed with Arabic yeh and kaf; they are stored with the
                   ' Persian letters, and the marital status defaults to single (مجرد).
                   UI.Register(main, "7", "علي", "كريمي")
                   Dim row = Assert.Single(UI.Rows())
                   Assert.Equal(7, CInt(row("ID")))
                   Assert.Equal("علی", row("name"))
                   Assert.Equal("کریمی", row("family"))
                   Assert.Equal("مجرد", row("tahol"))
                   Assert.Equal("", main.txtname.Text)
                   ' After the save the form is cleared and proposes 7 + 1 = 8.
                   Assert.Equal("8", main.txtid.Text)
                   Assert.Equal(1, main.DataGridView1.Rows.Count)
                   Assert.Empty(ui.Messages)
                   ' The save must not leave the database held once it returns.
                   Assert.False(UI.DatabaseHeld())
               End Sub)
    End Sub

    <Fact>
    Public Sub Save_needs_number_and_name_and_refuses_a_used_number()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   ' A missing number and a missing name each get the same warning, and nothing is
                   ' written for either.
                   UI.Register(main, "", "a")
                   UI.Register(main, "1", "")
                   Assert.Empty(UI.Rows())
                   Assert.Equal({"اطلاعات وارد شده کافی نیست!", "اطلاعات وارد شده کافی نیست!"}, ui.Messages)

                   UI.Register(main, "1", "a")
                   ' Reusing number 1 keeps the stored row a, warns that the number is taken, and
                   ' leaves the typed entries in the fields for correction.
                   UI.Register(main, "1", "b", "c")
                   Assert.Equal("a", Assert.Single(UI.Rows())("name"))
                   Assert.Equal("شماره ثبت وارد شده تکراری است!", ui.Messages.Last())
                   Assert.Equal({"1", "b", "c"}, {main.txtid.Text, main.txtname.Text, main.txtfamily.Text})
               End Sub)
    End Sub

    <Fact>
    Public Sub Edit_copies_the_row_then_writes_it_back()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   UI.Register(main, "1", "a")
                   UI.Register(main, "2", "b", "f")
                   UI.SelectRow(main, 2)
                   ' The first click copies the selected row into the fields and enters edit mode:
                   ' the number is locked, and save and delete are switched off.
                   main.btnedit.PerformClick()
                   Assert.Equal({"2", "b", "f"}, {main.txtid.Text, main.txtname.Text, main.txtfamily.Text})
                   Assert.True(main.txtid.ReadOnly)
                   Assert.False(main.btnsave.Enabled Or main.btndelete.Enabled)

                   main.txtname.Text = "c"
                   main.cbotahol.SelectedItem = "متأهل"
                   ' The second click writes the changed name and marital status back to the same
                   ' row, leaves edit mode and proposes 2 + 1 = 3.
                   main.btnedit.PerformClick()
                   Dim rows = UI.Rows()
                   Assert.Equal({"a", "c"}, rows.Select(Function(row) CStr(row("name"))))
                   Assert.Equal("متأهل", rows(1)("tahol"))
                   Assert.False(main.txtid.ReadOnly)
                   Assert.True(main.btnsave.Enabled And main.btndelete.Enabled)
                   Assert.Equal("3", main.txtid.Text)
                   Assert.False(UI.DatabaseHeld())
               End Sub)
    End Sub

    <Fact>
    Public Sub Delete_removes_every_selected_row_after_yes_and_none_after_no()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   For id = 1 To 3
                       UI.Register(main, CStr(id), "n" & id)
                   Next
                   UI.SelectRow(main, 1)
                   ' Answering No to the confirmation deletes nothing.
                   ui.Answers.Enqueue(DialogResult.No)
                   main.btndelete.PerformClick()
                   Assert.Equal(3, UI.Rows().Length)

                   UI.SelectRow(main, 1)
                   ' Number 1 and the third grid row, number 3, are both selected; after Yes only
                   ' number 2 remains, so the next proposal is 2 + 1 = 3.
                   main.DataGridView1.Rows(2).Selected = True
                   ui.Answers.Enqueue(DialogResult.Yes)
                   main.btndelete.PerformClick()
                   Assert.Equal(2, CInt(Assert.Single(UI.Rows())("ID")))
                   Assert.Equal(1, main.DataGridView1.Rows.Count)
                   Assert.Equal("3", main.txtid.Text)
                   ' Two messages are recorded across both delete clicks, the refused one
                   ' included.
                   Assert.Equal(2, ui.Messages.Count)
                   Assert.False(UI.DatabaseHeld())
               End Sub)
    End Sub

    <Fact>
    Public Sub Clear_empties_the_fields_and_proposes_next_number()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   UI.Register(main, "4", "a")
                   ' Clear discards the typed 9: the proposal comes from the stored maximum, 4 + 1
                   ' = 5.
                   main.txtid.Text = "9"
                   main.txtname.Text = "x"
                   main.txtaddress.Text = "y"
                   main.btnclear.PerformClick()
                   Assert.Equal({"5", "", ""}, {main.txtid.Text, main.txtname.Text, main.txtaddress.Text})
                   Assert.False(UI.DatabaseHeld())
               End Sub)
    End Sub

    <Fact>
    Public Sub Search_finds_a_substring_with_Persian_letters_and_refresh_brings_all_back()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   UI.Register(main, "1", "a", "کریمی")
                   UI.Register(main, "2", "b", "رضایی")
                   ' The search column is chosen by its Persian header, here the surname.
                   main.ComboBox1.SelectedItem = "نام خانوادگی"
                   ' The Arabic kaf and yeh in the query are rewritten to Persian in the box
                   ' itself, and the match is a substring: کری finds کریمی but not رضایی.
                   main.TextBox1.Text = "كري"
                   main.btnsearch.PerformClick()
                   Assert.Equal("کری", main.TextBox1.Text)
                   Assert.Equal(1, CInt(Assert.Single(main.DataGridView1.Rows.Cast(Of DataGridViewRow)).Cells(0).Value))

                   ' The number box is emptied so the refresh is seen to propose the next number
                   ' again, 2 + 1 = 3.
                   main.txtid.Text = ""
                   main.btnup.PerformClick()
                   Assert.Equal(2, main.DataGridView1.Rows.Count)
                   Assert.Equal("3", main.txtid.Text)
                   Assert.False(UI.DatabaseHeld())
               End Sub)
    End Sub

    <Fact>
    Public Sub Search_matches_the_number_exactly()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   For Each id In {"1", "10", "21"}
                       UI.Register(main, id, "n")
                   Next
                   main.ComboBox1.SelectedItem = "شماره ثبت"
                   ' The number column matches exactly; a substring search for 1 would also find
                   ' 10 and 21.
                   main.TextBox1.Text = "1"
                   main.btnsearch.PerformClick()
                   Assert.Equal(1, CInt(Assert.Single(main.DataGridView1.Rows.Cast(Of DataGridViewRow)).Cells(0).Value))
               End Sub)
    End Sub

    <Fact>
    Public Sub Detail_copies_every_cell_of_the_current_row_into_its_field()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   Dim fields = {main.txtid, main.txtname, main.txtfamily, main.txtpedar, main.txtmelli, main.txttahsilat, main.txtshoghl, main.txttelefon, main.txtsen, main.txttedad, main.txtemail, main.txtaddress}
                   ' The values include leading zeros and a hyphen, which must come back unchanged
                   ' as text.
                   Dim values = {"3", "name", "family", "pedar", "0012", "tahsilat", "shoghl", "021-55", "30", "4", "a@b.ir", "address"}
                   For i = 0 To fields.Length - 1
                       fields(i).Text = values(i)
                   Next
                   main.cbotahol.SelectedItem = "متأهل"
                   main.btnsave.PerformClick()
                   ' A second participant is saved after number 3, so detail has to read the
                   ' selected row rather than the last one saved.
                   UI.Register(main, "4", "other")
                   UI.SelectRow(main, 3)
                   main.btndetail.PerformClick()
                   Assert.Equal(values, fields.Select(Function(box) box.Text))
                   Assert.Equal("متأهل", main.cbotahol.SelectedItem)
               End Sub)
    End Sub

    <Fact>
    Public Sub Number_boxes_take_digits_and_Backspace_and_the_phone_also_space_and_hyphen()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   For Each box In {main.txtid, main.txtsen, main.txtmelli, main.txttedad}
                       ' The keys go in this order: 7, Backspace, a, space, hyphen; number boxes
                       ' take only the first two.
                       Assert.Equal({False, False, True, True, True}, ("7" & ChrW(8) & "a -").Select(Function(key) Refused(box, key)))
                   Next
                   ' The phone box also takes space and hyphen, refusing only the letter.
                   Assert.Equal({False, False, True, False, False}, ("7" & ChrW(8) & "a -").Select(Function(key) Refused(main.txttelefon, key)))
               End Sub)
    End Sub

    ''' <summary>Sends a typed key to the box as the keyboard does; true when the box refuses it.</summary>
    Private Shared Function Refused(ByVal box As TextBox, ByVal key As Char) As Boolean
        Dim e As New KeyPressEventArgs(key)
        ' OnKeyPress is protected on Control, so it is reached by reflection; it raises KeyPress
        ' to the box's handlers, which refuse a key by setting Handled.
        GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {e})
        Return e.Handled
    End Function

End Class
