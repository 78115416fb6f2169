Imports System.IO
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs a test as the program runs: on a thread of its own (the program's default form instances belong
''' to a thread), beside a fresh copy of the shipped Data.sdf, with a Timer that answers the program's
''' message boxes and file dialogs as a user would. Mono shows both as managed forms.
''' </summary>
Friend Class UI
    Friend Shared ReadOnly Folder As String = Application.StartupPath

    ''' <summary>The message of each message box shown, in order.</summary>
    Friend ReadOnly Messages As New List(Of String)
    ''' <summary>Answers in turn: a DialogResult for a message box (OK when none is queued), a file name for a file dialog ("" keeps the name it proposes).</summary>
    Friend ReadOnly Answers As New Queue(Of Object)
    ''' <summary>The full name that each file dialog was answered with.</summary>
    Friend ReadOnly Files As New List(Of String)
    Private WithEvents _timer As New System.Windows.Forms.Timer With {.Interval = 20}

    Friend Shared Sub Run(ByVal body As Action(Of UI))
        File.Copy(Path.Combine(Folder, "shipped", "Data.sdf"), Path.Combine(Folder, "Data.sdf"), True)
        ' Mono's file dialogs fall back to the Desktop folder when the folder they remember is gone, and refuse every name where that is missing.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Folder)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim thread As New Thread(Sub()
                                     Dim ui As New UI
                                     ui._timer.Start()
                                     Try
                                         body(ui)
                                     Catch ex As Exception
                                         failure = ExceptionDispatchInfo.Capture(ex)
                                     Finally
                                         ui._timer.Stop()
                                         For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
                                             form.Dispose()
                                         Next
                                     End Try
                                 End Sub)
        thread.SetApartmentState(ApartmentState.STA)
        thread.Start()
        thread.Join()
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Private Sub Answer(ByVal sender As Object, ByVal e As EventArgs) Handles _timer.Tick
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not form.Visible Then Continue For
            Dim kind As String = form.GetType().Name
            If kind = "MessageBoxForm" Then
                Messages.Add(CStr(form.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)))
                form.DialogResult = If(Answers.Count > 0 AndAlso TypeOf Answers.Peek() Is DialogResult, CType(Answers.Dequeue(), DialogResult), DialogResult.OK)
            ElseIf kind = "DialogForm" Then
                Dim nameBox As ComboBox = Descendants(form).OfType(Of ComboBox).First(Function(box) box.DropDownStyle = ComboBoxStyle.DropDown)
                Dim name As String = CStr(Answers.Dequeue())
                If name <> "" Then nameBox.Text = name
                Files.Add(nameBox.Text)
                form.AcceptButton.PerformClick()
            End If
        Next
    End Sub

    Private Shared Function Descendants(ByVal parent As Control) As IEnumerable(Of Control)
        Return parent.Controls.Cast(Of Control).SelectMany(Function(child) {child}.Concat(Descendants(child)))
    End Function

    ''' <summary>The program's frmmain, shown and loaded.</summary>
    Friend Shared Function Main() As etekaf.frmmain
        Dim form As etekaf.frmmain = etekaf.My.MyProject.Forms.frmmain
        form.Show()
        Return form
    End Function

    ''' <summary>Registers a participant through frmmain's fields and its save button.</summary>
    Friend Shared Sub Register(ByVal main As etekaf.frmmain, ByVal id As String, ByVal name As String, Optional ByVal family As String = "")
        main.txtid.Text = id
        main.txtname.Text = name
        main.txtfamily.Text = family
        main.btnsave.PerformClick()
    End Sub

    ''' <summary>Every row of motakefin, by ID.</summary>
    Friend Shared Function Rows() As DataRow()
        Return etekaf.connection_codes.GetData("select * from motakefin order by ID").Select()
    End Function

    ''' <summary>True while the program holds Data.sdf open, as a connection that is never closed does.</summary>
    Friend Shared Function DatabaseHeld() As Boolean
        Return Directory.GetFiles("/proc/self/fd").Any(Function(fd) Convert.ToString(Mono.Unix.UnixPath.TryReadLink(fd)).EndsWith("/Data.sdf"))
    End Function

    Friend Shared Function Admin() As DataRow
        Return etekaf.connection_codes.GetData("select * from admin").Rows(0)
    End Function

    ''' <summary>Selects the grid row whose ID is id, as a click on it does.</summary>
    Friend Shared Sub SelectRow(ByVal main As etekaf.frmmain, ByVal id As Integer)
        main.DataGridView1.ClearSelection()
        For Each row As DataGridViewRow In main.DataGridView1.Rows
            If CInt(row.Cells(0).Value) = id Then
                main.DataGridView1.CurrentCell = row.Cells(0)
                row.Selected = True
            End If
        Next
    End Sub
End Class
