<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_maindata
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_maindata))
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripClear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripDesign = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtPart1 = New System.Windows.Forms.TextBox()
        Me.PictureBoxBg = New System.Windows.Forms.PictureBox()
        Me.BtnSeekaccsub = New System.Windows.Forms.Button()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtAccsubcode = New System.Windows.Forms.TextBox()
        Me.TxtAccsubdes = New System.Windows.Forms.TextBox()
        Me.BtnSeek = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtDocno = New System.Windows.Forms.TextBox()
        Me.TxtPart2 = New System.Windows.Forms.TextBox()
        Me.TxtDays = New DevExpress.XtraEditors.DateEdit()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.BtnSeekBook = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtBookcode = New System.Windows.Forms.TextBox()
        Me.BtnSeekProject = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtProjectcode = New System.Windows.Forms.TextBox()
        Me.TxtRecvmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.TxtPaymoney = New DevExpress.XtraEditors.CalcEdit()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.TxtRefdoc = New System.Windows.Forms.TextBox()
        Me.BtnAutorun = New System.Windows.Forms.Button()
        Me.TxtAccmaincode = New System.Windows.Forms.TextBox()
        Me.LabelBookdes = New System.Windows.Forms.Label()
        Me.LabelProjectdes = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBoxBg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtRecvmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPaymoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripSave, Me.ToolStripDel, Me.ToolStripSeparator1, Me.ToolStripClear, Me.ToolStripPrint, Me.ToolStripDesign, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(842, 31)
        Me.ToolStrip.TabIndex = 0
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripSave
        '
        Me.ToolStripSave.Image = CType(resources.GetObject("ToolStripSave.Image"), System.Drawing.Image)
        Me.ToolStripSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSave.Name = "ToolStripSave"
        Me.ToolStripSave.Size = New System.Drawing.Size(87, 28)
        Me.ToolStripSave.Text = "บันทึก (F2)"
        Me.ToolStripSave.ToolTipText = "บันทึกข้อมูล"
        '
        'ToolStripDel
        '
        Me.ToolStripDel.Image = CType(resources.GetObject("ToolStripDel.Image"), System.Drawing.Image)
        Me.ToolStripDel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDel.Name = "ToolStripDel"
        Me.ToolStripDel.Size = New System.Drawing.Size(71, 28)
        Me.ToolStripDel.Text = "ลบ (F3)"
        Me.ToolStripDel.ToolTipText = "ลบข้อมูล"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripClear
        '
        Me.ToolStripClear.Image = CType(resources.GetObject("ToolStripClear.Image"), System.Drawing.Image)
        Me.ToolStripClear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripClear.Name = "ToolStripClear"
        Me.ToolStripClear.Size = New System.Drawing.Size(74, 28)
        Me.ToolStripClear.Text = "ล้าง (F4)"
        Me.ToolStripClear.ToolTipText = "ล้างข้อความ"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(81, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5)"
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
        '
        'ToolStripDesign
        '
        Me.ToolStripDesign.Image = CType(resources.GetObject("ToolStripDesign.Image"), System.Drawing.Image)
        Me.ToolStripDesign.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDesign.Name = "ToolStripDesign"
        Me.ToolStripDesign.Size = New System.Drawing.Size(99, 28)
        Me.ToolStripDesign.Text = "ออกแบบ (F6)"
        Me.ToolStripDesign.ToolTipText = "ออกแบบรายงาน"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 31)
        '
        'ToolStripExit
        '
        Me.ToolStripExit.Image = CType(resources.GetObject("ToolStripExit.Image"), System.Drawing.Image)
        Me.ToolStripExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripExit.Name = "ToolStripExit"
        Me.ToolStripExit.Size = New System.Drawing.Size(77, 28)
        Me.ToolStripExit.Text = "ออก (F9)"
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(8, 124)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "รหัสบัญชีหลัก"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(8, 150)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "รายการ"
        '
        'TxtPart1
        '
        Me.TxtPart1.Location = New System.Drawing.Point(134, 147)
        Me.TxtPart1.MaxLength = 200
        Me.TxtPart1.Name = "TxtPart1"
        Me.TxtPart1.Size = New System.Drawing.Size(417, 20)
        Me.TxtPart1.TabIndex = 6
        '
        'PictureBoxBg
        '
        Me.PictureBoxBg.Image = CType(resources.GetObject("PictureBoxBg.Image"), System.Drawing.Image)
        Me.PictureBoxBg.Location = New System.Drawing.Point(794, 525)
        Me.PictureBoxBg.Name = "PictureBoxBg"
        Me.PictureBoxBg.Size = New System.Drawing.Size(49, 47)
        Me.PictureBoxBg.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBoxBg.TabIndex = 56
        Me.PictureBoxBg.TabStop = False
        '
        'BtnSeekaccsub
        '
        Me.BtnSeekaccsub.Image = CType(resources.GetObject("BtnSeekaccsub.Image"), System.Drawing.Image)
        Me.BtnSeekaccsub.Location = New System.Drawing.Point(287, 66)
        Me.BtnSeekaccsub.Name = "BtnSeekaccsub"
        Me.BtnSeekaccsub.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekaccsub.TabIndex = 58
        Me.BtnSeekaccsub.TabStop = False
        Me.BtnSeekaccsub.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label2.Location = New System.Drawing.Point(8, 71)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "รหัสบัญชีย่อย"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(8, 98)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "รายละเอียด"
        '
        'TxtAccsubcode
        '
        Me.TxtAccsubcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccsubcode.Location = New System.Drawing.Point(134, 68)
        Me.TxtAccsubcode.MaxLength = 15
        Me.TxtAccsubcode.Name = "TxtAccsubcode"
        Me.TxtAccsubcode.Size = New System.Drawing.Size(147, 20)
        Me.TxtAccsubcode.TabIndex = 3
        '
        'TxtAccsubdes
        '
        Me.TxtAccsubdes.Location = New System.Drawing.Point(134, 95)
        Me.TxtAccsubdes.MaxLength = 150
        Me.TxtAccsubdes.Name = "TxtAccsubdes"
        Me.TxtAccsubdes.Size = New System.Drawing.Size(417, 20)
        Me.TxtAccsubdes.TabIndex = 4
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(317, 39)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 66
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label6.Location = New System.Drawing.Point(9, 45)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "เลขที่เอกสาร"
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(134, 41)
        Me.TxtDocno.MaxLength = 15
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(147, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'TxtPart2
        '
        Me.TxtPart2.Location = New System.Drawing.Point(134, 173)
        Me.TxtPart2.MaxLength = 200
        Me.TxtPart2.Name = "TxtPart2"
        Me.TxtPart2.Size = New System.Drawing.Size(417, 20)
        Me.TxtPart2.TabIndex = 7
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDays.Location = New System.Drawing.Point(405, 42)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(146, 20)
        Me.TxtDays.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(371, 45)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 275
        Me.Label11.Text = "วันที่"
        '
        'BtnSeekBook
        '
        Me.BtnSeekBook.Image = CType(resources.GetObject("BtnSeekBook.Image"), System.Drawing.Image)
        Me.BtnSeekBook.Location = New System.Drawing.Point(287, 197)
        Me.BtnSeekBook.Name = "BtnSeekBook"
        Me.BtnSeekBook.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBook.TabIndex = 277
        Me.BtnSeekBook.TabStop = False
        Me.BtnSeekBook.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(9, 202)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(119, 13)
        Me.Label7.TabIndex = 278
        Me.Label7.Text = "รหัสสมุดธนาคาร/เงินสด"
        '
        'TxtBookcode
        '
        Me.TxtBookcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookcode.Location = New System.Drawing.Point(134, 199)
        Me.TxtBookcode.MaxLength = 15
        Me.TxtBookcode.Name = "TxtBookcode"
        Me.TxtBookcode.Size = New System.Drawing.Size(147, 20)
        Me.TxtBookcode.TabIndex = 8
        '
        'BtnSeekProject
        '
        Me.BtnSeekProject.Image = CType(resources.GetObject("BtnSeekProject.Image"), System.Drawing.Image)
        Me.BtnSeekProject.Location = New System.Drawing.Point(287, 238)
        Me.BtnSeekProject.Name = "BtnSeekProject"
        Me.BtnSeekProject.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekProject.TabIndex = 280
        Me.BtnSeekProject.TabStop = False
        Me.BtnSeekProject.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label8.Location = New System.Drawing.Point(8, 243)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 281
        Me.Label8.Text = "รหัสโครงการ"
        '
        'TxtProjectcode
        '
        Me.TxtProjectcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProjectcode.Location = New System.Drawing.Point(134, 240)
        Me.TxtProjectcode.MaxLength = 15
        Me.TxtProjectcode.Name = "TxtProjectcode"
        Me.TxtProjectcode.Size = New System.Drawing.Size(147, 20)
        Me.TxtProjectcode.TabIndex = 9
        '
        'TxtRecvmoney
        '
        Me.TxtRecvmoney.Location = New System.Drawing.Point(134, 281)
        Me.TxtRecvmoney.Name = "TxtRecvmoney"
        Me.TxtRecvmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtRecvmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtRecvmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtRecvmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtRecvmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtRecvmoney.Properties.Mask.EditMask = "n2"
        Me.TxtRecvmoney.Size = New System.Drawing.Size(147, 20)
        Me.TxtRecvmoney.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label18.Location = New System.Drawing.Point(8, 284)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(71, 13)
        Me.Label18.TabIndex = 303
        Me.Label18.Text = "จำนวนเงินรับ"
        '
        'TxtPaymoney
        '
        Me.TxtPaymoney.Location = New System.Drawing.Point(405, 281)
        Me.TxtPaymoney.Name = "TxtPaymoney"
        Me.TxtPaymoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPaymoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtPaymoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtPaymoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaymoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtPaymoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPaymoney.Properties.Mask.EditMask = "n2"
        Me.TxtPaymoney.Size = New System.Drawing.Size(146, 20)
        Me.TxtPaymoney.TabIndex = 11
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label9.Location = New System.Drawing.Point(323, 284)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(76, 13)
        Me.Label9.TabIndex = 305
        Me.Label9.Text = "จำนวนเงินจ่าย"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(8, 309)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 307
        Me.Label5.Text = "หมายเหตุ"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(134, 307)
        Me.TxtComments.MaxLength = 150
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(417, 20)
        Me.TxtComments.TabIndex = 12
        '
        'TxtRefdoc
        '
        Me.TxtRefdoc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtRefdoc.Location = New System.Drawing.Point(134, 333)
        Me.TxtRefdoc.MaxLength = 15
        Me.TxtRefdoc.Name = "TxtRefdoc"
        Me.TxtRefdoc.Size = New System.Drawing.Size(147, 20)
        Me.TxtRefdoc.TabIndex = 2
        Me.TxtRefdoc.Visible = False
        '
        'BtnAutorun
        '
        Me.BtnAutorun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAutorun.ForeColor = System.Drawing.Color.Blue
        Me.BtnAutorun.Location = New System.Drawing.Point(287, 39)
        Me.BtnAutorun.Name = "BtnAutorun"
        Me.BtnAutorun.Size = New System.Drawing.Size(27, 23)
        Me.BtnAutorun.TabIndex = 309
        Me.BtnAutorun.TabStop = False
        Me.BtnAutorun.Text = "R"
        Me.BtnAutorun.UseVisualStyleBackColor = True
        '
        'TxtAccmaincode
        '
        Me.TxtAccmaincode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccmaincode.Location = New System.Drawing.Point(134, 121)
        Me.TxtAccmaincode.MaxLength = 15
        Me.TxtAccmaincode.Name = "TxtAccmaincode"
        Me.TxtAccmaincode.Size = New System.Drawing.Size(147, 20)
        Me.TxtAccmaincode.TabIndex = 5
        '
        'LabelBookdes
        '
        Me.LabelBookdes.AutoSize = True
        Me.LabelBookdes.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelBookdes.Location = New System.Drawing.Point(131, 222)
        Me.LabelBookdes.Name = "LabelBookdes"
        Me.LabelBookdes.Size = New System.Drawing.Size(21, 13)
        Me.LabelBookdes.TabIndex = 310
        Me.LabelBookdes.Text = "XX"
        '
        'LabelProjectdes
        '
        Me.LabelProjectdes.AutoSize = True
        Me.LabelProjectdes.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelProjectdes.Location = New System.Drawing.Point(131, 265)
        Me.LabelProjectdes.Name = "LabelProjectdes"
        Me.LabelProjectdes.Size = New System.Drawing.Size(21, 13)
        Me.LabelProjectdes.TabIndex = 311
        Me.LabelProjectdes.Text = "XX"
        '
        'Frm_maindata
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 571)
        Me.Controls.Add(Me.LabelProjectdes)
        Me.Controls.Add(Me.LabelBookdes)
        Me.Controls.Add(Me.TxtAccmaincode)
        Me.Controls.Add(Me.BtnAutorun)
        Me.Controls.Add(Me.TxtRefdoc)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtComments)
        Me.Controls.Add(Me.TxtPaymoney)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.TxtRecvmoney)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.BtnSeekProject)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtProjectcode)
        Me.Controls.Add(Me.BtnSeekBook)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtBookcode)
        Me.Controls.Add(Me.TxtDays)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtPart2)
        Me.Controls.Add(Me.BtnSeek)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtDocno)
        Me.Controls.Add(Me.BtnSeekaccsub)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtAccsubcode)
        Me.Controls.Add(Me.TxtAccsubdes)
        Me.Controls.Add(Me.PictureBoxBg)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtPart1)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_maindata"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกข้อมูลประจำวัน"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBoxBg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtRecvmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPaymoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripClear As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripDesign As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtPart1 As System.Windows.Forms.TextBox
    Friend WithEvents PictureBoxBg As System.Windows.Forms.PictureBox
    Friend WithEvents BtnSeekaccsub As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtAccsubcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtAccsubdes As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDocno As System.Windows.Forms.TextBox
    Friend WithEvents TxtPart2 As System.Windows.Forms.TextBox
    Friend WithEvents TxtDays As DevExpress.XtraEditors.DateEdit
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents BtnSeekBook As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtBookcode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekProject As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtProjectcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtRecvmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents TxtPaymoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents TxtRefdoc As System.Windows.Forms.TextBox
    Friend WithEvents BtnAutorun As System.Windows.Forms.Button
    Friend WithEvents TxtAccmaincode As System.Windows.Forms.TextBox
    Public WithEvents LabelBookdes As System.Windows.Forms.Label
    Public WithEvents LabelProjectdes As System.Windows.Forms.Label
End Class
