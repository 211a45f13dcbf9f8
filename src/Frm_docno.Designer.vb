<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_docno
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_docno))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtMaindocref = New System.Windows.Forms.TextBox()
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.ToolStripAdd = New System.Windows.Forms.ToolStripButton()
        Me.TxtMaindocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.TxtSummarydocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TxtSummarydocref = New System.Windows.Forms.TextBox()
        Me.TxtTransferdocrun = New DevExpress.XtraEditors.CalcEdit()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTransferdocref = New System.Windows.Forms.TextBox()
        Me.TxtPersoncoderun = New DevExpress.XtraEditors.CalcEdit()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.TxtPersoncoderef = New System.Windows.Forms.TextBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip.SuspendLayout()
        CType(Me.TxtMaindocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtSummarydocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtTransferdocrun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtPersoncoderun.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label1.Location = New System.Drawing.Point(18, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 13)
        Me.Label1.TabIndex = 49
        Me.Label1.Text = "เลขที่บันทึกข้อมูลประจำวัน"
        '
        'TxtMaindocref
        '
        Me.TxtMaindocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtMaindocref.Location = New System.Drawing.Point(175, 19)
        Me.TxtMaindocref.MaxLength = 20
        Me.TxtMaindocref.Name = "TxtMaindocref"
        Me.TxtMaindocref.Size = New System.Drawing.Size(105, 20)
        Me.TxtMaindocref.TabIndex = 0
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
        'TxtMaindocrun
        '
        Me.TxtMaindocrun.Location = New System.Drawing.Point(291, 19)
        Me.TxtMaindocrun.Name = "TxtMaindocrun"
        Me.TxtMaindocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtMaindocrun.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtMaindocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMaindocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtMaindocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtMaindocrun.Size = New System.Drawing.Size(145, 20)
        Me.TxtMaindocrun.TabIndex = 1
        '
        'TxtSummarydocrun
        '
        Me.TxtSummarydocrun.Location = New System.Drawing.Point(291, 45)
        Me.TxtSummarydocrun.Name = "TxtSummarydocrun"
        Me.TxtSummarydocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtSummarydocrun.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtSummarydocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSummarydocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtSummarydocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtSummarydocrun.Size = New System.Drawing.Size(145, 20)
        Me.TxtSummarydocrun.TabIndex = 3
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label4.Location = New System.Drawing.Point(18, 49)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(106, 13)
        Me.Label4.TabIndex = 57
        Me.Label4.Text = "เลขที่บันทึกยอดยกมา"
        '
        'TxtSummarydocref
        '
        Me.TxtSummarydocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtSummarydocref.Location = New System.Drawing.Point(175, 45)
        Me.TxtSummarydocref.MaxLength = 20
        Me.TxtSummarydocref.Name = "TxtSummarydocref"
        Me.TxtSummarydocref.Size = New System.Drawing.Size(105, 20)
        Me.TxtSummarydocref.TabIndex = 2
        '
        'TxtTransferdocrun
        '
        Me.TxtTransferdocrun.Location = New System.Drawing.Point(291, 70)
        Me.TxtTransferdocrun.Name = "TxtTransferdocrun"
        Me.TxtTransferdocrun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtTransferdocrun.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtTransferdocrun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTransferdocrun.Properties.EditFormat.FormatString = "n2"
        Me.TxtTransferdocrun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtTransferdocrun.Size = New System.Drawing.Size(145, 20)
        Me.TxtTransferdocrun.TabIndex = 5
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 74)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(140, 13)
        Me.Label7.TabIndex = 66
        Me.Label7.Text = "เลขที่การโอนเงินระหว่างสมุด"
        '
        'TxtTransferdocref
        '
        Me.TxtTransferdocref.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtTransferdocref.Location = New System.Drawing.Point(175, 70)
        Me.TxtTransferdocref.MaxLength = 20
        Me.TxtTransferdocref.Name = "TxtTransferdocref"
        Me.TxtTransferdocref.Size = New System.Drawing.Size(105, 20)
        Me.TxtTransferdocref.TabIndex = 4
        '
        'TxtPersoncoderun
        '
        Me.TxtPersoncoderun.Location = New System.Drawing.Point(291, 96)
        Me.TxtPersoncoderun.Name = "TxtPersoncoderun"
        Me.TxtPersoncoderun.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtPersoncoderun.Properties.CloseUpKey = New DevExpress.Utils.KeyShortcut(System.Windows.Forms.Keys.F12)
        Me.TxtPersoncoderun.Properties.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPersoncoderun.Properties.EditFormat.FormatString = "n2"
        Me.TxtPersoncoderun.Properties.EditFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.TxtPersoncoderun.Size = New System.Drawing.Size(145, 20)
        Me.TxtPersoncoderun.TabIndex = 7
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label19.Location = New System.Drawing.Point(18, 98)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(91, 13)
        Me.Label19.TabIndex = 99
        Me.Label19.Text = "เลขที่รหัสพนักงาน"
        '
        'TxtPersoncoderef
        '
        Me.TxtPersoncoderef.AcceptsReturn = True
        Me.TxtPersoncoderef.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtPersoncoderef.Location = New System.Drawing.Point(175, 95)
        Me.TxtPersoncoderef.MaxLength = 20
        Me.TxtPersoncoderef.Name = "TxtPersoncoderef"
        Me.TxtPersoncoderef.Size = New System.Drawing.Size(105, 20)
        Me.TxtPersoncoderef.TabIndex = 6
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.TxtPersoncoderun)
        Me.GroupBox1.Controls.Add(Me.TxtPersoncoderef)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.TxtMaindocrun)
        Me.GroupBox1.Controls.Add(Me.TxtMaindocref)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.TxtSummarydocref)
        Me.GroupBox1.Controls.Add(Me.TxtSummarydocrun)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Controls.Add(Me.TxtTransferdocrun)
        Me.GroupBox1.Controls.Add(Me.TxtTransferdocref)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 34)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(818, 525)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        '
        'Frm_docno
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 571)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.GroupBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_docno"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "ตั้งค่าเลขที่เอกสาร"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        CType(Me.TxtMaindocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtSummarydocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtTransferdocrun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtPersoncoderun.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtMaindocref As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents TxtMaindocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents TxtSummarydocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtSummarydocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtTransferdocrun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTransferdocref As System.Windows.Forms.TextBox
    Friend WithEvents TxtPersoncoderun As DevExpress.XtraEditors.CalcEdit
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents TxtPersoncoderef As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
End Class
