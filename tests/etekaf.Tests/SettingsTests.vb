Imports System.IO

Public Class SettingsTests

    ''' <summary>frmtanzim opened from frmmain's settings button, as the program opens it.</summary>
    Private Shared Function OpenSettings(ByVal main As etekaf.frmmain) As etekaf.frmtanzim
        ' Settings open through frmmain's button, and the new form is then found among the open
        ' forms, where exactly one must exist.
        main.btntanzim.PerformClick()
        Return Application.OpenForms.OfType(Of etekaf.frmtanzim).Single()
    End Function

    ''' <summary>The indexes of frmmain's hidden grid columns.</summary>
    Private Shared Function HiddenColumns(ByVal main As etekaf.frmmain) As IEnumerable(Of Integer)
        ' Hidden columns are reported by grid index, so 2 is the surname column and 11 the email
        ' column.
        Return main.DataGridView1.Columns.Cast(Of DataGridViewColumn).Where(Function(column) Not column.Visible).Select(Function(column) column.Index)
    End Function

    <Fact>
    Public Sub Settings_save_the_mosque_and_columns_and_apply_them_to_the_register()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   Dim settings = OpenSettings(main)
                   ' Fresh settings show the default mosque name, with the column boxes ticked.
                   Assert.Equal("مسجد جامع", settings.txtname.Text)
                   Assert.True(settings.chkname.Checked And settings.chkaddress.Checked)
                   settings.txtname.Text = "مسجد امام"
                   settings.chkfamily.Checked = False
                   settings.chkemail.Checked = False
                   settings.btnsave.PerformClick()
                   Assert.Equal({"تنظیمات با موفقیت ذخیره شد."}, ui.Messages)
                   ' The chk setting holds one character per grid column, 13 in all: the number
                   ' column, which has no box, is 1, and the twelve boxes follow, so unticking
                   ' surname and email puts 0 at positions 2 and 11.
                   Assert.Equal("1101111111101", UI.Admin()("chk"))
                   ' The new name and hidden columns reach the open register at once, and a
                   ' refresh with btnup keeps both them and the Persian headers.
                   Assert.Equal("مسجد امام", main.Label17.Text)
                   Dim hidden = {2, 11}
                   Assert.Equal(hidden, HiddenColumns(main))
                   main.btnup.PerformClick()
                   Assert.Equal(hidden, HiddenColumns(main))
                   Assert.Equal("نام پدر", main.DataGridView1.Columns(3).HeaderText)

                   settings.Close()
                   main.Close()
                   ' Reopening frmmain reads the stored settings back, and the reopened settings
                   ' form ticks its boxes from the same string.
                   main = UI.Main()
                   Assert.Equal("مسجد امام", main.Label17.Text)
                   Assert.Equal(hidden, HiddenColumns(main))
                   settings = OpenSettings(main)
                   ' The boxes are listed in grid-column order 1 to 12; only surname and email are
                   ' off.
                   Assert.Equal({True, False, True, True, True, True, True, True, True, True, False, True},
                                {settings.chkname, settings.chkfamily, settings.chkpedar, settings.chkmelli, settings.chktahsilat, settings.chkshoghl,
                                 settings.chktelefon, settings.chksen, settings.chktahol, settings.chktedad, settings.chkemail, settings.chkaddress}.Select(Function(box) box.Checked))

                   ' With frmmain closed the columns can't be applied: that failure is reported, not dropped.
                   main.Close()
                   settings.btnsave.PerformClick()
                   Assert.Equal(2, ui.Messages.Count)
                   Assert.NotEqual(ui.Messages(0), ui.Messages(1))
               End Sub)
    End Sub

    <Fact>
    Public Sub Password_changes_when_the_current_one_is_right_and_both_entries_match()
        UI.Run(Sub(ui)
                   Dim settings = OpenSettings(UI.Main())
                   ' The stored password starts as admin; the new one contains a quote and must be
                   ' saved exactly as typed.
                   settings.txtramz.Text = "admin"
                   settings.txtnramz1.Text = "new'1"
                   settings.txtnramz2.Text = "new'1"
                   settings.btnramz.PerformClick()
                   Assert.Equal({"رمز با موفقیت تغییر داده شد."}, ui.Messages)
                   Assert.Equal("new'1", UI.Admin()("password"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Password_stays_after_a_wrong_current_one_or_different_entries()
        UI.Run(Sub(ui)
                   Dim settings = OpenSettings(UI.Main())
                   settings.txtramz.Text = "wrong"
                   settings.txtnramz1.Text = "x"
                   settings.txtnramz2.Text = "x"
                   settings.btnramz.PerformClick()
                   ' The current password is checked first; once it is right, differing entries
                   ' give the second warning, and neither attempt changes the stored admin.
                   settings.txtramz.Text = "admin"
                   settings.txtnramz2.Text = "y"
                   settings.btnramz.PerformClick()
                   Assert.Equal({"رمز فعلی اشتباه وارد شده است!", "رمز جدید و تکرار آن با هم برابر نیست!"}, ui.Messages)
                   Assert.Equal("admin", UI.Admin()("password"))
               End Sub)
    End Sub

    <Fact>
    Public Sub Backup_copies_the_database_to_the_dated_file_in_backup()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   UI.Register(main, "1", "a")
                   ' The backup name is Data followed by the hyphenated Persian date from
                   ' MiladiToShamsi; any leftover file is deleted first so the byte comparison
                   ' proves a fresh copy.
                   Dim expected = Path.Combine(UI.Folder, "backup", "Data" & etekaf.connection_codes.MiladiToShamsi(Today) & ".sdf")
                   File.Delete(expected)
                   ui.Answers.Enqueue("")
                   OpenSettings(main).btnposhtiban.PerformClick()
                   ' The single file name offered to the user is that dated name.
                   Assert.Equal("Data" & etekaf.connection_codes.MiladiToShamsi(Today) & ".sdf", Assert.Single(ui.Files))
                   Assert.Equal(File.ReadAllBytes(Path.Combine(UI.Folder, "Data.sdf")), File.ReadAllBytes(expected))
                   Assert.Equal({"پشتیبان گیری با موفقیت انجام شد"}, ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub Restore_copies_the_backup_over_the_database_and_refreshes_the_register()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   UI.Register(main, "1", "a")
                   UI.Register(main, "2", "b")
                   Dim backup = Path.GetTempFileName()
                   ' The database is copied while it still has both rows; deleting number 2
                   ' afterwards leaves one row for the restore to replace.
                   File.Copy(Path.Combine(UI.Folder, "Data.sdf"), backup, True)
                   UI.SelectRow(main, 2)
                   ui.Answers.Enqueue(DialogResult.Yes)
                   main.btndelete.PerformClick()
                   Dim settings = OpenSettings(main)
                   ' Restoring copies over this file, so the program must not hold it open at this
                   ' point.
                   Assert.False(UI.DatabaseHeld())

                   ' Answering No at the confirmation leaves the database untouched.
                   ui.Answers.Enqueue(DialogResult.No)
                   settings.btnbazgardani.PerformClick()
                   Assert.Equal(1, UI.Rows().Length)

                   ui.Answers.Enqueue(DialogResult.Yes)
                   ' After Yes the backup path is supplied; the restore brings both rows back,
                   ' reloads the grid and proposes 2 + 1 = 3.
                   ui.Answers.Enqueue(backup)
                   settings.btnbazgardani.PerformClick()
                   File.Delete(backup)
                   Assert.Equal("بازگردانی از فایل پشتیبان با موفقیت انجام شد", ui.Messages.Last())
                   Assert.Equal(2, UI.Rows().Length)
                   Assert.Equal(2, main.DataGridView1.Rows.Count)
                   Assert.Equal("3", main.txtid.Text)
                   Assert.False(UI.DatabaseHeld())
               End Sub)
    End Sub

    <Fact>
    Public Sub Return_closes_settings_and_shows_the_register()
        UI.Run(Sub(ui)
                   Dim main = UI.Main()
                   Dim settings = OpenSettings(main)
                   main.Hide()
                   ' Return disposes the settings form and shows the hidden register again.
                   settings.btnreturn.PerformClick()
                   Assert.True(settings.IsDisposed)
                   Assert.True(main.Visible)
               End Sub)
    End Sub

End Class
