Imports System.IO

''' <summary>
''' The one set of dataset-independent fields here is filled before the first registration only,
''' since a save clears the form; that is why the card test finds the father's name, education and
''' age on participant 1 and not on participant 2.
''' </summary>
Public Class ExportTests

    ''' <summary>Registers two participants, the first with every field that the card prints.</summary>
    Private Shared Function Registered() As etekaf.frmmain
        Dim main = UI.Main()
        main.txtpedar.Text = "حسن"
        main.txttahsilat.Text = "دیپلم"
        main.txtsen.Text = "27"
        UI.Register(main, "1", "علی", "کریمی")
        UI.Register(main, "2", "رضا", "رضایی")
        Return main
    End Function

    <Fact>
    Public Sub Html_writes_the_visible_columns_and_rows_as_UTF8()
        UI.Run(Sub(ui)
                   Dim main = Registered()
                   ' Column 2 is the surname column (header نام خانوادگی), so hiding it must drop
                   ' both that header and the surname رضایی from the exported page.
                   main.DataGridView1.Columns(2).Visible = False
                   Dim file = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".html")
                   ' The file path is queued before the click so the export saves there; the test
                   ' then reads that same file as UTF-8 and deletes it.
                   ui.Answers.Enqueue(file)
                   main.btnprint.PerformClick()
                   Dim html = IO.File.ReadAllText(file, Text.Encoding.UTF8)
                   IO.File.Delete(file)
                   ' Exactly one message is expected, the save notice, so any extra warning or
                   ' error fails the test.
                   Assert.Equal({"با موفقیت ذخیره شد."}, ui.Messages)
                   Assert.Contains("<meta charset=UTF-8>", html)
                   Assert.Contains("<b>&nbsp;شماره ثبت</b>", html)
                   Assert.Contains("&nbsp;رضا</td>", html)
                   Assert.DoesNotContain("نام خانوادگی", html)
                   Assert.DoesNotContain("رضایی", html)
               End Sub)
    End Sub

    ''' <summary>Mono's WebBrowser loads no page, so the preview never opens here: the page it would print is checked.</summary>
    <Fact>
    Public Sub Print_writes_rep_html_and_loads_it_on_the_print_form()
        UI.Run(Sub(ui)
                   Dim main = Registered()
                   main.btnchap.PerformClick()
                   ' The page is checked for a header, a name from row 1, a surname from row 2 and
                   ' participant 1's age, so every column and both rows must reach it.
                   Dim html = File.ReadAllText(Path.Combine(UI.Folder, "rep.html"))
                   For Each part In {"&nbsp;شماره ثبت", "&nbsp;علی</td>", "&nbsp;رضایی</td>", "&nbsp;27</td>"}
                       Assert.Contains(part, html)
                   Next
                   Dim print = etekaf.My.MyProject.Forms.print
                   Assert.False(print.Visible)
                   Assert.IsType(Of WebBrowser)(Assert.Single(print.Controls.Cast(Of Control)))
               End Sub)
    End Sub

    <Fact>
    Public Sub Card_prints_the_current_participant()
        UI.Run(Sub(ui)
                   Dim main = Registered()
                   ' Participant number 1 is made current, so the card shows علی کریمی together
                   ' with the father's name, education and age that Registered set for that
                   ' participant only.
                   UI.SelectRow(main, 1)
                   main.btnkart.PerformClick()
                   Dim html = File.ReadAllText(Path.Combine(UI.Folder, "chapkart.html"))
                   For Each part In {"<font size=5> مسجد جامع", "شماره عضویت: 1", "نام و نام خانوادگی: علی کریمی", "نام پدر: حسن", "تحصیلات: دیپلم", "سن: 27"}
                       Assert.Contains(part, html)
                   Next
               End Sub)
    End Sub

    ''' <summary>The Excel stand-in writes each cell it is given as "row, column, value".</summary>
    <Fact>
    Public Sub Excel_gets_the_visible_headers_and_cells()
        UI.Run(Sub(ui)
                   Dim main = Registered()
                   For Each column As DataGridViewColumn In main.DataGridView1.Columns
                       column.Visible = column.Index < 3
                   Next
                   Dim output As New StringWriter
                   Dim console = System.Console.Out
                   ' The sheet reports every cell it receives on the console, so output is
                   ' captured here; the Finally puts the real writer back even if the click
                   ' throws.
                   System.Console.SetOut(output)
                   Try
                       main.btnexcel.PerformClick()
                   Finally
                       System.Console.SetOut(console)
                   End Try
                   ' Sheet row 1 holds the headers and grid row 0 lands in sheet row 2; sheet
                   ' columns are numbered from 1 over the three visible columns only, so column 3
                   ' is the surname.
                   Assert.Equal({"1	1	شماره ثبت", "1	2	نام", "1	3	نام خانوادگی",
                                 "2	1	1", "2	2	علی", "2	3	کریمی",
                                 "3	1	2", "3	2	رضا", "3	3	رضایی"},
                                output.ToString().Split({Environment.NewLine}, StringSplitOptions.RemoveEmptyEntries))
                   ' The Excel export shows no message.
                   Assert.Empty(ui.Messages)
               End Sub)
    End Sub

End Class
