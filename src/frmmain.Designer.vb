<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmmain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmmain))
        Me.DataGridView1 = New System.Windows.Forms.DataGridView
        Me.txtname = New System.Windows.Forms.TextBox
        Me.txtfamily = New System.Windows.Forms.TextBox
        Me.btnsave = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnedit = New System.Windows.Forms.Button
        Me.btndelete = New System.Windows.Forms.Button
        Me.btnclear = New System.Windows.Forms.Button
        Me.btnsearch = New System.Windows.Forms.Button
        Me.txtsen = New System.Windows.Forms.TextBox
        Me.txttahsilat = New System.Windows.Forms.TextBox
        Me.txtshoghl = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnup = New System.Windows.Forms.Button
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.btnprint = New System.Windows.Forms.Button
        Me.btndetail = New System.Windows.Forms.Button
        Me.ComboBox2 = New System.Windows.Forms.ComboBox
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btnchap = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtpedar = New System.Windows.Forms.TextBox
        Me.txtmelli = New System.Windows.Forms.TextBox
        Me.btnexcel = New System.Windows.Forms.Button
        Me.txttedad = New System.Windows.Forms.TextBox
        Me.txttelefon = New System.Windows.Forms.TextBox
        Me.txtemail = New System.Windows.Forms.TextBox
        Me.txtid = New System.Windows.Forms.TextBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label15 = New System.Windows.Forms.Label
        Me.Label16 = New System.Windows.Forms.Label
        Me.txtaddress = New System.Windows.Forms.TextBox
        Me.cbotahol = New System.Windows.Forms.ComboBox
        Me.btntanzim = New System.Windows.Forms.Button
        Me.btnkart = New System.Windows.Forms.Button
        Me.Label17 = New System.Windows.Forms.Label
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.AllCells
        Me.DataGridView1.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        resources.ApplyResources(Me.DataGridView1, "DataGridView1")
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.TabStop = False
        '
        'txtname
        '
        resources.ApplyResources(Me.txtname, "txtname")
        Me.txtname.Name = "txtname"
        '
        'txtfamily
        '
        resources.ApplyResources(Me.txtfamily, "txtfamily")
        Me.txtfamily.Name = "txtfamily"
        '
        'btnsave
        '
        Me.btnsave.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnsave, "btnsave")
        Me.btnsave.Image = My.Resources.Resources.add316
        Me.btnsave.Name = "btnsave"
        Me.btnsave.UseVisualStyleBackColor = True
        '
        'Label1
        '
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Name = "Label1"
        '
        'Label2
        '
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Name = "Label2"
        '
        'btnedit
        '
        Me.btnedit.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnedit, "btnedit")
        Me.btnedit.Image = My.Resources.Resources.edit16
        Me.btnedit.Name = "btnedit"
        Me.btnedit.UseVisualStyleBackColor = True
        '
        'btndelete
        '
        Me.btndelete.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btndelete, "btndelete")
        Me.btndelete.Image = My.Resources.Resources.delete
        Me.btndelete.Name = "btndelete"
        Me.btndelete.UseVisualStyleBackColor = True
        '
        'btnclear
        '
        Me.btnclear.BackColor = System.Drawing.SystemColors.Control
        resources.ApplyResources(Me.btnclear, "btnclear")
        Me.btnclear.Image = My.Resources.Resources.e216
        Me.btnclear.Name = "btnclear"
        Me.btnclear.UseVisualStyleBackColor = True
        '
        'btnsearch
        '
        Me.btnsearch.BackColor = System.Drawing.SystemColors.Control
        Me.btnsearch.Image = My.Resources.Resources.xmag
        resources.ApplyResources(Me.btnsearch, "btnsearch")
        Me.btnsearch.Name = "btnsearch"
        Me.btnsearch.UseVisualStyleBackColor = True
        '
        'txtsen
        '
        resources.ApplyResources(Me.txtsen, "txtsen")
        Me.txtsen.Name = "txtsen"
        '
        'txttahsilat
        '
        resources.ApplyResources(Me.txttahsilat, "txttahsilat")
        Me.txttahsilat.Name = "txttahsilat"
        '
        'txtshoghl
        '
        resources.ApplyResources(Me.txtshoghl, "txtshoghl")
        Me.txtshoghl.Name = "txtshoghl"
        '
        'Label3
        '
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Name = "Label3"
        '
        'Label4
        '
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Name = "Label4"
        '
        'Label5
        '
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Name = "Label5"
        '
        'Label6
        '
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Name = "Label6"
        '
        'btnup
        '
        Me.btnup.BackColor = System.Drawing.SystemColors.Control
        Me.btnup.Image = My.Resources.Resources.nrefresh
        resources.ApplyResources(Me.btnup, "btnup")
        Me.btnup.Name = "btnup"
        Me.btnup.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.TextBox1)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.ComboBox1)
        Me.GroupBox1.Controls.Add(Me.btnsearch)
        resources.ApplyResources(Me.GroupBox1, "GroupBox1")
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.TabStop = False
        '
        'Label18
        '
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.Name = "Label18"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'Label7
        '
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.Name = "Label7"
        '
        'ComboBox1
        '
        Me.ComboBox1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox1.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox1, "ComboBox1")
        Me.ComboBox1.Items.AddRange(New Object() {resources.GetString("ComboBox1.Items"), resources.GetString("ComboBox1.Items1"), resources.GetString("ComboBox1.Items2"), resources.GetString("ComboBox1.Items3"), resources.GetString("ComboBox1.Items4"), resources.GetString("ComboBox1.Items5"), resources.GetString("ComboBox1.Items6"), resources.GetString("ComboBox1.Items7"), resources.GetString("ComboBox1.Items8"), resources.GetString("ComboBox1.Items9"), resources.GetString("ComboBox1.Items10"), resources.GetString("ComboBox1.Items11"), resources.GetString("ComboBox1.Items12")})
        Me.ComboBox1.Name = "ComboBox1"
        '
        'btnprint
        '
        Me.btnprint.BackColor = System.Drawing.SystemColors.Control
        Me.btnprint.Image = My.Resources.Resources.validhtml
        resources.ApplyResources(Me.btnprint, "btnprint")
        Me.btnprint.Name = "btnprint"
        Me.btnprint.UseVisualStyleBackColor = True
        '
        'btndetail
        '
        Me.btndetail.BackColor = System.Drawing.SystemColors.Control
        Me.btndetail.Image = My.Resources.Resources.detail3
        resources.ApplyResources(Me.btndetail, "btndetail")
        Me.btndetail.Name = "btndetail"
        Me.btndetail.UseVisualStyleBackColor = True
        '
        'ComboBox2
        '
        Me.ComboBox2.DisplayMember = "ID"
        Me.ComboBox2.FormattingEnabled = True
        resources.ApplyResources(Me.ComboBox2, "ComboBox2")
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.TabStop = False
        Me.ComboBox2.ValueMember = "ID"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PictureBox1.Image = My.Resources.Resources.logoa
        resources.ApplyResources(Me.PictureBox1, "PictureBox1")
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.TabStop = False
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.Navy
        Me.Label8.Name = "Label8"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.Navy
        Me.Label9.Name = "Label9"
        '
        'btnchap
        '
        Me.btnchap.BackColor = System.Drawing.SystemColors.Control
        Me.btnchap.Image = My.Resources.Resources.printer
        resources.ApplyResources(Me.btnchap, "btnchap")
        Me.btnchap.Name = "btnchap"
        Me.btnchap.UseVisualStyleBackColor = True
        '
        'Label10
        '
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.BackColor = System.Drawing.Color.Transparent
        Me.Label10.Name = "Label10"
        '
        'Label11
        '
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Name = "Label11"
        '
        'txtpedar
        '
        resources.ApplyResources(Me.txtpedar, "txtpedar")
        Me.txtpedar.Name = "txtpedar"
        '
        'txtmelli
        '
        resources.ApplyResources(Me.txtmelli, "txtmelli")
        Me.txtmelli.Name = "txtmelli"
        '
        'btnexcel
        '
        Me.btnexcel.BackColor = System.Drawing.SystemColors.Control
        Me.btnexcel.Image = My.Resources.Resources.excel
        resources.ApplyResources(Me.btnexcel, "btnexcel")
        Me.btnexcel.Name = "btnexcel"
        Me.btnexcel.UseVisualStyleBackColor = True
        '
        'txttedad
        '
        resources.ApplyResources(Me.txttedad, "txttedad")
        Me.txttedad.Name = "txttedad"
        '
        'txttelefon
        '
        resources.ApplyResources(Me.txttelefon, "txttelefon")
        Me.txttelefon.Name = "txttelefon"
        '
        'txtemail
        '
        resources.ApplyResources(Me.txtemail, "txtemail")
        Me.txtemail.Name = "txtemail"
        '
        'txtid
        '
        resources.ApplyResources(Me.txtid, "txtid")
        Me.txtid.Name = "txtid"
        '
        'Label12
        '
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Name = "Label12"
        '
        'Label13
        '
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Name = "Label13"
        '
        'Label14
        '
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Name = "Label14"
        '
        'Label15
        '
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Name = "Label15"
        '
        'Label16
        '
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Name = "Label16"
        '
        'txtaddress
        '
        resources.ApplyResources(Me.txtaddress, "txtaddress")
        Me.txtaddress.Name = "txtaddress"
        '
        'cbotahol
        '
        Me.cbotahol.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbotahol.FormattingEnabled = True
        Me.cbotahol.Items.AddRange(New Object() {resources.GetString("cbotahol.Items"), resources.GetString("cbotahol.Items1")})
        resources.ApplyResources(Me.cbotahol, "cbotahol")
        Me.cbotahol.Name = "cbotahol"
        '
        'btntanzim
        '
        Me.btntanzim.BackColor = System.Drawing.SystemColors.Control
        Me.btntanzim.Image = My.Resources.Resources.advancedsettings
        resources.ApplyResources(Me.btntanzim, "btntanzim")
        Me.btntanzim.Name = "btntanzim"
        Me.btntanzim.UseVisualStyleBackColor = True
        '
        'btnkart
        '
        Me.btnkart.BackColor = System.Drawing.SystemColors.Control
        Me.btnkart.Image = My.Resources.Resources.creditcard
        resources.ApplyResources(Me.btnkart, "btnkart")
        Me.btnkart.Name = "btnkart"
        Me.btnkart.UseVisualStyleBackColor = True
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.Label17.Name = "Label17"
        '
        'frmmain
        '
        Me.AcceptButton = Me.btnsave
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.WhiteSmoke
        Me.BackgroundImage = My.Resources.Resources.back
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.btnkart)
        Me.Controls.Add(Me.btntanzim)
        Me.Controls.Add(Me.cbotahol)
        Me.Controls.Add(Me.txtaddress)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label13)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtid)
        Me.Controls.Add(Me.txtemail)
        Me.Controls.Add(Me.txttelefon)
        Me.Controls.Add(Me.txttedad)
        Me.Controls.Add(Me.btnexcel)
        Me.Controls.Add(Me.txtmelli)
        Me.Controls.Add(Me.txtpedar)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.btnchap)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.ComboBox2)
        Me.Controls.Add(Me.btndetail)
        Me.Controls.Add(Me.btnprint)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.btnup)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtshoghl)
        Me.Controls.Add(Me.txttahsilat)
        Me.Controls.Add(Me.txtsen)
        Me.Controls.Add(Me.btnclear)
        Me.Controls.Add(Me.btndelete)
        Me.Controls.Add(Me.btnedit)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnsave)
        Me.Controls.Add(Me.txtfamily)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.DataGridView1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.Name = "frmmain"
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents txtfamily As System.Windows.Forms.TextBox
    Friend WithEvents btnsave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnedit As System.Windows.Forms.Button
    Friend WithEvents btndelete As System.Windows.Forms.Button
    Friend WithEvents btnclear As System.Windows.Forms.Button
    Friend WithEvents btnsearch As System.Windows.Forms.Button
    Friend WithEvents txtsen As System.Windows.Forms.TextBox
    Friend WithEvents txttahsilat As System.Windows.Forms.TextBox
    Friend WithEvents txtshoghl As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnup As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btnprint As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents btndetail As System.Windows.Forms.Button
    Friend WithEvents ComboBox2 As System.Windows.Forms.ComboBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btnchap As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtpedar As System.Windows.Forms.TextBox
    Friend WithEvents txtmelli As System.Windows.Forms.TextBox
    Friend WithEvents btnexcel As System.Windows.Forms.Button
    Friend WithEvents txttedad As System.Windows.Forms.TextBox
    Friend WithEvents txttelefon As System.Windows.Forms.TextBox
    Friend WithEvents txtemail As System.Windows.Forms.TextBox
    Friend WithEvents txtid As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtaddress As System.Windows.Forms.TextBox
    Friend WithEvents cbotahol As System.Windows.Forms.ComboBox
    Friend WithEvents btntanzim As System.Windows.Forms.Button
    Friend WithEvents btnkart As System.Windows.Forms.Button
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label

End Class
