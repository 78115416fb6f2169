''' <summary>
''' When loaded, the form hides itself: fully transparent, disabled, and kept off the taskbar.
''' </summary>
Public Class print


    Private Sub print_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Opacity = 0
        Me.Enabled = False
        Me.ShowInTaskbar = False

    End Sub
End Class
