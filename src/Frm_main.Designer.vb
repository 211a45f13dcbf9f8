<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_main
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_main))
        Me.MainRibbonControl = New DevComponents.DotNetBar.RibbonControl()
        Me.BtnCompany = New System.Windows.Forms.ToolStripButton()
        Me.BtnDocno = New System.Windows.Forms.ToolStripButton()
        Me.BtnAccsubcode = New System.Windows.Forms.ToolStripButton()
        Me.BtnBookcode = New System.Windows.Forms.ToolStripButton()
        Me.BtnProjectcode = New System.Windows.Forms.ToolStripButton()
        Me.BtnMaindata = New System.Windows.Forms.ToolStripButton()
        Me.BtnSummarydata = New System.Windows.Forms.ToolStripButton()
        Me.BtnTransfermoney = New System.Windows.Forms.ToolStripButton()
        Me.BtnRepdetail = New System.Windows.Forms.ToolStripButton()
        Me.BtnRepsummary = New System.Windows.Forms.ToolStripButton()
        Me.BtnRepanalysis = New System.Windows.Forms.ToolStripButton()
        Me.BtnShowanalysis = New System.Windows.Forms.ToolStripButton()
        Me.MainRibbonControl.SuspendLayout()
        Me.SuspendLayout()
        '
        'MainRibbonControl
        '
        Me.MainRibbonControl.Dock = System.Windows.Forms.DockStyle.Top
        Me.MainRibbonControl.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnCompany, Me.BtnDocno, Me.BtnAccsubcode, Me.BtnBookcode, Me.BtnProjectcode, Me.BtnMaindata, Me.BtnSummarydata, Me.BtnTransfermoney, Me.BtnRepdetail, Me.BtnRepsummary, Me.BtnRepanalysis, Me.BtnShowanalysis})
        Me.MainRibbonControl.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.MainRibbonControl.Location = New System.Drawing.Point(0, 0)
        Me.MainRibbonControl.Name = "MainRibbonControl"
        Me.MainRibbonControl.Size = New System.Drawing.Size(1000, 28)
        Me.MainRibbonControl.TabIndex = 0
        '
        'BtnCompany
        '
        Me.BtnCompany.Name = "BtnCompany"
        Me.BtnCompany.Text = "ตั้งค่าเริ่มต้นระบบ"
        '
        'BtnDocno
        '
        Me.BtnDocno.Name = "BtnDocno"
        Me.BtnDocno.Text = "ตั้งค่าเลขที่เอกสาร"
        '
        'BtnAccsubcode
        '
        Me.BtnAccsubcode.Name = "BtnAccsubcode"
        Me.BtnAccsubcode.Text = "รหัสบัญชีย่อย"
        '
        'BtnBookcode
        '
        Me.BtnBookcode.Name = "BtnBookcode"
        Me.BtnBookcode.Text = "รหัสสมุดธนาคาร/เงินสด"
        '
        'BtnProjectcode
        '
        Me.BtnProjectcode.Name = "BtnProjectcode"
        Me.BtnProjectcode.Text = "รหัสโครงการ"
        '
        'BtnMaindata
        '
        Me.BtnMaindata.Name = "BtnMaindata"
        Me.BtnMaindata.Text = "บันทึกข้อมูลประจำวัน"
        '
        'BtnSummarydata
        '
        Me.BtnSummarydata.Name = "BtnSummarydata"
        Me.BtnSummarydata.Text = "ยอดยกมาประจำปี"
        '
        'BtnTransfermoney
        '
        Me.BtnTransfermoney.Name = "BtnTransfermoney"
        Me.BtnTransfermoney.Text = "โอนเงินระหว่างสมุด"
        '
        'BtnRepdetail
        '
        Me.BtnRepdetail.Name = "BtnRepdetail"
        Me.BtnRepdetail.Text = "รายงานรายละเอียด"
        '
        'BtnRepsummary
        '
        Me.BtnRepsummary.Name = "BtnRepsummary"
        Me.BtnRepsummary.Text = "รายงานสรุป"
        '
        'BtnRepanalysis
        '
        Me.BtnRepanalysis.Name = "BtnRepanalysis"
        Me.BtnRepanalysis.Text = "รายงานเชิงวิเคราะห์"
        '
        'BtnShowanalysis
        '
        Me.BtnShowanalysis.Name = "BtnShowanalysis"
        Me.BtnShowanalysis.Text = "Dash Board"
        '
        'Frm_main
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1000, 600)
        Me.Controls.Add(Me.MainRibbonControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "DralaRio.NET"
        Me.MainRibbonControl.ResumeLayout(False)
        Me.MainRibbonControl.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MainRibbonControl As DevComponents.DotNetBar.RibbonControl
    Friend WithEvents BtnCompany As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnDocno As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnAccsubcode As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnBookcode As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnProjectcode As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnMaindata As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnSummarydata As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnTransfermoney As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnRepdetail As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnRepsummary As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnRepanalysis As System.Windows.Forms.ToolStripButton
    Friend WithEvents BtnShowanalysis As System.Windows.Forms.ToolStripButton

End Class
