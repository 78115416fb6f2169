Imports System.Data.SqlServerCe
Imports System.Globalization

Module connection_codes
    Public editMode As Integer
    ''' <summary>
    ''' The path is built once, when the module is first used, from the application's startup
    ''' folder, so every call opens the same Data.sdf file next to the executable.
    ''' </summary>
    Public connectionString As String = "Data Source=" + Application.StartupPath + "\Data.sdf;"

    ''' <summary>
    ''' Runs a non-query statement on its own short-lived connection and returns False on any
    ''' SqlCeException. Errors are reported with a message box, not thrown to the caller.
    ''' </summary>
    Public Function SetData(ByVal sqlStr As String) As Boolean
        Dim connection As New SqlCeConnection(connectionString)
        Dim comm As SqlCeCommand = New SqlCeCommand(sqlStr, connection)
        comm.CommandType = CommandType.Text

        comm.CommandText = sqlStr

        Dim succeeded = True
        Try
            connection.Open()
            comm.ExecuteNonQuery()
        Catch ex As SqlCeException
            ' This one HResult gets its own right-to-left message box. Any other database error
            ' shows its message and code.
            If ex.HResult = -2147217873 Then
                succeeded = False
                MessageBox.Show("شماره ثبت وارد شده تکراری است!", "خطا", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, MessageBoxOptions.RightAlign Or MessageBoxOptions.RtlReading)
            Else
            succeeded = False
            MessageBox.Show("Error Connecting To Database: " & ex.Message & " ErrorCode: " & ex.HResult)
            End If
        Finally
            ' Runs on success and failure alike, so the connection is never left open.
            connection.Close()
            connection.Dispose()
        End Try
        Return succeeded
    End Function

    'query like command of database 
    Public Function GetData(ByVal sqlCommand As String) As DataTable
        Dim connection As New SqlCeConnection(connectionString)
        Dim command As New SqlCeCommand(sqlCommand, connection)
        Dim adapter As New SqlCeDataAdapter
        adapter.SelectCommand = command
        Dim table As New DataTable
        Try
            ' Fill opens and closes the closed connection itself. On an error the caller still
            ' gets a table, never Nothing, possibly with no rows.
            adapter.Fill(table)
        Catch ex As SqlCeException
            MessageBox.Show("Error Connecting to Database: " & ex.Message)
        Finally
            connection.Dispose()
        End Try
        Return table
    End Function

    Public Sub PrintDocument(sender As Object, e As WebBrowserDocumentCompletedEventArgs)
        ' The sender must be a WebBrowser, or the cast throws.
        Dim wb As WebBrowser = CType(sender, WebBrowser)
        wb.ShowPrintPreviewDialog()
    End Sub


    Public Function MiladiToShamsi(ByVal MDate As DateTime) As String
        'شمسی کردن تاریخ میلادی
        Dim pc As New System.Globalization.PersianCalendar
        Dim Y As Integer = pc.GetYear(MDate)
        Dim M As Integer = pc.GetMonth(MDate)
        Dim d As Integer = pc.GetDayOfMonth(MDate)
        ' Zero-padding keeps the text sortable. For example, Persian year 1402, month 7, day 3
        ' becomes "1402-07-03".
        Return Format(Y, "0000") & "-" & Format(M, "00") & "-" & Format(d, "00")

    End Function

End Module
