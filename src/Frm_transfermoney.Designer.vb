<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_transfermoney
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_transfermoney))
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
        Me.BtnSeekBookcodesrc = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtBookcodesrc = New System.Windows.Forms.TextBox()
        Me.BtnSeekProject = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtProjectcode = New System.Windows.Forms.TextBox()
        Me.TxtTransmoney = New DevExpress.XtraEditors.CalcEdit()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.TxtComments = New System.Windows.Forms.TextBox()
        Me.BtnAutorun = New System.Windows.Forms.Button()
        Me.TxtAccmaincode = New System.Windows.Forms.TextBox()
        Me.BtnSeekBookcodedes = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtBookcodedes = New System.Windows.Forms.TextBox()
        Me.LabelBookdesdes = New System.Windows.Forms.Label()
        Me.LabelBookdessrc = New System.Windows.Forms.Label()
        Me.LabelProjectdes = New System.Windows.Forms.Label()
        Me.ToolStrip.SuspendLayout()
        CType(Me.PictureBoxBg, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTransmoney.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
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
        Me.Label1.Location = New System.Drawing.Point(11, 131)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(69, 13)
        Me.Label1.TabIndex = 54
        Me.Label1.Text = "รหัสบัญชีหลัก"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label3.Location = New System.Drawing.Point(10, 157)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(43, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "รายการ"
        '
        'TxtPart1
        '
        Me.TxtPart1.Location = New System.Drawing.Point(107, 154)
        Me.TxtPart1.MaxLength = 200
        Me.TxtPart1.Name = "TxtPart1"
        Me.TxtPart1.Size = New System.Drawing.Size(425, 20)
        Me.TxtPart1.TabIndex = 5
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
        Me.BtnSeekaccsub.Location = New System.Drawing.Point(260, 73)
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
        Me.Label2.Location = New System.Drawing.Point(11, 78)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 60
        Me.Label2.Text = "รหัสบัญชีย่อย"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(11, 105)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(61, 13)
        Me.Label4.TabIndex = 61
        Me.Label4.Text = "รายละเอียด"
        '
        'TxtAccsubcode
        '
        Me.TxtAccsubcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccsubcode.Location = New System.Drawing.Point(107, 75)
        Me.TxtAccsubcode.MaxLength = 15
        Me.TxtAccsubcode.Name = "TxtAccsubcode"
        Me.TxtAccsubcode.Size = New System.Drawing.Size(147, 20)
        Me.TxtAccsubcode.TabIndex = 2
        '
        'TxtAccsubdes
        '
        Me.TxtAccsubdes.Location = New System.Drawing.Point(107, 102)
        Me.TxtAccsubdes.MaxLength = 150
        Me.TxtAccsubdes.Name = "TxtAccsubdes"
        Me.TxtAccsubdes.Size = New System.Drawing.Size(425, 20)
        Me.TxtAccsubdes.TabIndex = 3
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(290, 46)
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
        Me.Label6.Location = New System.Drawing.Point(11, 52)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(66, 13)
        Me.Label6.TabIndex = 67
        Me.Label6.Text = "เลขที่เอกสาร"
        '
        'TxtDocno
        '
        Me.TxtDocno.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtDocno.Location = New System.Drawing.Point(107, 48)
        Me.TxtDocno.MaxLength = 15
        Me.TxtDocno.Name = "TxtDocno"
        Me.TxtDocno.Size = New System.Drawing.Size(147, 20)
        Me.TxtDocno.TabIndex = 0
        '
        'TxtPart2
        '
        Me.TxtPart2.Location = New System.Drawing.Point(107, 180)
        Me.TxtPart2.MaxLength = 200
        Me.TxtPart2.Name = "TxtPart2"
        Me.TxtPart2.Size = New System.Drawing.Size(425, 20)
        Me.TxtPart2.TabIndex = 6
        '
        'TxtDays
        '
        Me.TxtDays.EditValue = New Date(2006, 2, 6, 0, 0, 0, 0)
        Me.TxtDays.Location = New System.Drawing.Point(395, 49)
        Me.TxtDays.Name = "TxtDays"
        Me.TxtDays.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtDays.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtDays.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton()})
        Me.TxtDays.Size = New System.Drawing.Size(137, 20)
        Me.TxtDays.TabIndex = 1
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(348, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(28, 13)
        Me.Label11.TabIndex = 275
        Me.Label11.Text = "วันที่"
        '
        'BtnSeekBookcodesrc
        '
        Me.BtnSeekBookcodesrc.Image = CType(resources.GetObject("BtnSeekBookcodesrc.Image"), System.Drawing.Image)
        Me.BtnSeekBookcodesrc.Location = New System.Drawing.Point(260, 204)
        Me.BtnSeekBookcodesrc.Name = "BtnSeekBookcodesrc"
        Me.BtnSeekBookcodesrc.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBookcodesrc.TabIndex = 277
        Me.BtnSeekBookcodesrc.TabStop = False
        Me.BtnSeekBookcodesrc.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(11, 209)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(78, 13)
        Me.Label7.TabIndex = 278
        Me.Label7.Text = "รหัสสมุดต้นทาง"
        '
        'TxtBookcodesrc
        '
        Me.TxtBookcodesrc.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookcodesrc.Location = New System.Drawing.Point(107, 206)
        Me.TxtBookcodesrc.MaxLength = 15
        Me.TxtBookcodesrc.Name = "TxtBookcodesrc"
        Me.TxtBookcodesrc.Size = New System.Drawing.Size(147, 20)
        Me.TxtBookcodesrc.TabIndex = 7
        '
        'BtnSeekProject
        '
        Me.BtnSeekProject.Image = CType(resources.GetObject("BtnSeekProject.Image"), System.Drawing.Image)
        Me.BtnSeekProject.Location = New System.Drawing.Point(260, 290)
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
        Me.Label8.Location = New System.Drawing.Point(11, 295)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(67, 13)
        Me.Label8.TabIndex = 281
        Me.Label8.Text = "รหัสโครงการ"
        '
        'TxtProjectcode
        '
        Me.TxtProjectcode.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtProjectcode.Location = New System.Drawing.Point(107, 292)
        Me.TxtProjectcode.MaxLength = 15
        Me.TxtProjectcode.Name = "TxtProjectcode"
        Me.TxtProjectcode.Size = New System.Drawing.Size(147, 20)
        Me.TxtProjectcode.TabIndex = 9
        '
        'TxtTransmoney
        '
        Me.TxtTransmoney.Location = New System.Drawing.Point(107, 335)
        Me.TxtTransmoney.Name = "TxtTransmoney"
        Me.TxtTransmoney.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTransmoney.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTransmoney.Properties.DisplayFormat.FormatString = "n2"
        Me.TxtTransmoney.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTransmoney.Properties.EditFormat.FormatString = "n2"
        Me.TxtTransmoney.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTransmoney.Properties.Mask.EditMask = "n2"
        Me.TxtTransmoney.Size = New System.Drawing.Size(147, 20)
        Me.TxtTransmoney.TabIndex = 10
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label18.Location = New System.Drawing.Point(11, 338)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(58, 13)
        Me.Label18.TabIndex = 303
        Me.Label18.Text = "จำนวนเงิน"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label5.Location = New System.Drawing.Point(11, 364)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(52, 13)
        Me.Label5.TabIndex = 307
        Me.Label5.Text = "หมายเหตุ"
        '
        'TxtComments
        '
        Me.TxtComments.Location = New System.Drawing.Point(107, 361)
        Me.TxtComments.MaxLength = 150
        Me.TxtComments.Name = "TxtComments"
        Me.TxtComments.Size = New System.Drawing.Size(425, 20)
        Me.TxtComments.TabIndex = 11
        '
        'BtnAutorun
        '
        Me.BtnAutorun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.BtnAutorun.ForeColor = System.Drawing.Color.Blue
        Me.BtnAutorun.Location = New System.Drawing.Point(260, 46)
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
        Me.TxtAccmaincode.Location = New System.Drawing.Point(107, 128)
        Me.TxtAccmaincode.MaxLength = 15
        Me.TxtAccmaincode.Name = "TxtAccmaincode"
        Me.TxtAccmaincode.Size = New System.Drawing.Size(147, 20)
        Me.TxtAccmaincode.TabIndex = 4
        '
        'BtnSeekBookcodedes
        '
        Me.BtnSeekBookcodedes.Image = CType(resources.GetObject("BtnSeekBookcodedes.Image"), System.Drawing.Image)
        Me.BtnSeekBookcodedes.Location = New System.Drawing.Point(260, 247)
        Me.BtnSeekBookcodedes.Name = "BtnSeekBookcodedes"
        Me.BtnSeekBookcodedes.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeekBookcodedes.TabIndex = 311
        Me.BtnSeekBookcodedes.TabStop = False
        Me.BtnSeekBookcodedes.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label10.Location = New System.Drawing.Point(11, 252)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(88, 13)
        Me.Label10.TabIndex = 312
        Me.Label10.Text = "รหัสสมุดปลายทาง"
        '
        'TxtBookcodedes
        '
        Me.TxtBookcodedes.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtBookcodedes.Location = New System.Drawing.Point(107, 249)
        Me.TxtBookcodedes.MaxLength = 15
        Me.TxtBookcodedes.Name = "TxtBookcodedes"
        Me.TxtBookcodedes.Size = New System.Drawing.Size(147, 20)
        Me.TxtBookcodedes.TabIndex = 8
        '
        'LabelBookdesdes
        '
        Me.LabelBookdesdes.AutoSize = True
        Me.LabelBookdesdes.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelBookdesdes.Location = New System.Drawing.Point(107, 274)
        Me.LabelBookdesdes.Name = "LabelBookdesdes"
        Me.LabelBookdesdes.Size = New System.Drawing.Size(21, 13)
        Me.LabelBookdesdes.TabIndex = 314
        Me.LabelBookdesdes.Text = "XX"
        '
        'LabelBookdessrc
        '
        Me.LabelBookdessrc.AutoSize = True
        Me.LabelBookdessrc.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelBookdessrc.Location = New System.Drawing.Point(107, 231)
        Me.LabelBookdessrc.Name = "LabelBookdessrc"
        Me.LabelBookdessrc.Size = New System.Drawing.Size(21, 13)
        Me.LabelBookdessrc.TabIndex = 313
        Me.LabelBookdessrc.Text = "XX"
        '
        'LabelProjectdes
        '
        Me.LabelProjectdes.AutoSize = True
        Me.LabelProjectdes.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.LabelProjectdes.Location = New System.Drawing.Point(107, 317)
        Me.LabelProjectdes.Name = "LabelProjectdes"
        Me.LabelProjectdes.Size = New System.Drawing.Size(21, 13)
        Me.LabelProjectdes.TabIndex = 315
        Me.LabelProjectdes.Text = "XX"
        '
        'Frm_transfermoney
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 571)
        Me.Controls.Add(Me.LabelProjectdes)
        Me.Controls.Add(Me.LabelBookdesdes)
        Me.Controls.Add(Me.LabelBookdessrc)
        Me.Controls.Add(Me.BtnSeekBookcodedes)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.TxtBookcodedes)
        Me.Controls.Add(Me.TxtAccmaincode)
        Me.Controls.Add(Me.BtnAutorun)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.TxtComments)
        Me.Controls.Add(Me.TxtTransmoney)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.BtnSeekProject)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtProjectcode)
        Me.Controls.Add(Me.BtnSeekBookcodesrc)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtBookcodesrc)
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
        Me.Name = "Frm_transfermoney"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "บันทึกการโอนเงินระหว่างสมุด"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.PictureBoxBg, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtDays.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTransmoney.Properties, System.ComponentModel.ISupportInitialize).EndInit()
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
    Friend WithEvents BtnSeekBookcodesrc As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtBookcodesrc As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekProject As System.Windows.Forms.Button
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtProjectcode As System.Windows.Forms.TextBox
    Friend WithEvents TxtTransmoney As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TxtComments As System.Windows.Forms.TextBox
    Friend WithEvents BtnAutorun As System.Windows.Forms.Button
    Friend WithEvents TxtAccmaincode As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeekBookcodedes As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtBookcodedes As System.Windows.Forms.TextBox
    Public WithEvents LabelBookdesdes As System.Windows.Forms.Label
    Public WithEvents LabelBookdessrc As System.Windows.Forms.Label
    Public WithEvents LabelProjectdes As System.Windows.Forms.Label
End Class
