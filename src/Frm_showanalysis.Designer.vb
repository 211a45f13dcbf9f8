<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_showanalysis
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Frm_showanalysis))
        Dim XyDiagram1 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series1 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim LineSeriesView1 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView
        Dim PointSeriesLabel1 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim Series2 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Dim LineSeriesView2 As DevExpress.XtraCharts.LineSeriesView = New DevExpress.XtraCharts.LineSeriesView
        Dim PointSeriesLabel2 As DevExpress.XtraCharts.PointSeriesLabel = New DevExpress.XtraCharts.PointSeriesLabel
        Dim XyDiagram2 As DevExpress.XtraCharts.XYDiagram = New DevExpress.XtraCharts.XYDiagram
        Dim Series3 As DevExpress.XtraCharts.Series = New DevExpress.XtraCharts.Series
        Me.ToolStrip = New System.Windows.Forms.ToolStrip
        Me.ToolStripPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripExit = New System.Windows.Forms.ToolStripButton
        Me.PrintForm = New Microsoft.VisualBasic.PowerPacks.Printing.PrintForm(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.Button1 = New System.Windows.Forms.Button
        Me.TxtYear1 = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.LabelSumTotal = New System.Windows.Forms.Label
        Me.LabelSumpay = New System.Windows.Forms.Label
        Me.LabelSumRecv = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ChartCurrstatus = New DevExpress.XtraCharts.ChartControl
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Button2 = New System.Windows.Forms.Button
        Me.TxtYear2 = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.ChartProfit = New DevExpress.XtraCharts.ChartControl
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.BtnCal = New System.Windows.Forms.Button
        Me.TxtCurrday = New DevExpress.XtraEditors.DateEdit
        Me.Label3 = New System.Windows.Forms.Label
        Me.LabelSumremain = New System.Windows.Forms.Label
        Me.GridControl = New DevExpress.XtraGrid.GridControl
        Me.GridView = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Bookcode = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Bookdes1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Bookdes2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Bookdes3 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Recvmoney = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Paymoney = New DevExpress.XtraGrid.Columns.GridColumn
        Me.Forward = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit1 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridView1 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.Label8 = New System.Windows.Forms.Label
        Me.GridControlIncome = New DevExpress.XtraGrid.GridControl
        Me.GridViewIncome = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn1 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn2 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn5 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit2 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridView3 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Button3 = New System.Windows.Forms.Button
        Me.TxtYear3 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.GridControlPay = New DevExpress.XtraGrid.GridControl
        Me.GridViewPay = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.GridColumn8 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn9 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.GridColumn13 = New DevExpress.XtraGrid.Columns.GridColumn
        Me.RepositoryItemTextEdit3 = New DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
        Me.GridView4 = New DevExpress.XtraGrid.Views.Grid.GridView
        Me.Button4 = New System.Windows.Forms.Button
        Me.TxtYear4 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.TabPage6 = New System.Windows.Forms.TabPage
        Me.Button6 = New System.Windows.Forms.Button
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Button5 = New System.Windows.Forms.Button
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label13 = New System.Windows.Forms.Label
        Me.TxtAccmaincodepayment = New System.Windows.Forms.TextBox
        Me.TxtAccmaindespayment = New System.Windows.Forms.TextBox
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.BtnSeek = New System.Windows.Forms.Button
        Me.Label11 = New System.Windows.Forms.Label
        Me.Label12 = New System.Windows.Forms.Label
        Me.TxtAccmaincodeincome = New System.Windows.Forms.TextBox
        Me.TxtAccmaindesincome = New System.Windows.Forms.TextBox
        Me.ToolStrip.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        CType(Me.ChartCurrstatus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        CType(Me.TxtCurrday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TxtCurrday.Properties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        CType(Me.GridControlIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewIncome, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.GridControlPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridViewPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = CType(resources.GetObject("ToolStrip.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripPrint, Me.ToolStripSeparator2, Me.ToolStripExit})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Size = New System.Drawing.Size(842, 31)
        Me.ToolStrip.TabIndex = 1
        Me.ToolStrip.Text = "เพิ่ม"
        '
        'ToolStripPrint
        '
        Me.ToolStripPrint.Image = CType(resources.GetObject("ToolStripPrint.Image"), System.Drawing.Image)
        Me.ToolStripPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripPrint.Name = "ToolStripPrint"
        Me.ToolStripPrint.Size = New System.Drawing.Size(84, 28)
        Me.ToolStripPrint.Text = "พิมพ์ (F5) "
        Me.ToolStripPrint.ToolTipText = "พิมพ์ข้อมูล"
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
        Me.ToolStripExit.Size = New System.Drawing.Size(80, 28)
        Me.ToolStripExit.Text = "ออก (F9) "
        Me.ToolStripExit.ToolTipText = "กลับสู่โปรแกรมหลัก"
        '
        'PrintForm
        '
        Me.PrintForm.DocumentName = "document"
        Me.PrintForm.Form = Me
        Me.PrintForm.PrintAction = System.Drawing.Printing.PrintAction.PrintToPrinter
        Me.PrintForm.PrinterSettings = CType(resources.GetObject("PrintForm.PrinterSettings"), System.Drawing.Printing.PrinterSettings)
        Me.PrintForm.PrintFileName = Nothing
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Button1)
        Me.TabPage1.Controls.Add(Me.TxtYear1)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.LabelSumTotal)
        Me.TabPage1.Controls.Add(Me.LabelSumpay)
        Me.TabPage1.Controls.Add(Me.LabelSumRecv)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.ChartCurrstatus)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(834, 514)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "สถานะการเงิน"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Image = CType(resources.GetObject("Button1.Image"), System.Drawing.Image)
        Me.Button1.Location = New System.Drawing.Point(193, 11)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(38, 28)
        Me.Button1.TabIndex = 287
        Me.Button1.Tag = ""
        Me.Button1.UseVisualStyleBackColor = True
        '
        'TxtYear1
        '
        Me.TxtYear1.Location = New System.Drawing.Point(87, 16)
        Me.TxtYear1.Name = "TxtYear1"
        Me.TxtYear1.Size = New System.Drawing.Size(100, 20)
        Me.TxtYear1.TabIndex = 42
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(8, 19)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(68, 13)
        Me.Label4.TabIndex = 41
        Me.Label4.Text = "ข้อมูลประจำปี"
        '
        'LabelSumTotal
        '
        Me.LabelSumTotal.AutoSize = True
        Me.LabelSumTotal.ForeColor = System.Drawing.Color.Green
        Me.LabelSumTotal.Location = New System.Drawing.Point(552, 487)
        Me.LabelSumTotal.Name = "LabelSumTotal"
        Me.LabelSumTotal.Size = New System.Drawing.Size(52, 13)
        Me.LabelSumTotal.TabIndex = 40
        Me.LabelSumTotal.Text = "คงเหลือ : "
        '
        'LabelSumpay
        '
        Me.LabelSumpay.AutoSize = True
        Me.LabelSumpay.ForeColor = System.Drawing.Color.Red
        Me.LabelSumpay.Location = New System.Drawing.Point(351, 487)
        Me.LabelSumpay.Name = "LabelSumpay"
        Me.LabelSumpay.Size = New System.Drawing.Size(78, 13)
        Me.LabelSumpay.TabIndex = 39
        Me.LabelSumpay.Text = "รวมค่าใช้จ่าย : "
        '
        'LabelSumRecv
        '
        Me.LabelSumRecv.AutoSize = True
        Me.LabelSumRecv.ForeColor = System.Drawing.Color.Blue
        Me.LabelSumRecv.Location = New System.Drawing.Point(165, 487)
        Me.LabelSumRecv.Name = "LabelSumRecv"
        Me.LabelSumRecv.Size = New System.Drawing.Size(66, 13)
        Me.LabelSumRecv.TabIndex = 38
        Me.LabelSumRecv.Text = "รวมรายได้ : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(361, 467)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(126, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "กราฟรายได้และค่าใช้จ่าย"
        '
        'ChartCurrstatus
        '
        XyDiagram1.AxisX.Range.SideMarginsEnabled = True
        XyDiagram1.AxisY.Range.SideMarginsEnabled = True
        Me.ChartCurrstatus.Diagram = XyDiagram1
        Me.ChartCurrstatus.Location = New System.Drawing.Point(8, 55)
        Me.ChartCurrstatus.Name = "ChartCurrstatus"
        Me.ChartCurrstatus.PaletteName = "Equity"
        Series1.Name = "Income"
        LineSeriesView1.LineMarkerOptions.Size = 5
        LineSeriesView1.Color = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Series1.View = LineSeriesView1
        PointSeriesLabel1.Visible = False
        Series1.Label = PointSeriesLabel1
        Series2.Name = "Payment"
        LineSeriesView2.LineMarkerOptions.Size = 5
        LineSeriesView2.Color = System.Drawing.Color.Red
        Series2.View = LineSeriesView2
        PointSeriesLabel2.Visible = False
        Series2.Label = PointSeriesLabel2
        Me.ChartCurrstatus.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series1, Series2}
        Me.ChartCurrstatus.Size = New System.Drawing.Size(818, 398)
        Me.ChartCurrstatus.TabIndex = 36
        '
        'TabControl
        '
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Controls.Add(Me.TabPage2)
        Me.TabControl.Controls.Add(Me.TabPage3)
        Me.TabControl.Controls.Add(Me.TabPage4)
        Me.TabControl.Controls.Add(Me.TabPage5)
        Me.TabControl.Controls.Add(Me.TabPage6)
        Me.TabControl.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControl.Location = New System.Drawing.Point(0, 31)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(842, 540)
        Me.TabControl.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Button2)
        Me.TabPage2.Controls.Add(Me.TxtYear2)
        Me.TabPage2.Controls.Add(Me.Label5)
        Me.TabPage2.Controls.Add(Me.Label1)
        Me.TabPage2.Controls.Add(Me.ChartProfit)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(834, 514)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "กำไร/ขาดทุน"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = CType(resources.GetObject("Button2.Image"), System.Drawing.Image)
        Me.Button2.Location = New System.Drawing.Point(193, 11)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 28)
        Me.Button2.TabIndex = 288
        Me.Button2.Tag = ""
        Me.Button2.UseVisualStyleBackColor = True
        '
        'TxtYear2
        '
        Me.TxtYear2.Location = New System.Drawing.Point(87, 16)
        Me.TxtYear2.Name = "TxtYear2"
        Me.TxtYear2.Size = New System.Drawing.Size(100, 20)
        Me.TxtYear2.TabIndex = 43
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(8, 19)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 13)
        Me.Label5.TabIndex = 42
        Me.Label5.Text = "ข้อมูลประจำปี"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(361, 467)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(121, 13)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "กราฟแสดงกำไร/ขาดทุน"
        '
        'ChartProfit
        '
        XyDiagram2.AxisX.Range.SideMarginsEnabled = True
        XyDiagram2.AxisY.Range.SideMarginsEnabled = True
        Me.ChartProfit.Diagram = XyDiagram2
        Me.ChartProfit.Location = New System.Drawing.Point(8, 55)
        Me.ChartProfit.Name = "ChartProfit"
        Me.ChartProfit.PaletteName = "Metro"
        Series3.Name = "Series 1"
        Series3.ShowInLegend = False
        Me.ChartProfit.SeriesSerializable = New DevExpress.XtraCharts.Series() {Series3}
        Me.ChartProfit.Size = New System.Drawing.Size(818, 398)
        Me.ChartProfit.TabIndex = 26
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.BtnCal)
        Me.TabPage3.Controls.Add(Me.TxtCurrday)
        Me.TabPage3.Controls.Add(Me.Label3)
        Me.TabPage3.Controls.Add(Me.LabelSumremain)
        Me.TabPage3.Controls.Add(Me.GridControl)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(834, 514)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "เงินคงเหลือ"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'BtnCal
        '
        Me.BtnCal.Image = CType(resources.GetObject("BtnCal.Image"), System.Drawing.Image)
        Me.BtnCal.Location = New System.Drawing.Point(211, 11)
        Me.BtnCal.Name = "BtnCal"
        Me.BtnCal.Size = New System.Drawing.Size(38, 28)
        Me.BtnCal.TabIndex = 286
        Me.BtnCal.Tag = ""
        Me.BtnCal.UseVisualStyleBackColor = True
        '
        'TxtCurrday
        '
        Me.TxtCurrday.EditValue = New Date(2009, 8, 11, 0, 0, 0, 0)
        Me.TxtCurrday.Location = New System.Drawing.Point(85, 16)
        Me.TxtCurrday.Name = "TxtCurrday"
        Me.TxtCurrday.Properties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton(DevExpress.XtraEditors.Controls.ButtonPredefines.Combo)})
        Me.TxtCurrday.Properties.VistaTimeProperties.Buttons.AddRange(New DevExpress.XtraEditors.Controls.EditorButton() {New DevExpress.XtraEditors.Controls.EditorButton})
        Me.TxtCurrday.Size = New System.Drawing.Size(120, 20)
        Me.TxtCurrday.TabIndex = 285
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 19)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(71, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = "ข้อมูล ณ.วันที่ "
        '
        'LabelSumremain
        '
        Me.LabelSumremain.ForeColor = System.Drawing.Color.Green
        Me.LabelSumremain.Location = New System.Drawing.Point(586, 479)
        Me.LabelSumremain.Name = "LabelSumremain"
        Me.LabelSumremain.Size = New System.Drawing.Size(240, 18)
        Me.LabelSumremain.TabIndex = 41
        Me.LabelSumremain.Text = "คงเหลือทั้งสิ้น : "
        Me.LabelSumremain.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GridControl
        '
        Me.GridControl.EmbeddedNavigator.Name = ""
        Me.GridControl.Location = New System.Drawing.Point(8, 55)
        Me.GridControl.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControl.MainView = Me.GridView
        Me.GridControl.Name = "GridControl"
        Me.GridControl.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit1})
        Me.GridControl.Size = New System.Drawing.Size(818, 405)
        Me.GridControl.TabIndex = 37
        Me.GridControl.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridView, Me.GridView1})
        '
        'GridView
        '
        Me.GridView.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridView.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridView.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridView.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridView.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridView.Appearance.Empty.Options.UseBackColor = True
        Me.GridView.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridView.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridView.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridView.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridView.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridView.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridView.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridView.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridView.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridView.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridView.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridView.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridView.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridView.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridView.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridView.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridView.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridView.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridView.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridView.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridView.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridView.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridView.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridView.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridView.Appearance.GroupRow.Options.UseFont = True
        Me.GridView.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridView.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridView.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridView.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridView.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridView.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridView.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridView.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridView.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridView.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridView.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridView.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.OddRow.Options.UseBackColor = True
        Me.GridView.Appearance.OddRow.Options.UseForeColor = True
        Me.GridView.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridView.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridView.Appearance.Preview.Options.UseBackColor = True
        Me.GridView.Appearance.Preview.Options.UseForeColor = True
        Me.GridView.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridView.Appearance.Row.Options.UseBackColor = True
        Me.GridView.Appearance.Row.Options.UseForeColor = True
        Me.GridView.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridView.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridView.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridView.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridView.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridView.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridView.Appearance.VertLine.Options.UseBackColor = True
        Me.GridView.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.Bookcode, Me.Bookdes1, Me.Bookdes2, Me.Bookdes3, Me.Recvmoney, Me.Paymoney, Me.Forward})
        Me.GridView.GridControl = Me.GridControl
        Me.GridView.Name = "GridView"
        Me.GridView.OptionsBehavior.AutoPopulateColumns = False
        Me.GridView.OptionsCustomization.AllowColumnMoving = False
        Me.GridView.OptionsCustomization.AllowFilter = False
        Me.GridView.OptionsCustomization.AllowGroup = False
        Me.GridView.OptionsView.EnableAppearanceEvenRow = True
        Me.GridView.OptionsView.EnableAppearanceOddRow = True
        Me.GridView.OptionsView.ShowDetailButtons = False
        Me.GridView.OptionsView.ShowGroupPanel = False
        Me.GridView.OptionsView.ShowIndicator = False
        Me.GridView.OptionsView.ShowVertLines = False
        Me.GridView.PaintStyleName = "Office2003"
        '
        'Bookcode
        '
        Me.Bookcode.Caption = "รหัสสมุด"
        Me.Bookcode.FieldName = "Bookcode"
        Me.Bookcode.Name = "Bookcode"
        Me.Bookcode.OptionsColumn.AllowEdit = False
        Me.Bookcode.OptionsColumn.AllowFocus = False
        Me.Bookcode.Visible = True
        Me.Bookcode.VisibleIndex = 0
        Me.Bookcode.Width = 83
        '
        'Bookdes1
        '
        Me.Bookdes1.Caption = "รายละเอียด"
        Me.Bookdes1.FieldName = "Bookdes1"
        Me.Bookdes1.Name = "Bookdes1"
        Me.Bookdes1.OptionsColumn.AllowEdit = False
        Me.Bookdes1.OptionsColumn.AllowFocus = False
        Me.Bookdes1.Visible = True
        Me.Bookdes1.VisibleIndex = 1
        Me.Bookdes1.Width = 300
        '
        'Bookdes2
        '
        Me.Bookdes2.Caption = "รายละเอียด"
        Me.Bookdes2.FieldName = "Bookdes2"
        Me.Bookdes2.Name = "Bookdes2"
        Me.Bookdes2.OptionsColumn.AllowEdit = False
        Me.Bookdes2.OptionsColumn.AllowFocus = False
        Me.Bookdes2.Visible = True
        Me.Bookdes2.VisibleIndex = 2
        Me.Bookdes2.Width = 153
        '
        'Bookdes3
        '
        Me.Bookdes3.Caption = "รายละเอียด"
        Me.Bookdes3.FieldName = "Bookdes3"
        Me.Bookdes3.Name = "Bookdes3"
        Me.Bookdes3.OptionsColumn.AllowEdit = False
        Me.Bookdes3.OptionsColumn.AllowFocus = False
        Me.Bookdes3.Width = 50
        '
        'Recvmoney
        '
        Me.Recvmoney.Caption = "จน.เงินรับ"
        Me.Recvmoney.DisplayFormat.FormatString = "n2"
        Me.Recvmoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Recvmoney.FieldName = "Recvmoney"
        Me.Recvmoney.Name = "Recvmoney"
        Me.Recvmoney.OptionsColumn.AllowEdit = False
        Me.Recvmoney.OptionsColumn.AllowFocus = False
        Me.Recvmoney.Visible = True
        Me.Recvmoney.VisibleIndex = 3
        Me.Recvmoney.Width = 92
        '
        'Paymoney
        '
        Me.Paymoney.Caption = "จน.เงินจ่าย"
        Me.Paymoney.DisplayFormat.FormatString = "n2"
        Me.Paymoney.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Paymoney.FieldName = "Paymoney"
        Me.Paymoney.Name = "Paymoney"
        Me.Paymoney.OptionsColumn.AllowEdit = False
        Me.Paymoney.OptionsColumn.AllowFocus = False
        Me.Paymoney.Visible = True
        Me.Paymoney.VisibleIndex = 4
        Me.Paymoney.Width = 92
        '
        'Forward
        '
        Me.Forward.Caption = "คงเหลือ"
        Me.Forward.DisplayFormat.FormatString = "n2"
        Me.Forward.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.Forward.FieldName = "Forward"
        Me.Forward.Name = "Forward"
        Me.Forward.OptionsColumn.AllowEdit = False
        Me.Forward.OptionsColumn.AllowFocus = False
        Me.Forward.Visible = True
        Me.Forward.VisibleIndex = 5
        Me.Forward.Width = 96
        '
        'RepositoryItemTextEdit1
        '
        Me.RepositoryItemTextEdit1.AutoHeight = False
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatString = "N2"
        Me.RepositoryItemTextEdit1.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit1.Name = "RepositoryItemTextEdit1"
        '
        'GridView1
        '
        Me.GridView1.GridControl = Me.GridControl
        Me.GridView1.Name = "GridView1"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.Label8)
        Me.TabPage4.Controls.Add(Me.GridControlIncome)
        Me.TabPage4.Controls.Add(Me.Button3)
        Me.TabPage4.Controls.Add(Me.TxtYear3)
        Me.TabPage4.Controls.Add(Me.Label6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(834, 514)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "สรุปอันดับรายได้"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.ForeColor = System.Drawing.Color.Blue
        Me.Label8.Location = New System.Drawing.Point(586, 479)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 18)
        Me.Label8.TabIndex = 292
        Me.Label8.Text = "รวมทั้งสิ้น : "
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GridControlIncome
        '
        Me.GridControlIncome.EmbeddedNavigator.Name = ""
        Me.GridControlIncome.Location = New System.Drawing.Point(8, 55)
        Me.GridControlIncome.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlIncome.MainView = Me.GridViewIncome
        Me.GridControlIncome.Name = "GridControlIncome"
        Me.GridControlIncome.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit2})
        Me.GridControlIncome.Size = New System.Drawing.Size(818, 405)
        Me.GridControlIncome.TabIndex = 291
        Me.GridControlIncome.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewIncome, Me.GridView3})
        '
        'GridViewIncome
        '
        Me.GridViewIncome.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewIncome.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewIncome.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewIncome.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewIncome.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewIncome.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewIncome.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewIncome.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewIncome.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewIncome.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewIncome.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewIncome.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewIncome.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewIncome.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewIncome.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewIncome.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewIncome.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewIncome.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewIncome.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewIncome.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewIncome.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewIncome.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewIncome.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewIncome.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewIncome.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewIncome.Appearance.Row.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.Row.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewIncome.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewIncome.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewIncome.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewIncome.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewIncome.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewIncome.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn1, Me.GridColumn2, Me.GridColumn5})
        Me.GridViewIncome.GridControl = Me.GridControlIncome
        Me.GridViewIncome.Name = "GridViewIncome"
        Me.GridViewIncome.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewIncome.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewIncome.OptionsCustomization.AllowFilter = False
        Me.GridViewIncome.OptionsCustomization.AllowGroup = False
        Me.GridViewIncome.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewIncome.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewIncome.OptionsView.ShowDetailButtons = False
        Me.GridViewIncome.OptionsView.ShowGroupPanel = False
        Me.GridViewIncome.OptionsView.ShowIndicator = False
        Me.GridViewIncome.OptionsView.ShowVertLines = False
        Me.GridViewIncome.PaintStyleName = "Office2003"
        '
        'GridColumn1
        '
        Me.GridColumn1.Caption = "รหัสบัญชี"
        Me.GridColumn1.FieldName = "Accsubcode"
        Me.GridColumn1.Name = "GridColumn1"
        Me.GridColumn1.OptionsColumn.AllowEdit = False
        Me.GridColumn1.OptionsColumn.AllowFocus = False
        Me.GridColumn1.Visible = True
        Me.GridColumn1.VisibleIndex = 0
        Me.GridColumn1.Width = 83
        '
        'GridColumn2
        '
        Me.GridColumn2.Caption = "รายละเอียด"
        Me.GridColumn2.FieldName = "Accsubdes"
        Me.GridColumn2.Name = "GridColumn2"
        Me.GridColumn2.OptionsColumn.AllowEdit = False
        Me.GridColumn2.OptionsColumn.AllowFocus = False
        Me.GridColumn2.Visible = True
        Me.GridColumn2.VisibleIndex = 1
        Me.GridColumn2.Width = 300
        '
        'GridColumn5
        '
        Me.GridColumn5.Caption = "จน.เงินรับ"
        Me.GridColumn5.DisplayFormat.FormatString = "n2"
        Me.GridColumn5.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn5.FieldName = "Recv"
        Me.GridColumn5.Name = "GridColumn5"
        Me.GridColumn5.OptionsColumn.AllowEdit = False
        Me.GridColumn5.OptionsColumn.AllowFocus = False
        Me.GridColumn5.Visible = True
        Me.GridColumn5.VisibleIndex = 2
        Me.GridColumn5.Width = 92
        '
        'RepositoryItemTextEdit2
        '
        Me.RepositoryItemTextEdit2.AutoHeight = False
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatString = "N2"
        Me.RepositoryItemTextEdit2.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit2.Name = "RepositoryItemTextEdit2"
        '
        'GridView3
        '
        Me.GridView3.GridControl = Me.GridControlIncome
        Me.GridView3.Name = "GridView3"
        '
        'Button3
        '
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(188, 11)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(38, 28)
        Me.Button3.TabIndex = 290
        Me.Button3.Tag = ""
        Me.Button3.UseVisualStyleBackColor = True
        '
        'TxtYear3
        '
        Me.TxtYear3.Location = New System.Drawing.Point(82, 16)
        Me.TxtYear3.Name = "TxtYear3"
        Me.TxtYear3.Size = New System.Drawing.Size(100, 20)
        Me.TxtYear3.TabIndex = 289
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 13)
        Me.Label6.TabIndex = 288
        Me.Label6.Text = "ข้อมูลประจำปี"
        '
        'TabPage5
        '
        Me.TabPage5.Controls.Add(Me.Label9)
        Me.TabPage5.Controls.Add(Me.GridControlPay)
        Me.TabPage5.Controls.Add(Me.Button4)
        Me.TabPage5.Controls.Add(Me.TxtYear4)
        Me.TabPage5.Controls.Add(Me.Label7)
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage5.Size = New System.Drawing.Size(834, 514)
        Me.TabPage5.TabIndex = 4
        Me.TabPage5.Text = "สรุปอันดับค่าใช้จ่าย"
        Me.TabPage5.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(586, 479)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(240, 18)
        Me.Label9.TabIndex = 296
        Me.Label9.Text = "รวมทั้งสิ้น : "
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GridControlPay
        '
        Me.GridControlPay.EmbeddedNavigator.Name = ""
        Me.GridControlPay.Location = New System.Drawing.Point(8, 55)
        Me.GridControlPay.LookAndFeel.Style = DevExpress.LookAndFeel.LookAndFeelStyle.Office2003
        Me.GridControlPay.MainView = Me.GridViewPay
        Me.GridControlPay.Name = "GridControlPay"
        Me.GridControlPay.RepositoryItems.AddRange(New DevExpress.XtraEditors.Repository.RepositoryItem() {Me.RepositoryItemTextEdit3})
        Me.GridControlPay.Size = New System.Drawing.Size(818, 405)
        Me.GridControlPay.TabIndex = 295
        Me.GridControlPay.ViewCollection.AddRange(New DevExpress.XtraGrid.Views.Base.BaseView() {Me.GridViewPay, Me.GridView4})
        '
        'GridViewPay
        '
        Me.GridViewPay.Appearance.ColumnFilterButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.ColumnFilterButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPay.Appearance.ColumnFilterButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.ColumnFilterButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.ColumnFilterButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPay.Appearance.ColumnFilterButton.Options.UseBackColor = True
        Me.GridViewPay.Appearance.ColumnFilterButton.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.ColumnFilterButton.Options.UseForeColor = True
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.BackColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(154, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(243, Byte), Integer))
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.BorderColor = System.Drawing.Color.FromArgb(CType(CType(247, Byte), Integer), CType(CType(251, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.Options.UseBackColor = True
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.ColumnFilterButtonActive.Options.UseForeColor = True
        Me.GridViewPay.Appearance.Empty.BackColor = System.Drawing.Color.Azure
        Me.GridViewPay.Appearance.Empty.Options.UseBackColor = True
        Me.GridViewPay.Appearance.EvenRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(215, Byte), Integer))
        Me.GridViewPay.Appearance.EvenRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.EvenRow.Options.UseBackColor = True
        Me.GridViewPay.Appearance.EvenRow.Options.UseForeColor = True
        Me.GridViewPay.Appearance.FilterCloseButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.FilterCloseButton.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPay.Appearance.FilterCloseButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.FilterCloseButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.FilterCloseButton.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPay.Appearance.FilterCloseButton.Options.UseBackColor = True
        Me.GridViewPay.Appearance.FilterCloseButton.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.FilterCloseButton.Options.UseForeColor = True
        Me.GridViewPay.Appearance.FilterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPay.Appearance.FilterPanel.ForeColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.FilterPanel.Options.UseBackColor = True
        Me.GridViewPay.Appearance.FilterPanel.Options.UseForeColor = True
        Me.GridViewPay.Appearance.FixedLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(156, Byte), Integer))
        Me.GridViewPay.Appearance.FixedLine.Options.UseBackColor = True
        Me.GridViewPay.Appearance.FocusedCell.BackColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.FocusedCell.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.FocusedCell.Options.UseBackColor = True
        Me.GridViewPay.Appearance.FocusedCell.Options.UseForeColor = True
        Me.GridViewPay.Appearance.FocusedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(49, Byte), Integer), CType(CType(106, Byte), Integer), CType(CType(197, Byte), Integer))
        Me.GridViewPay.Appearance.FocusedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.FocusedRow.Options.UseBackColor = True
        Me.GridViewPay.Appearance.FocusedRow.Options.UseForeColor = True
        Me.GridViewPay.Appearance.FooterPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.FooterPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPay.Appearance.FooterPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.FooterPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.FooterPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPay.Appearance.FooterPanel.Options.UseBackColor = True
        Me.GridViewPay.Appearance.FooterPanel.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.FooterPanel.Options.UseForeColor = True
        Me.GridViewPay.Appearance.GroupButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPay.Appearance.GroupButton.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPay.Appearance.GroupButton.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.GroupButton.Options.UseBackColor = True
        Me.GridViewPay.Appearance.GroupButton.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.GroupButton.Options.UseForeColor = True
        Me.GridViewPay.Appearance.GroupFooter.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPay.Appearance.GroupFooter.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPay.Appearance.GroupFooter.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.GroupFooter.Options.UseBackColor = True
        Me.GridViewPay.Appearance.GroupFooter.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.GroupFooter.Options.UseForeColor = True
        Me.GridViewPay.Appearance.GroupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(62, Byte), Integer), CType(CType(109, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPay.Appearance.GroupPanel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.GroupPanel.Options.UseBackColor = True
        Me.GridViewPay.Appearance.GroupPanel.Options.UseForeColor = True
        Me.GridViewPay.Appearance.GroupRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPay.Appearance.GroupRow.BorderColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(247, Byte), Integer))
        Me.GridViewPay.Appearance.GroupRow.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GridViewPay.Appearance.GroupRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.GroupRow.Options.UseBackColor = True
        Me.GridViewPay.Appearance.GroupRow.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.GroupRow.Options.UseFont = True
        Me.GridViewPay.Appearance.GroupRow.Options.UseForeColor = True
        Me.GridViewPay.Appearance.HeaderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.HeaderPanel.BackColor2 = System.Drawing.Color.FromArgb(CType(CType(132, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPay.Appearance.HeaderPanel.BorderColor = System.Drawing.Color.FromArgb(CType(CType(221, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(254, Byte), Integer))
        Me.GridViewPay.Appearance.HeaderPanel.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GridViewPay.Appearance.HeaderPanel.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.HeaderPanel.GradientMode = System.Drawing.Drawing2D.LinearGradientMode.Vertical
        Me.GridViewPay.Appearance.HeaderPanel.Options.UseBackColor = True
        Me.GridViewPay.Appearance.HeaderPanel.Options.UseBorderColor = True
        Me.GridViewPay.Appearance.HeaderPanel.Options.UseFont = True
        Me.GridViewPay.Appearance.HeaderPanel.Options.UseForeColor = True
        Me.GridViewPay.Appearance.HideSelectionRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(106, Byte), Integer), CType(CType(153, Byte), Integer), CType(CType(228, Byte), Integer))
        Me.GridViewPay.Appearance.HideSelectionRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.HideSelectionRow.Options.UseBackColor = True
        Me.GridViewPay.Appearance.HideSelectionRow.Options.UseForeColor = True
        Me.GridViewPay.Appearance.HorzLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPay.Appearance.HorzLine.Options.UseBackColor = True
        Me.GridViewPay.Appearance.OddRow.BackColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.OddRow.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.OddRow.Options.UseBackColor = True
        Me.GridViewPay.Appearance.OddRow.Options.UseForeColor = True
        Me.GridViewPay.Appearance.Preview.BackColor = System.Drawing.Color.FromArgb(CType(CType(249, Byte), Integer), CType(CType(252, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.GridViewPay.Appearance.Preview.ForeColor = System.Drawing.Color.FromArgb(CType(CType(88, Byte), Integer), CType(CType(129, Byte), Integer), CType(CType(185, Byte), Integer))
        Me.GridViewPay.Appearance.Preview.Options.UseBackColor = True
        Me.GridViewPay.Appearance.Preview.Options.UseForeColor = True
        Me.GridViewPay.Appearance.Row.BackColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.Row.ForeColor = System.Drawing.Color.Black
        Me.GridViewPay.Appearance.Row.Options.UseBackColor = True
        Me.GridViewPay.Appearance.Row.Options.UseForeColor = True
        Me.GridViewPay.Appearance.RowSeparator.BackColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.RowSeparator.Options.UseBackColor = True
        Me.GridViewPay.Appearance.SelectedRow.BackColor = System.Drawing.Color.FromArgb(CType(CType(69, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(217, Byte), Integer))
        Me.GridViewPay.Appearance.SelectedRow.ForeColor = System.Drawing.Color.White
        Me.GridViewPay.Appearance.SelectedRow.Options.UseBackColor = True
        Me.GridViewPay.Appearance.SelectedRow.Options.UseForeColor = True
        Me.GridViewPay.Appearance.VertLine.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(127, Byte), Integer), CType(CType(196, Byte), Integer))
        Me.GridViewPay.Appearance.VertLine.Options.UseBackColor = True
        Me.GridViewPay.Columns.AddRange(New DevExpress.XtraGrid.Columns.GridColumn() {Me.GridColumn8, Me.GridColumn9, Me.GridColumn13})
        Me.GridViewPay.GridControl = Me.GridControlPay
        Me.GridViewPay.Name = "GridViewPay"
        Me.GridViewPay.OptionsBehavior.AutoPopulateColumns = False
        Me.GridViewPay.OptionsCustomization.AllowColumnMoving = False
        Me.GridViewPay.OptionsCustomization.AllowFilter = False
        Me.GridViewPay.OptionsCustomization.AllowGroup = False
        Me.GridViewPay.OptionsView.EnableAppearanceEvenRow = True
        Me.GridViewPay.OptionsView.EnableAppearanceOddRow = True
        Me.GridViewPay.OptionsView.ShowDetailButtons = False
        Me.GridViewPay.OptionsView.ShowGroupPanel = False
        Me.GridViewPay.OptionsView.ShowIndicator = False
        Me.GridViewPay.OptionsView.ShowVertLines = False
        Me.GridViewPay.PaintStyleName = "Office2003"
        '
        'GridColumn8
        '
        Me.GridColumn8.Caption = "รหัสบัญชี"
        Me.GridColumn8.FieldName = "Accsubcode"
        Me.GridColumn8.Name = "GridColumn8"
        Me.GridColumn8.OptionsColumn.AllowEdit = False
        Me.GridColumn8.OptionsColumn.AllowFocus = False
        Me.GridColumn8.Visible = True
        Me.GridColumn8.VisibleIndex = 0
        Me.GridColumn8.Width = 83
        '
        'GridColumn9
        '
        Me.GridColumn9.Caption = "รายละเอียด"
        Me.GridColumn9.FieldName = "Accsubdes"
        Me.GridColumn9.Name = "GridColumn9"
        Me.GridColumn9.OptionsColumn.AllowEdit = False
        Me.GridColumn9.OptionsColumn.AllowFocus = False
        Me.GridColumn9.Visible = True
        Me.GridColumn9.VisibleIndex = 1
        Me.GridColumn9.Width = 300
        '
        'GridColumn13
        '
        Me.GridColumn13.Caption = "จน.เงินจ่าย"
        Me.GridColumn13.DisplayFormat.FormatString = "n2"
        Me.GridColumn13.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.GridColumn13.FieldName = "Pay"
        Me.GridColumn13.Name = "GridColumn13"
        Me.GridColumn13.OptionsColumn.AllowEdit = False
        Me.GridColumn13.OptionsColumn.AllowFocus = False
        Me.GridColumn13.Visible = True
        Me.GridColumn13.VisibleIndex = 2
        Me.GridColumn13.Width = 92
        '
        'RepositoryItemTextEdit3
        '
        Me.RepositoryItemTextEdit3.AutoHeight = False
        Me.RepositoryItemTextEdit3.DisplayFormat.FormatString = "N2"
        Me.RepositoryItemTextEdit3.DisplayFormat.FormatType = DevExpress.Utils.FormatType.Numeric
        Me.RepositoryItemTextEdit3.Name = "RepositoryItemTextEdit3"
        '
        'GridView4
        '
        Me.GridView4.GridControl = Me.GridControlPay
        Me.GridView4.Name = "GridView4"
        '
        'Button4
        '
        Me.Button4.Image = CType(resources.GetObject("Button4.Image"), System.Drawing.Image)
        Me.Button4.Location = New System.Drawing.Point(188, 11)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(38, 28)
        Me.Button4.TabIndex = 294
        Me.Button4.Tag = ""
        Me.Button4.UseVisualStyleBackColor = True
        '
        'TxtYear4
        '
        Me.TxtYear4.Location = New System.Drawing.Point(82, 16)
        Me.TxtYear4.Name = "TxtYear4"
        Me.TxtYear4.Size = New System.Drawing.Size(100, 20)
        Me.TxtYear4.TabIndex = 293
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(8, 19)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 13)
        Me.Label7.TabIndex = 292
        Me.Label7.Text = "ข้อมูลประจำปี"
        '
        'TabPage6
        '
        Me.TabPage6.Controls.Add(Me.Button6)
        Me.TabPage6.Controls.Add(Me.GroupBox2)
        Me.TabPage6.Controls.Add(Me.GroupBox1)
        Me.TabPage6.Location = New System.Drawing.Point(4, 22)
        Me.TabPage6.Name = "TabPage6"
        Me.TabPage6.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage6.Size = New System.Drawing.Size(834, 514)
        Me.TabPage6.TabIndex = 5
        Me.TabPage6.Text = "ตั้งค่า"
        Me.TabPage6.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.Image = CType(resources.GetObject("Button6.Image"), System.Drawing.Image)
        Me.Button6.Location = New System.Drawing.Point(694, 21)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(122, 100)
        Me.Button6.TabIndex = 295
        Me.Button6.Tag = ""
        Me.Button6.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Button5)
        Me.GroupBox2.Controls.Add(Me.Label10)
        Me.GroupBox2.Controls.Add(Me.Label13)
        Me.GroupBox2.Controls.Add(Me.TxtAccmaincodepayment)
        Me.GroupBox2.Controls.Add(Me.TxtAccmaindespayment)
        Me.GroupBox2.Location = New System.Drawing.Point(17, 136)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(799, 104)
        Me.GroupBox2.TabIndex = 61
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "รหัสค่าใช้จ่าย"
        '
        'Button5
        '
        Me.Button5.Image = CType(resources.GetObject("Button5.Image"), System.Drawing.Image)
        Me.Button5.Location = New System.Drawing.Point(316, 30)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(27, 23)
        Me.Button5.TabIndex = 1
        Me.Button5.TabStop = False
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label10.Location = New System.Drawing.Point(88, 35)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(69, 13)
        Me.Label10.TabIndex = 59
        Me.Label10.Text = "รหัสบัญชีหลัก"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label13.Location = New System.Drawing.Point(88, 61)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 13)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "รายละเอียด"
        '
        'TxtAccmaincodepayment
        '
        Me.TxtAccmaincodepayment.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccmaincodepayment.Location = New System.Drawing.Point(163, 32)
        Me.TxtAccmaincodepayment.MaxLength = 15
        Me.TxtAccmaincodepayment.Name = "TxtAccmaincodepayment"
        Me.TxtAccmaincodepayment.Size = New System.Drawing.Size(147, 20)
        Me.TxtAccmaincodepayment.TabIndex = 0
        '
        'TxtAccmaindespayment
        '
        Me.TxtAccmaindespayment.Location = New System.Drawing.Point(163, 58)
        Me.TxtAccmaindespayment.MaxLength = 150
        Me.TxtAccmaindespayment.Name = "TxtAccmaindespayment"
        Me.TxtAccmaindespayment.Size = New System.Drawing.Size(360, 20)
        Me.TxtAccmaindespayment.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.BtnSeek)
        Me.GroupBox1.Controls.Add(Me.Label11)
        Me.GroupBox1.Controls.Add(Me.Label12)
        Me.GroupBox1.Controls.Add(Me.TxtAccmaincodeincome)
        Me.GroupBox1.Controls.Add(Me.TxtAccmaindesincome)
        Me.GroupBox1.Location = New System.Drawing.Point(17, 17)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(671, 104)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "รหัสรายได้"
        '
        'BtnSeek
        '
        Me.BtnSeek.Image = CType(resources.GetObject("BtnSeek.Image"), System.Drawing.Image)
        Me.BtnSeek.Location = New System.Drawing.Point(316, 30)
        Me.BtnSeek.Name = "BtnSeek"
        Me.BtnSeek.Size = New System.Drawing.Size(27, 23)
        Me.BtnSeek.TabIndex = 1
        Me.BtnSeek.TabStop = False
        Me.BtnSeek.UseVisualStyleBackColor = True
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label11.Location = New System.Drawing.Point(88, 35)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(69, 13)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "รหัสบัญชีหลัก"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(222, Byte))
        Me.Label12.Location = New System.Drawing.Point(88, 61)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 13)
        Me.Label12.TabIndex = 60
        Me.Label12.Text = "รายละเอียด"
        '
        'TxtAccmaincodeincome
        '
        Me.TxtAccmaincodeincome.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TxtAccmaincodeincome.Location = New System.Drawing.Point(163, 32)
        Me.TxtAccmaincodeincome.MaxLength = 15
        Me.TxtAccmaincodeincome.Name = "TxtAccmaincodeincome"
        Me.TxtAccmaincodeincome.Size = New System.Drawing.Size(147, 20)
        Me.TxtAccmaincodeincome.TabIndex = 0
        '
        'TxtAccmaindesincome
        '
        Me.TxtAccmaindesincome.Location = New System.Drawing.Point(163, 58)
        Me.TxtAccmaindesincome.MaxLength = 150
        Me.TxtAccmaindesincome.Name = "TxtAccmaindesincome"
        Me.TxtAccmaindesincome.Size = New System.Drawing.Size(360, 20)
        Me.TxtAccmaindesincome.TabIndex = 2
        '
        'Frm_showanalysis
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(842, 571)
        Me.Controls.Add(Me.TabControl)
        Me.Controls.Add(Me.ToolStrip)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Name = "Frm_showanalysis"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "DralaRio.NET Dash Board"
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(XyDiagram1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(LineSeriesView2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(PointSeriesLabel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartCurrstatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        CType(XyDiagram2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Series3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ChartProfit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.TxtCurrday.Properties.VistaTimeProperties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TxtCurrday.Properties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridControl, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.GridControlIncome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewIncome, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.GridControlPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridViewPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.RepositoryItemTextEdit3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.GridView4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents PrintForm As Microsoft.VisualBasic.PowerPacks.Printing.PrintForm
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents ChartCurrstatus As DevExpress.XtraCharts.ChartControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents ChartProfit As DevExpress.XtraCharts.ChartControl
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GridControl As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridView As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Bookcode As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Bookdes1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Bookdes2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Bookdes3 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit1 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView1 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents LabelSumRecv As System.Windows.Forms.Label
    Friend WithEvents LabelSumTotal As System.Windows.Forms.Label
    Friend WithEvents LabelSumpay As System.Windows.Forms.Label
    Friend WithEvents Recvmoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Paymoney As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents Forward As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents LabelSumremain As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtCurrday As DevExpress.XtraEditors.DateEdit
    Friend WithEvents BtnCal As System.Windows.Forms.Button
    Friend WithEvents TxtYear1 As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents TxtYear2 As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents TxtYear3 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents GridControlIncome As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewIncome As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn1 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn2 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn5 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit2 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView3 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridControlPay As DevExpress.XtraGrid.GridControl
    Friend WithEvents GridViewPay As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents GridColumn8 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn9 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents GridColumn13 As DevExpress.XtraGrid.Columns.GridColumn
    Friend WithEvents RepositoryItemTextEdit3 As DevExpress.XtraEditors.Repository.RepositoryItemTextEdit
    Friend WithEvents GridView4 As DevExpress.XtraGrid.Views.Grid.GridView
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents TxtYear4 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents TabPage6 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents TxtAccmaincodepayment As System.Windows.Forms.TextBox
    Friend WithEvents TxtAccmaindespayment As System.Windows.Forms.TextBox
    Friend WithEvents BtnSeek As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents TxtAccmaincodeincome As System.Windows.Forms.TextBox
    Friend WithEvents TxtAccmaindesincome As System.Windows.Forms.TextBox
    Friend WithEvents Button6 As System.Windows.Forms.Button
End Class
