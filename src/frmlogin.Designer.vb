<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmlogin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtramz = New System.Windows.Forms.TextBox
        Me.btnenter = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(200, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 16)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "رمز ورود:"
        '
        'txtramz
        '
        Me.txtramz.Location = New System.Drawing.Point(22, 22)
        Me.txtramz.Name = "txtramz"
        Me.txtramz.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtramz.Size = New System.Drawing.Size(170, 23)
        Me.txtramz.TabIndex = 0
        Me.txtramz.UseSystemPasswordChar = True
        '
        'btnenter
        '
        Me.btnenter.BackColor = System.Drawing.SystemColors.Control
        Me.btnenter.Image = Global.etekaf.My.Resources.Resources.applicationkey
        Me.btnenter.Location = New System.Drawing.Point(22, 60)
        Me.btnenter.Name = "btnenter"
        Me.btnenter.Size = New System.Drawing.Size(100, 30)
        Me.btnenter.TabIndex = 1
        Me.btnenter.Text = "ورود"
        Me.btnenter.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnenter.UseVisualStyleBackColor = True
        '
        'frmlogin
        '
        Me.AcceptButton = Me.btnenter
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.etekaf.My.Resources.Resources.back
        Me.ClientSize = New System.Drawing.Size(290, 105)
        Me.Controls.Add(Me.btnenter)
        Me.Controls.Add(Me.txtramz)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmlogin"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ورود به نرم افزار"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtramz As System.Windows.Forms.TextBox
    Friend WithEvents btnenter As System.Windows.Forms.Button
End Class
