<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmtanzim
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmtanzim))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.btnramz = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtnramz2 = New System.Windows.Forms.TextBox
        Me.txtnramz1 = New System.Windows.Forms.TextBox
        Me.txtramz = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtname = New System.Windows.Forms.TextBox
        Me.chkaddress = New System.Windows.Forms.CheckBox
        Me.chkemail = New System.Windows.Forms.CheckBox
        Me.chktelefon = New System.Windows.Forms.CheckBox
        Me.chktedad = New System.Windows.Forms.CheckBox
        Me.chkmelli = New System.Windows.Forms.CheckBox
        Me.chkpedar = New System.Windows.Forms.CheckBox
        Me.chkshoghl = New System.Windows.Forms.CheckBox
        Me.chktahol = New System.Windows.Forms.CheckBox
        Me.chksen = New System.Windows.Forms.CheckBox
        Me.chkname = New System.Windows.Forms.CheckBox
        Me.chktahsilat = New System.Windows.Forms.CheckBox
        Me.chkfamily = New System.Windows.Forms.CheckBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.btnreturn = New System.Windows.Forms.Button
        Me.btnposhtiban = New System.Windows.Forms.Button
        Me.btnbazgardani = New System.Windows.Forms.Button
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.btnramz)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtnramz2)
        Me.GroupBox1.Controls.Add(Me.txtnramz1)
        Me.GroupBox1.Controls.Add(Me.txtramz)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 198)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(374, 100)
        Me.GroupBox1.TabIndex = 5
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "تغییر رمز ورود :"
        '
        'btnramz
        '
        Me.btnramz.BackColor = System.Drawing.SystemColors.Control
        Me.btnramz.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.btnramz.Image = Global.etekaf.My.Resources.Resources.applicationkey
        Me.btnramz.Location = New System.Drawing.Point(6, 28)
        Me.btnramz.Name = "btnramz"
        Me.btnramz.Size = New System.Drawing.Size(169, 30)
        Me.btnramz.TabIndex = 7
        Me.btnramz.Text = "تغییر رمز ورود به نرم افزار"
        Me.btnramz.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnramz.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnramz.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(120, 72)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "تکرار رمز:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(309, 72)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 16)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "رمز جدید:"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(307, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(63, 16)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "رمز فعلی:"
        '
        'txtnramz2
        '
        Me.txtnramz2.Location = New System.Drawing.Point(6, 69)
        Me.txtnramz2.Name = "txtnramz2"
        Me.txtnramz2.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtnramz2.Size = New System.Drawing.Size(111, 23)
        Me.txtnramz2.TabIndex = 5
        Me.txtnramz2.UseSystemPasswordChar = True
        '
        'txtnramz1
        '
        Me.txtnramz1.Location = New System.Drawing.Point(190, 69)
        Me.txtnramz1.Name = "txtnramz1"
        Me.txtnramz1.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtnramz1.Size = New System.Drawing.Size(111, 23)
        Me.txtnramz1.TabIndex = 4
        Me.txtnramz1.UseSystemPasswordChar = True
        '
        'txtramz
        '
        Me.txtramz.Location = New System.Drawing.Point(190, 32)
        Me.txtramz.Name = "txtramz"
        Me.txtramz.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtramz.Size = New System.Drawing.Size(111, 23)
        Me.txtramz.TabIndex = 3
        Me.txtramz.UseSystemPasswordChar = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(319, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(70, 16)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "نام مسجد:"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(12, 13)
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(301, 23)
        Me.txtname.TabIndex = 6
        '
        'chkaddress
        '
        Me.chkaddress.AutoSize = True
        Me.chkaddress.BackColor = System.Drawing.Color.Transparent
        Me.chkaddress.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkaddress.Location = New System.Drawing.Point(24, 80)
        Me.chkaddress.Name = "chkaddress"
        Me.chkaddress.Size = New System.Drawing.Size(57, 20)
        Me.chkaddress.TabIndex = 51
        Me.chkaddress.TabStop = False
        Me.chkaddress.Text = "آدرس"
        Me.chkaddress.UseVisualStyleBackColor = False
        '
        'chkemail
        '
        Me.chkemail.AutoSize = True
        Me.chkemail.BackColor = System.Drawing.Color.Transparent
        Me.chkemail.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkemail.Location = New System.Drawing.Point(94, 80)
        Me.chkemail.Name = "chkemail"
        Me.chkemail.Size = New System.Drawing.Size(56, 20)
        Me.chkemail.TabIndex = 49
        Me.chkemail.TabStop = False
        Me.chkemail.Text = "ایمیل"
        Me.chkemail.UseVisualStyleBackColor = False
        '
        'chktelefon
        '
        Me.chktelefon.AutoSize = True
        Me.chktelefon.BackColor = System.Drawing.Color.Transparent
        Me.chktelefon.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chktelefon.Location = New System.Drawing.Point(97, 51)
        Me.chktelefon.Name = "chktelefon"
        Me.chktelefon.Size = New System.Drawing.Size(53, 20)
        Me.chktelefon.TabIndex = 48
        Me.chktelefon.TabStop = False
        Me.chktelefon.Text = "تلفن"
        Me.chktelefon.UseVisualStyleBackColor = False
        '
        'chktedad
        '
        Me.chktedad.AutoSize = True
        Me.chktedad.BackColor = System.Drawing.Color.Transparent
        Me.chktedad.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chktedad.Location = New System.Drawing.Point(170, 80)
        Me.chktedad.Name = "chktedad"
        Me.chktedad.Size = New System.Drawing.Size(87, 20)
        Me.chktedad.TabIndex = 47
        Me.chktedad.TabStop = False
        Me.chktedad.Text = "تعداد حضور"
        Me.chktedad.UseVisualStyleBackColor = False
        '
        'chkmelli
        '
        Me.chkmelli.AutoSize = True
        Me.chkmelli.BackColor = System.Drawing.Color.Transparent
        Me.chkmelli.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkmelli.Location = New System.Drawing.Point(12, 23)
        Me.chkmelli.Name = "chkmelli"
        Me.chkmelli.Size = New System.Drawing.Size(69, 20)
        Me.chkmelli.TabIndex = 43
        Me.chkmelli.TabStop = False
        Me.chkmelli.Text = "کد ملی"
        Me.chkmelli.UseVisualStyleBackColor = False
        '
        'chkpedar
        '
        Me.chkpedar.AutoSize = True
        Me.chkpedar.BackColor = System.Drawing.Color.Transparent
        Me.chkpedar.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkpedar.Location = New System.Drawing.Point(87, 23)
        Me.chkpedar.Name = "chkpedar"
        Me.chkpedar.Size = New System.Drawing.Size(63, 20)
        Me.chkpedar.TabIndex = 42
        Me.chkpedar.TabStop = False
        Me.chkpedar.Text = "نام پدر"
        Me.chkpedar.UseVisualStyleBackColor = False
        '
        'chkshoghl
        '
        Me.chkshoghl.AutoSize = True
        Me.chkshoghl.BackColor = System.Drawing.Color.Transparent
        Me.chkshoghl.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkshoghl.Location = New System.Drawing.Point(202, 51)
        Me.chkshoghl.Name = "chkshoghl"
        Me.chkshoghl.Size = New System.Drawing.Size(55, 20)
        Me.chkshoghl.TabIndex = 46
        Me.chkshoghl.TabStop = False
        Me.chkshoghl.Text = "شغل"
        Me.chkshoghl.UseVisualStyleBackColor = False
        '
        'chktahol
        '
        Me.chktahol.AutoSize = True
        Me.chktahol.BackColor = System.Drawing.Color.Transparent
        Me.chktahol.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chktahol.Location = New System.Drawing.Point(263, 79)
        Me.chktahol.Name = "chktahol"
        Me.chktahol.Size = New System.Drawing.Size(95, 20)
        Me.chktahol.TabIndex = 45
        Me.chktahol.TabStop = False
        Me.chktahol.Text = "وضعیت تأهل"
        Me.chktahol.UseVisualStyleBackColor = False
        '
        'chksen
        '
        Me.chksen.AutoSize = True
        Me.chksen.BackColor = System.Drawing.Color.Transparent
        Me.chksen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chksen.Location = New System.Drawing.Point(31, 51)
        Me.chksen.Name = "chksen"
        Me.chksen.Size = New System.Drawing.Size(50, 20)
        Me.chksen.TabIndex = 44
        Me.chksen.TabStop = False
        Me.chksen.Text = "سن"
        Me.chksen.UseVisualStyleBackColor = False
        '
        'chkname
        '
        Me.chkname.AutoSize = True
        Me.chkname.BackColor = System.Drawing.Color.Transparent
        Me.chkname.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkname.Location = New System.Drawing.Point(315, 23)
        Me.chkname.Name = "chkname"
        Me.chkname.Size = New System.Drawing.Size(43, 20)
        Me.chkname.TabIndex = 41
        Me.chkname.TabStop = False
        Me.chkname.Text = "نام"
        Me.chkname.UseVisualStyleBackColor = False
        '
        'chktahsilat
        '
        Me.chktahsilat.AutoSize = True
        Me.chktahsilat.BackColor = System.Drawing.Color.Transparent
        Me.chktahsilat.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chktahsilat.Location = New System.Drawing.Point(283, 51)
        Me.chktahsilat.Name = "chktahsilat"
        Me.chktahsilat.Size = New System.Drawing.Size(75, 20)
        Me.chktahsilat.TabIndex = 53
        Me.chktahsilat.TabStop = False
        Me.chktahsilat.Text = "تحصیلات"
        Me.chktahsilat.UseVisualStyleBackColor = False
        '
        'chkfamily
        '
        Me.chkfamily.AutoSize = True
        Me.chkfamily.BackColor = System.Drawing.Color.Transparent
        Me.chkfamily.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.chkfamily.Location = New System.Drawing.Point(159, 23)
        Me.chkfamily.Name = "chkfamily"
        Me.chkfamily.Size = New System.Drawing.Size(98, 20)
        Me.chkfamily.TabIndex = 52
        Me.chkfamily.TabStop = False
        Me.chkfamily.Text = "نام خانوادگی"
        Me.chkfamily.UseVisualStyleBackColor = False
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkaddress)
        Me.GroupBox2.Controls.Add(Me.chktahsilat)
        Me.GroupBox2.Controls.Add(Me.chkemail)
        Me.GroupBox2.Controls.Add(Me.chkname)
        Me.GroupBox2.Controls.Add(Me.chktedad)
        Me.GroupBox2.Controls.Add(Me.chktelefon)
        Me.GroupBox2.Controls.Add(Me.chktahol)
        Me.GroupBox2.Controls.Add(Me.chkfamily)
        Me.GroupBox2.Controls.Add(Me.chksen)
        Me.GroupBox2.Controls.Add(Me.chkpedar)
        Me.GroupBox2.Controls.Add(Me.chkshoghl)
        Me.GroupBox2.Controls.Add(Me.chkmelli)
        Me.GroupBox2.Location = New System.Drawing.Point(12, 42)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(374, 113)
        Me.GroupBox2.TabIndex = 54
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "نمایش موارد زیر:"
        '
        'btnsave
        '
        Me.btnsave.Image = Global.etekaf.My.Resources.Resources.ok16
        Me.btnsave.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnsave.Location = New System.Drawing.Point(270, 161)
        Me.btnsave.Name = "btnsave"
        Me.btnsave.Size = New System.Drawing.Size(116, 31)
        Me.btnsave.TabIndex = 1
        Me.btnsave.Text = "ذخیره تنظیمات"
        Me.btnsave.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'btnreturn
        '
        Me.btnreturn.Image = Global.etekaf.My.Resources.Resources.goback
        Me.btnreturn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnreturn.Location = New System.Drawing.Point(12, 161)
        Me.btnreturn.Name = "btnreturn"
        Me.btnreturn.Size = New System.Drawing.Size(92, 31)
        Me.btnreturn.TabIndex = 2
        Me.btnreturn.Text = "بازگشت"
        Me.btnreturn.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btnreturn.UseVisualStyleBackColor = True
        '
        'btnposhtiban
        '
        Me.btnposhtiban.Location = New System.Drawing.Point(231, 304)
        Me.btnposhtiban.Name = "btnposhtiban"
        Me.btnposhtiban.Size = New System.Drawing.Size(155, 31)
        Me.btnposhtiban.TabIndex = 7
        Me.btnposhtiban.Text = "پشتیبان گیری از اطلاعات"
        Me.btnposhtiban.UseVisualStyleBackColor = True
        '
        'btnbazgardani
        '
        Me.btnbazgardani.Location = New System.Drawing.Point(12, 304)
        Me.btnbazgardani.Name = "btnbazgardani"
        Me.btnbazgardani.Size = New System.Drawing.Size(152, 31)
        Me.btnbazgardani.TabIndex = 8
        Me.btnbazgardani.Text = "بازگردانی فایل پشتیبان"
        Me.btnbazgardani.UseVisualStyleBackColor = True
        '
        'frmtanzim
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = Global.etekaf.My.Resources.Resources.back
        Me.ClientSize = New System.Drawing.Size(396, 343)
        Me.Controls.Add(Me.btnbazgardani)
        Me.Controls.Add(Me.btnposhtiban)
        Me.Controls.Add(Me.btnreturn)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.GroupBox1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(178, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MaximizeBox = False
        Me.Name = "frmtanzim"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "تنظیمات"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btnramz As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtnramz2 As System.Windows.Forms.TextBox
    Friend WithEvents txtnramz1 As System.Windows.Forms.TextBox
    Friend WithEvents txtramz As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents chkaddress As System.Windows.Forms.CheckBox
    Friend WithEvents chkemail As System.Windows.Forms.CheckBox
    Friend WithEvents chktelefon As System.Windows.Forms.CheckBox
    Friend WithEvents chktedad As System.Windows.Forms.CheckBox
    Friend WithEvents chkmelli As System.Windows.Forms.CheckBox
    Friend WithEvents chkpedar As System.Windows.Forms.CheckBox
    Friend WithEvents chkshoghl As System.Windows.Forms.CheckBox
    Friend WithEvents chktahol As System.Windows.Forms.CheckBox
    Friend WithEvents chksen As System.Windows.Forms.CheckBox
    Friend WithEvents chkname As System.Windows.Forms.CheckBox
    Friend WithEvents chktahsilat As System.Windows.Forms.CheckBox
    Friend WithEvents chkfamily As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents btnreturn As System.Windows.Forms.Button
    Friend WithEvents btnposhtiban As System.Windows.Forms.Button
    Friend WithEvents btnbazgardani As System.Windows.Forms.Button
End Class
