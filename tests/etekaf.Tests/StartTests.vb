''' <summary>
''' Runs the program's real start through My.MyProject.Application.Run and drives the forms from a
''' timer tick on the same message loop, since Run blocks until the login form closes; failures
''' caught in the tick are rethrown once Run returns.
''' </summary>
Public Class StartTests

    ''' <summary>
    ''' The program's own start: the login form is the main form, a wrong password warns and stays, the
    ''' right one opens frmmain, closing frmmain brings the login form back and closing that ends the run.
    ''' </summary>
    <Fact>
    Public Sub Login_opens_main_form_and_closing_it_returns_to_login()
        UI.Run(Sub(ui)
                   Dim login As etekaf.frmlogin = Nothing
                   Dim failure As Exception = Nothing
                   Dim script As New Timer With {.Interval = 200}
                   AddHandler script.Tick,
                       Sub()
                           ' The timer is stopped first, so the script runs only once.
                           script.Stop()
                           Try
                               ' The first open form must be the login form.
                               login = Assert.IsType(Of etekaf.frmlogin)(Application.OpenForms(0))
                               Assert.True(login.Visible)
                               login.txtramz.Text = "wrong"
                               login.btnenter.PerformClick()
                               Assert.Equal({"رمز وارد شده اشتباه است!"}, ui.Messages)
                               Assert.False(Application.OpenForms.OfType(Of etekaf.frmmain).Any())

                               login.txtramz.Text = "admin"
                               login.btnenter.PerformClick()
                               Dim main = Application.OpenForms.OfType(Of etekaf.frmmain).Single()
                               Assert.True(main.Visible)
                               Assert.False(login.Visible)
                               ' frmmain starts with 13 grid columns and 13 search choices
                               ' defaulting to the surname, and it offers the two marital states
                               ' with single chosen.
                               Assert.Equal(13, main.DataGridView1.Columns.Count)
                               Assert.Equal(13, main.ComboBox1.Items.Count)
                               Assert.Equal("نام خانوادگی", main.ComboBox1.SelectedItem)
                               Assert.Equal({"مجرد", "متأهل"}, main.cbotahol.Items.Cast(Of String))
                               Assert.Equal("مجرد", main.cbotahol.SelectedItem)

                               main.Close()
                               Assert.True(login.Visible)
                           Catch ex As Exception
                               ' An exception thrown inside the message loop would not reach the
                               ' test directly, so it is kept and thrown after Run.
                               failure = ex
                           End Try
                           ' The login form is closed in every case, which ends Run, so a failed
                           ' assertion cannot leave the test hanging.
                           login.Close()
                       End Sub
                   script.Start()
                   etekaf.My.MyProject.Application.Run(New String() {})
                   If failure IsNot Nothing Then Throw failure
                   Assert.True(login.IsDisposed)
               End Sub)
    End Sub

End Class
