Imports System.IO

' The dashboard: charts, book balances, rankings, its setup and its print.
Public Class DashboardTests

    ''' <summary>
    ''' Joins the first value of each chart point with commas, one entry per month in the expected
    ''' strings.
    ''' </summary>
    Private Shared Function Values(ByVal s As DevExpress.XtraCharts.Series) As String
        Return String.Join(",", s.Points.Select(Function(p) p.Values(0).ToString()))
    End Function

    ''' <summary>
    ''' Joins the formatted cells of one column over the grid's rows, so numbers appear as the grid
    ''' formats them, for example 1,700.00.
    ''' </summary>
    Private Shared Function Cells(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal column As String) As String
        Return String.Join(",", Ui.GridRows(grid).Cast(Of DataGridViewRow).Select(Function(r) r.Cells(column).FormattedValue))
    End Function

    ' Whether a picture holds a pixel of the colour.
    Private Shared Function Holds(ByVal bmp As Bitmap, ByVal c As Color) As Boolean
        ' Scans the pixels row by row and stops at the first whose ARGB equals the colour's; a
        ' picture without that colour costs a full scan.
        For y As Integer = 0 To bmp.Height - 1
            For x As Integer = 0 To bmp.Width - 1
                If bmp.GetPixel(x, y).ToArgb() = c.ToArgb() Then Return True
            Next
        Next
        Return False
    End Function

    ' Whether a label draws its text, in its own colour.
    Private Shared Function Drawn(ByVal l As Label) As Boolean
        ' The label is painted onto a bitmap of its own size; finding its ForeColor there shows
        ' that the text was actually drawn, not just set.
        Using bmp As New Bitmap(l.Width, l.Height)
            l.DrawToBitmap(bmp, New Rectangle(0, 0, l.Width, l.Height))
            Return Holds(bmp, l.ForeColor)
        End Using
    End Function

    ''' <summary>
    ''' The seeded rows fix every expected number: income main code 100 and expense main code 200, a
    ''' brought-forward 1000 on B1, four rows in 2026 and one in 2025.
    ''' </summary>
    <Fact>
    Public Sub ChartsBalancesAndRankingsShowTheYear()
        Ui.Run(Sub()
                   Db.Reset()
                   Db.Exec("Insert Into DashboardSetup Values ('100','รายได้','200','ค่าใช้จ่าย')")
                   Db.Exec("Insert Into Bookcode (Bookcode,Bookdes1) Values ('B1','เงินสด'),('B2','ธนาคาร')")
                   Db.Exec("Insert Into Summarydata (Docno,Years,Days,Bookcode,Recvmoney,Paymoney) Values ('SD1',2026,'2026-01-01','B1',1000,0)")
                   Db.Exec("Insert Into Maindata (Docno,Days,Accsubcode,Accsubdes,Accmaincode,Bookcode,Recvmoney,Paymoney) Values " &
                           "('A1','2026-02-01','R1','ค่าบริการ','100','B1',500,0),('A2','2026-03-10','R2','ค่าเช่า','100','B1',200,0)," &
                           "('A3','2026-03-10','P1','ค่าไฟฟ้า','200','B2',0,50),('A4','2026-04-05','R1','ค่าบริการ','100','B2',70,0),('A5','2025-04-05','P1','ค่าไฟฟ้า','200','B2',0,9)")
                   Dim f As Frm_showanalysis = Ui.Open(Of Frm_showanalysis)(Ui.StartMain(), "BtnShowanalysis")
                   ' Year 2569 charts the 2026 rows: the 2025 row stays out, and entering 2568
                   ' below picks only that row.
                   Assert.Equal("2569", f.TxtYear1.Text)
                   ' Income per month is 500 for February, 200 for March and 70 for April; the
                   ' 1000 in Summarydata is not plotted, so January stays 0.
                   Assert.Equal("0,500,200,70,0,0,0,0,0,0,0,0", Values(f.ChartCurrstatus.Series(0)))
                   Assert.Equal("0,0,50,0,0,0,0,0,0,0,0,0", Values(f.ChartCurrstatus.Series(1)))
                   ' Totals: 500 + 200 + 70 = 770 income, 50 expense and 770 - 50 = 720 profit.
                   Assert.Equal("รวมรายได้ : 770.00|รวมค่าใช้จ่าย : 50.00|กำไร : 720.00", f.LabelSumRecv.Text & "|" & f.LabelSumpay.Text & "|" & f.LabelSumTotal.Text)
                   ' Profit per month is income less expense, so March gives 200 - 50 = 150.
                   Assert.Equal("0,500,150,70,0,0,0,0,0,0,0,0", Values(f.ChartProfit.Series(0)))
                   ' Another year on the first chart turns it into a loss.
                   f.TxtYear1.Text = "2568"
                   f.Button1.PerformClick()
                   ' For 2568 only the 9 paid on the 2025 row counts, so 0 - 9 = -9, labelled as a
                   ' loss.
                   Assert.Equal("ขาดทุน : -9.00", f.LabelSumTotal.Text)
                   f.TabControl.SelectedIndex = 2
                   f.TxtCurrday.DateTime = New Date(2026, 3, 10)
                   f.BtnCal.PerformClick()
                   ' Balances up to 10 March 2026: B1 = 1000 + 500 + 200 = 1700 and B2 = -50,
                   ' counting the payment on that same day but neither the April row nor the 2025
                   ' payment; 1650 in all.
                   Assert.Equal("B1,B2|1,700.00,-50.00", Cells(f.GridControl, "Bookcode") & "|" & Cells(f.GridControl, "Forward"))
                   Assert.Equal("คงเหลือทั้งสิ้น : 1,650.00", f.LabelSumremain.Text)
                   Assert.True(Drawn(f.LabelSumremain))
                   Assert.Equal("R1,R2", Cells(f.GridControlIncome, "Accsubcode"))
                   ' The income ranking sums the whole year, April's 70 included, unlike the
                   ' balances, which stop at the chosen day.
                   Assert.Equal("รวมทั้งสิ้น : 770.00", f.Label8.Text)
                   Assert.True(Drawn(f.Label8))
                   Assert.Equal("P1", Cells(f.GridControlPay, "Accsubcode"))
                   Assert.Equal("รวมทั้งสิ้น : 50.00", f.Label9.Text)
                   Assert.True(Drawn(f.Label9))
                   ' No message box may appear at any point while the tabs are used.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    ''' <summary>
    ''' The main codes are set by typing and by lookup row 1, which holds 200 in the reset data,
    ''' then saved by Button6 and read back when the screen opens again.
    ''' </summary>
    <Fact>
    Public Sub SetupIsLookedUpSavedAndShownAgain()
        Ui.Run(Sub()
                   Db.Reset()
                   Dim main As Frm_main = Ui.StartMain()
                   Dim f As Frm_showanalysis = Ui.Open(Of Frm_showanalysis)(main, "BtnShowanalysis")
                   f.TabControl.SelectedIndex = 5
                   Ui.Type(f.TxtAccmaincodeincome, "100")
                   Assert.Equal("รายได้", f.TxtAccmaindesincome.Text)
                   Ui.WhenOpen(Of Frm_seekaccmaincode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 1))
                   f.Button5.PerformClick()
                   Assert.Equal("200", f.TxtAccmaincodepayment.Text)
                   f.Button6.PerformClick()
                   Assert.Equal("100|รายได้|200|ค่าใช้จ่าย", Db.Value("Select Concat_ws('|',Accmaincodeincome,Accmaindesincome,Accmaincodepayment,Accmaindespayment) From DashboardSetup"))
                   f.Close()
                   f = Ui.Open(Of Frm_showanalysis)(main, "BtnShowanalysis")
                   Assert.Equal("100|200", f.TxtAccmaincodeincome.Text & "|" & f.TxtAccmaincodepayment.Text)
               End Sub)
    End Sub

    <Fact>
    Public Sub PrintWritesThePictureOfTheWindowUnlessNotAllowed()
        Ui.Run(Sub()
                   Db.Reset()
                   Dim file As String = Path.Combine(Path.GetTempPath(), "document.png")
                   If IO.File.Exists(file) Then IO.File.Delete(file)
                   Dim main As Frm_main = Ui.StartMain()
                   Dim f As Frm_showanalysis = Ui.Open(Of Frm_showanalysis)(main, "BtnShowanalysis")
                   Ui.Key(f, Keys.F5)
                   ' The picture holds the controls, not the window's background alone: the chart's red line.
                   Using img As New Bitmap(file)
                       Assert.Equal(f.Width, img.Width)
                       Assert.True(Holds(img, Color.Red))
                   End Using
                   ' The file can be deleted here because the Using above has released it; a
                   ' Bitmap holds its file open while it lives.
                   IO.File.Delete(file)
                   f.Close()
                   ' A permission row with Canprint 0 for the current user must disable the print
                   ' button and make F5 write no file.
                   Db.Exec("Insert Into Permission (Personcode,Formname,Canprint) Values (?,'Frm_showanalysis',0)", Environment.UserName)
                   f = Ui.Open(Of Frm_showanalysis)(main, "BtnShowanalysis")
                   Assert.False(f.ToolStripPrint.Enabled)
                   Ui.Key(f, Keys.F5)
                   Assert.False(IO.File.Exists(file))
               End Sub)
    End Sub

End Class
