<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_company
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_company))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtCompanyname = New System.Windows.Forms.TextBox()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripAdd = New System.Windows.Forms.ToolStripButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtCompanyaddr1 = New System.Windows.Forms.TextBox()
        Me.TxtCompanyaddr2 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtCompanytel = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtCompanyfax = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtCompanymail = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtCompanyweb = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCompanytax = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.TxtCompanyreg = New System.Windows.Forms.TextBox()
        Me.ComboRunningdoc = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboClearText = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtBeginaccday = New DevExpress.XtraEditors.DateEdit()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.OpenFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.ComboRunningdigit = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GroupBox = New System.Windows.Forms.GroupBox()
        Me.TxtLogclear = New DevExpress.XtraEditors.CalcEdit()
        Me.ComboSeekauto = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.ComboFormcolor = New System.Windows.Forms.ComboBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtBeginaccday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtBeginaccday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox.SuspendLayout()
        CType(Me.TxtLogclear.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(6, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(51, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "ชื่อกิจการ"
        '
        'TxtCompanyname
        '
        Me.TxtCompanyname.Location = New System.Drawing.Point(158, 19)
        Me.TxtCompanyname.MaxLength = 100
        Me.TxtCompanyname.Name = "TxtCompanyname"
        Me.TxtCompanyname.Size = New System.Drawing.Size(308, 20)
        Me.TxtCompanyname.TabIndex = 0
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(79, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripAdd, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(842, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripAdd
        '
        Me.ToolStripAdd.Image = CType(resources.GetObject("ToolStripAdd.Image"), System.Drawing.Image)
        Me.ToolStripAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripAdd.Name = "ToolStripAdd"
        Me.ToolStripAdd.Size = New System.Drawing.Size(87, 28)
        Me.ToolStripAdd.Text = "บันทึก (F2)"
        Me.ToolStripAdd.ToolTipText = "บันทึกข้อมูล"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(27, 13)
        Me.Label2.TabIndex = 53
        Me.Label2.Text = "ที่อยู่"
        '
        'TxtCompanyaddr1
        '
        Me.TxtCompanyaddr1.Location = New System.Drawing.Point(158, 45)
        Me.TxtCompanyaddr1.MaxLength = 100
        Me.TxtCompanyaddr1.Name = "TxtCompanyaddr1"
        Me.TxtCompanyaddr1.Size = New System.Drawing.Size(308, 20)
        Me.TxtCompanyaddr1.TabIndex = 2
        '
        'TxtCompanyaddr2
        '
        Me.TxtCompanyaddr2.Location = New System.Drawing.Point(158, 71)
        Me.TxtCompanyaddr2.MaxLength = 100
        Me.TxtCompanyaddr2.Name = "TxtCompanyaddr2"
        Me.TxtCompanyaddr2.Size = New System.Drawing.Size(308, 20)
        Me.TxtCompanyaddr2.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(6, 101)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(48, 13)
        Me.Label4.TabIndex = 56
        Me.Label4.Text = "โทรศัพท์"
        '
        'TxtCompanytel
        '
        Me.TxtCompanytel.Location = New System.Drawing.Point(158, 98)
        Me.TxtCompanytel.MaxLength = 50
        Me.TxtCompanytel.Name = "TxtCompanytel"
        Me.TxtCompanytel.Size = New System.Drawing.Size(308, 20)
        Me.TxtCompanytel.TabIndex = 4
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(6, 125)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(37, 13)
        Me.Label5.TabIndex = 58
        Me.Label5.Text = "แฟกซ์"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TxtCompanyfax
        '
        Me.TxtCompanyfax.Location = New System.Drawing.Point(158, 124)
        Me.TxtCompanyfax.MaxLength = 50
        Me.TxtCompanyfax.Name = "TxtCompanyfax"
        Me.TxtCompanyfax.Size = New System.Drawing.Size(307, 20)
        Me.TxtCompanyfax.TabIndex = 5
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(6, 152)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(36, 13)
        Me.Label6.TabIndex = 60
        Me.Label6.Text = "E-Mail"
        '
        'TxtCompanymail
        '
        Me.TxtCompanymail.Location = New System.Drawing.Point(158, 149)
        Me.TxtCompanymail.MaxLength = 50
        Me.TxtCompanymail.Name = "TxtCompanymail"
        Me.TxtCompanymail.Size = New System.Drawing.Size(307, 20)
        Me.TxtCompanymail.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(6, 180)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(46, 13)
        Me.Label7.TabIndex = 62
        Me.Label7.Text = "Website"
        '
        'TxtCompanyweb
        '
        Me.TxtCompanyweb.Location = New System.Drawing.Point(158, 175)
        Me.TxtCompanyweb.MaxLength = 50
        Me.TxtCompanyweb.Name = "TxtCompanyweb"
        Me.TxtCompanyweb.Size = New System.Drawing.Size(307, 20)
        Me.TxtCompanyweb.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(6, 203)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(111, 13)
        Me.Label8.TabIndex = 64
        Me.Label8.Text = "เลขประจำตัวผู้เสียภาษี"
        '
        'TxtCompanytax
        '
        Me.TxtCompanytax.Location = New System.Drawing.Point(158, 200)
        Me.TxtCompanytax.MaxLength = 20
        Me.TxtCompanytax.Name = "TxtCompanytax"
        Me.TxtCompanytax.Size = New System.Drawing.Size(156, 20)
        Me.TxtCompanytax.TabIndex = 8
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label9.Location = New System.Drawing.Point(398, 200)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(105, 13)
        Me.Label9.TabIndex = 66
        Me.Label9.Text = "เลขทะเบียนนิติบุคคล"
        '
        'TxtCompanyreg
        '
        Me.TxtCompanyreg.Location = New System.Drawing.Point(508, 200)
        Me.TxtCompanyreg.MaxLength = 20
        Me.TxtCompanyreg.Name = "TxtCompanyreg"
        Me.TxtCompanyreg.Size = New System.Drawing.Size(156, 20)
        Me.TxtCompanyreg.TabIndex = 9
        '
        'ComboRunningdoc
        '
        Me.ComboRunningdoc.FormattingEnabled = True
        Me.ComboRunningdoc.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboRunningdoc.Location = New System.Drawing.Point(158, 226)
        Me.ComboRunningdoc.Name = "ComboRunningdoc"
        Me.ComboRunningdoc.Size = New System.Drawing.Size(156, 21)
        Me.ComboRunningdoc.TabIndex = 14
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label14.Location = New System.Drawing.Point(6, 229)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(143, 13)
        Me.Label14.TabIndex = 143
        Me.Label14.Text = "Runing เลขที่เอกสารอัตโนมัติ"
        '
        'ComboClearText
        '
        Me.ComboClearText.FormattingEnabled = True
        Me.ComboClearText.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboClearText.Location = New System.Drawing.Point(508, 254)
        Me.ComboClearText.Name = "ComboClearText"
        Me.ComboClearText.Size = New System.Drawing.Size(156, 21)
        Me.ComboClearText.TabIndex = 17
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label15.Location = New System.Drawing.Point(332, 255)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(171, 13)
        Me.Label15.TabIndex = 145
        Me.Label15.Text = "ล้างข้อความหลังจากบันทึกหรือแก้ไข"
        '
        'TxtBeginaccday
        '
        Me.TxtBeginaccday.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtBeginaccday.Location = New System.Drawing.Point(158, 253)
        Me.TxtBeginaccday.Name = "TxtBeginaccday"
        Me.TxtBeginaccday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtBeginaccday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtBeginaccday.Size = New System.Drawing.Size(156, 20)
        Me.TxtBeginaccday.TabIndex = 16
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label16.Location = New System.Drawing.Point(6, 256)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(103, 13)
        Me.Label16.TabIndex = 147
        Me.Label16.Text = "วันที่เริ่มต้นรอบบัญชี"
        '
        'ComboRunningdigit
        '
        Me.ComboRunningdigit.FormattingEnabled = True
        Me.ComboRunningdigit.Items.AddRange(New Object() {"3", "4", "5", "6", "7"})
        Me.ComboRunningdigit.Location = New System.Drawing.Point(508, 226)
        Me.ComboRunningdigit.Name = "ComboRunningdigit"
        Me.ComboRunningdigit.Size = New System.Drawing.Size(157, 21)
        Me.ComboRunningdigit.TabIndex = 15
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label18.Location = New System.Drawing.Point(328, 228)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(175, 13)
        Me.Label18.TabIndex = 152
        Me.Label18.Text = "จน.หลักในการ Runing เลขที่เอกสาร"
        '
        'GroupBox
        '
        Me.GroupBox.Controls.Add(Me.ComboFormcolor)
        Me.GroupBox.Controls.Add(Me.TxtLogclear)
        Me.GroupBox.Controls.Add(Me.ComboSeekauto)
        Me.GroupBox.Controls.Add(Me.Label28)
        Me.GroupBox.Controls.Add(Me.Label30)
        Me.GroupBox.Controls.Add(Me.TxtCompanytel)
        Me.GroupBox.Controls.Add(Me.TxtCompanyaddr2)
        Me.GroupBox.Controls.Add(Me.TxtCompanyaddr1)
        Me.GroupBox.Controls.Add(Me.TxtCompanyname)
        Me.GroupBox.Controls.Add(Me.Label11)
        Me.GroupBox.Controls.Add(Me.ComboClearText)
        Me.GroupBox.Controls.Add(Me.Label15)
        Me.GroupBox.Controls.Add(Me.ComboRunningdigit)
        Me.GroupBox.Controls.Add(Me.Label18)
        Me.GroupBox.Controls.Add(Me.TxtBeginaccday)
        Me.GroupBox.Controls.Add(Me.Label1)
        Me.GroupBox.Controls.Add(Me.Label2)
        Me.GroupBox.Controls.Add(Me.Label4)
        Me.GroupBox.Controls.Add(Me.Label5)
        Me.GroupBox.Controls.Add(Me.ComboRunningdoc)
        Me.GroupBox.Controls.Add(Me.Label6)
        Me.GroupBox.Controls.Add(Me.Label7)
        Me.GroupBox.Controls.Add(Me.Label16)
        Me.GroupBox.Controls.Add(Me.Label8)
        Me.GroupBox.Controls.Add(Me.Label9)
        Me.GroupBox.Controls.Add(Me.TxtCompanyreg)
        Me.GroupBox.Controls.Add(Me.Label14)
        Me.GroupBox.Controls.Add(Me.TxtCompanytax)
        Me.GroupBox.Controls.Add(Me.TxtCompanyweb)
        Me.GroupBox.Controls.Add(Me.TxtCompanyfax)
        Me.GroupBox.Controls.Add(Me.TxtCompanymail)
        Me.GroupBox.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox.Name = "GroupBox"
        Me.GroupBox.Size = New System.Drawing.Size(818, 525)
        Me.GroupBox.TabIndex = 153
        Me.GroupBox.TabStop = False
        '
        'TxtLogclear
        '
        Me.TxtLogclear.Location = New System.Drawing.Point(158, 280)
        Me.TxtLogclear.Name = "TxtLogclear"
        Me.TxtLogclear.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtLogclear.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtLogclear.Properties.DisplayFormat.FormatString = "n0"
        Me.TxtLogclear.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtLogclear.Properties.EditFormat.FormatString = "n0"
        Me.TxtLogclear.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtLogclear.Size = New System.Drawing.Size(156, 20)
        Me.TxtLogclear.TabIndex = 191
        '
        'ComboSeekauto
        '
        Me.ComboSeekauto.FormattingEnabled = True
        Me.ComboSeekauto.Items.AddRange(New Object() {"Y", "N"})
        Me.ComboSeekauto.Location = New System.Drawing.Point(508, 280)
        Me.ComboSeekauto.Name = "ComboSeekauto"
        Me.ComboSeekauto.Size = New System.Drawing.Size(156, 21)
        Me.ComboSeekauto.TabIndex = 21
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label28.Location = New System.Drawing.Point(404, 281)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(99, 13)
        Me.Label28.TabIndex = 187
        Me.Label28.Text = "ค้นหาข้อมูลอัตโนมัติ"
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label30.Location = New System.Drawing.Point(6, 283)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(143, 13)
        Me.Label30.TabIndex = 185
        Me.Label30.Text = "จำนวนวันที่เก็บ Program Log"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(6, 309)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(50, 13)
        Me.Label11.TabIndex = 169
        Me.Label11.Text = "สีของเมนู"
        '
        'ComboFormcolor
        '
        Me.ComboFormcolor.FormattingEnabled = True
        Me.ComboFormcolor.Items.AddRange(New Object() {"1 = Black", "2 = Silver", "3 = Blue"})
        Me.ComboFormcolor.Location = New System.Drawing.Point(158, 306)
        Me.ComboFormcolor.Name = "ComboFormcolor"
        Me.ComboFormcolor.Size = New System.Drawing.Size(156, 21)
        Me.ComboFormcolor.TabIndex = 192
        '
        'Frm_company
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 571)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_company"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ตั้งค่าเริ่มต้นระบบ"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtBeginaccday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtBeginaccday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox.ResumeLayout(False)
        Me.GroupBox.PerformLayout()
        CType(Me.TxtLogclear.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyname As System.Windows.Forms.TextBox
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyaddr1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtCompanyaddr2 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanytel As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyfax As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanymail As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyweb As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanytax As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TxtCompanyreg As System.Windows.Forms.TextBox
    Friend WithEvents ComboRunningdoc As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents ComboClearText As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents TxtBeginaccday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ComboRunningdigit As System.Windows.Forms.ComboBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents GroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents ComboSeekauto As System.Windows.Forms.ComboBox
    Friend WithEvents TxtLogclear As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents ComboFormcolor As System.Windows.Forms.ComboBox
End Class
