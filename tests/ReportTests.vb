Imports Stimulsoft.Report

' Detail, summary and analysis reports over entries and opening balances the tests put in.
Public Class ReportTests

    ''' <summary>
    ''' Seeds the shared accounts plus one 2026 opening balance of 1000 on B1, and four entries. A1
    ''' is 1 Feb, B1, J1, 500 in; A2 is 10 Mar, B1, J1, 200 in; A3 is 10 Mar, B2, no project, 50
    ''' out; A4 is 5 Apr, B2, J1, 70 in. Every expected figure below traces back to these rows.
    ''' </summary>
    Private Shared Sub Entries()
        EntryTests.Accounts()
        Db.Exec("Insert Into Summarydata (Docno,Years,Days,Accsubcode,Accmaincode,Bookcode,Recvmoney,Paymoney) Values ('SD1',2026,'2026-01-01','S1','300','B1',1000,0)")
        Db.Exec("Insert Into Maindata (Docno,Days,Accsubcode,Accsubdes,Accmaincode,Bookcode,Projectcode,Recvmoney,Paymoney) Values " &
                "('A1','2026-02-01','R1','ค่าบริการ','100','B1','J1',500,0),('A2','2026-03-10','R1','ค่าบริการ','100','B1','J1',200,0)," &
                "('A3','2026-03-10','P1','ค่าไฟฟ้า','200','B2','',0,50),('A4','2026-04-05','R1','ค่าบริการ','100','B2','J1',70,0)")
    End Sub

    ' Presses F5 and hands back the report window it opened.
    Private Shared Function Print(ByVal f As Form) As StiViewerForm
        ' Clearing first makes Reports(0) the viewer from this press. The failure text lists the
        ' messages shown, such as the no-data message.
        Ui.Reports.Clear()
        Ui.Key(f, Keys.F5)
        Ui.Pump()
        Assert.True(Ui.Reports.Count = 1, "no report: " & String.Join(" / ", Ui.Messages))
        Return Ui.Reports(0)
    End Function

    Private Shared Function Column(ByVal t As DataTable, ByVal name As String) As String
        ' Joins one column of every row with commas, in row order.
        Return String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) CStr(r(name))))
    End Function

    <Fact>
    Public Sub DetailReportOfEachKind()
        Ui.Run(Sub()
                   Entries()
                   Dim f As Frm_repdetail = Ui.Open(Of Frm_repdetail)(Ui.StartMain(), "BtnRepdetail")
                   f.TxtDaybegin.DateTime = New Date(2026, 3, 1)
                   f.TxtDayend.DateTime = New Date(2026, 3, 31)
                   Dim r As StiViewerForm = Print(f)
                   Dim t As DataTable = r.Report.Data.Tables("Maindata")
                   Assert.Equal("A2,A3", Column(t, "Docno"))
                   ' March holds A2 and A3, and both rows carry the same forward: 1000 opening on
                   ' B1 + 500 from A1 = 1500.
                   Assert.Equal("1500.00,1500.00", Column(t, "Forward"))
                   Assert.StartsWith("ตั้งแต่วันที่ : ", CStr(r.Report("ShowCondition")))
                   ' The sub-account picked in its lookup screen.
                   f.RadioButton2.PerformClick()
                   ' Row 1 of the sub-account lookup is R1.
                   Ui.WhenOpen(Of Frm_seekaccsubcode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 1))
                   f.BtnSeek.PerformClick()
                   Assert.Equal("R1", f.TxtCode1.Text)
                   ' The filtered kinds read table View_Maindata rather than Maindata. For R1 only
                   ' A2 falls in March, and its forward is 500 from A1 alone, because the 1000
                   ' opening is booked to S1, not R1.
                   t = Print(f).Report.Data.Tables("View_Maindata")
                   Assert.Equal("A2|500.00", Column(t, "Docno") & "|" & Column(t, "Forward"))
                   f.RadioButton3.PerformClick()
                   f.TxtCode1.Text = "200"
                   t = Print(f).Report.Data.Tables("View_Maindata")
                   ' Main code 200 keeps only A3, with the main-code description joined in.
                   Assert.Equal("A3|ค่าใช้จ่าย", Column(t, "Docno") & "|" & Column(t, "Accmaindes"))
                   f.RadioButton4.PerformClick()
                   f.TxtCode1.Text = "B1"
                   r = Print(f)
                   t = r.Report.Data.Tables("View_Maindata")
                   ' For book B1 the 1000 opening on B1 counts again, so the forward is 1000 + 500
                   ' = 1500, with the book description joined in.
                   Assert.Equal("A2|1500.00|เงินสด", Column(t, "Docno") & "|" & Column(t, "Forward") & "|" & Column(t, "Bookdes1"))
                   Assert.Equal("รหัสสมุด : B1", r.Report("Condition"))
                   f.RadioButton5.PerformClick()
                   ' Row 0 of the project lookup is J1. A3 has no project, so only A2 is listed,
                   ' with a forward of 500 from A1.
                   Ui.WhenOpen(Of Frm_seekprojectcode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 0))
                   f.BtnSeek.PerformClick()
                   t = Print(f).Report.Data.Tables("View_Maindata")
                   Assert.Equal("A2|500.00|อบรม", Column(t, "Docno") & "|" & Column(t, "Forward") & "|" & Column(t, "Projectdes"))
                   f.TxtDaybegin.DateTime = New Date(2026, 5, 1)
                   f.TxtDayend.DateTime = New Date(2026, 5, 31)
                   ' May has no entries, so F5 gives the no-data message.
                   Ui.Key(f, Keys.F5)
                   Assert.Equal("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub SummaryReportOfEachKind()
        Ui.Run(Sub()
                   Entries()
                   Dim f As Frm_repsummary = Ui.Open(Of Frm_repsummary)(Ui.StartMain(), "BtnRepsummary")
                   f.TxtDaybegin.DateTime = New Date(2026, 3, 1)
                   f.TxtDayend.DateTime = New Date(2026, 3, 31)
                   Dim kinds As RadioButton() = {f.RadioButton1, f.RadioButton2, f.RadioButton3, f.RadioButton4}
                   Dim keys As String() = {"Accsubcode", "Accmaincode", "Bookcode", "Projectcode"}
                   ' Each expected string reads key column | receive | pay | forward over March.
                   ' Keys R1 and 100 carry 500 from A1, and book B1 carries 1500 because it
                   ' includes the opening balance. Keys with no earlier movement read 0. J1 is the
                   ' only project because A3 has none.
                   Dim expected As String() = {"P1,R1|0.00,200.00|50.00,0.00|0,500.00", "100,200|200.00,0.00|0.00,50.00|500.00,0",
                                               "B1,B2|200.00,0.00|0.00,50.00|1500.00,0", "J1|200.00|0.00|500.00"}
                   For i As Integer = 0 To 3
                       kinds(i).PerformClick()
                       Dim t As DataTable = Print(f).Report.Data.Tables(0)
                       Assert.Equal(expected(i), Column(t, keys(i)) & "|" & Column(t, "Recvmoney") & "|" & Column(t, "Paymoney") & "|" & Column(t, "Forward"))
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub AnalysisReportOfEachKind()
        Ui.Run(Sub()
                   Entries()
                   Dim f As Frm_repanalysis = Ui.Open(Of Frm_repanalysis)(Ui.StartMain(), "BtnRepanalysis")
                   Dim kinds As RadioButton() = {f.RadioButton1, f.RadioButton2, f.RadioButton3, f.RadioButton4, f.RadioButton5, f.RadioButton6, f.RadioButton7, f.RadioButton8}
                   ' Code, second code, first year; then the February, March and April values.
                   Dim cases As String()() = {
                       New String() {"R1", "", "2569", "Amount", "500.00,200.00,70.00"},
                       New String() {"100", "", "2569", "Amount", "500.00,200.00,70.00"},
                       New String() {"B1", "", "2569", "Amount", "500.00,200.00,0"},
                       New String() {"J1", "", "2569", "Amount", "500.00,200.00,70.00"},
                       New String() {"R1", "P1", "2569", "Total", "0,50.00,0"},
                       New String() {"100", "200", "2569", "Amount", "500.00,200.00,70.00"},
                       New String() {"", "R1", "2568", "Total", "500.00,200.00,70.00"},
                       New String() {"", "100", "2568", "Amount", "0,0,0"}}
                   ' Each kind gets its first and second code and its first year, with the last
                   ' year fixed at 2569 (2026). The table has 12 month rows in every case, and
                   ' rows 1 to 3 are February to April. For book B1, April is 0 because A4 is on
                   ' B2.
                   For i As Integer = 0 To 7
                       kinds(i).PerformClick()
                       f.TxtCodeBegin.Text = cases(i)(0)
                       f.TxtCodeEnd.Text = cases(i)(1)
                       f.TxtYears.Text = cases(i)(2)
                       f.TxtYearEnd.Text = "2569"
                       Dim t As DataTable = Print(f).Report.Data.Tables(0)
                       Assert.Equal(12, t.Rows.Count)
                       Dim field As String = cases(i)(3)
                       Assert.Equal(cases(i)(4), String.Join(",", {1, 2, 3}.Select(Function(m) Format(t.Rows(m)(field)))))
                       ' The project kind also carries the project's description on its rows.
                       If i = 3 Then Assert.Equal("อบรม", t.Rows(1)("Projectdes"))
                   Next
                   f.RadioButton1.PerformClick()
                   ' A code with no entries gives the no-data message rather than an empty report.
                   f.TxtCodeBegin.Text = "NONE"
                   Ui.Key(f, Keys.F5)
                   Assert.Equal("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub DesignOfEveryKindHasItsColumns()
        Ui.Run(Sub()
                   Entries()
                   Dim main As Frm_main = Ui.StartMain()
                   Dim detail As Frm_repdetail = Ui.Open(Of Frm_repdetail)(main, "BtnRepdetail")
                   Dim summary As Frm_repsummary = Ui.Open(Of Frm_repsummary)(main, "BtnRepsummary")
                   Dim analysis As Frm_repanalysis = Ui.Open(Of Frm_repanalysis)(main, "BtnRepanalysis")
                   ' Every kind on the three report screens is paired with a column its design
                   ' data must have. Detail and summary need Forward, analysis needs Amount, and
                   ' the project analysis kind needs Projectdes.
                   Dim kinds As New List(Of Tuple(Of Form, RadioButton, String))
                   For Each rb As RadioButton In {detail.RadioButton1, detail.RadioButton2, detail.RadioButton3, detail.RadioButton4, detail.RadioButton5}
                       kinds.Add(Tuple.Create(Of Form, RadioButton, String)(detail, rb, "Forward"))
                   Next
                   For Each rb As RadioButton In {summary.RadioButton1, summary.RadioButton2, summary.RadioButton3, summary.RadioButton4}
                       kinds.Add(Tuple.Create(Of Form, RadioButton, String)(summary, rb, "Forward"))
                   Next
                   For Each rb As RadioButton In {analysis.RadioButton1, analysis.RadioButton2, analysis.RadioButton3, analysis.RadioButton5, analysis.RadioButton6, analysis.RadioButton7, analysis.RadioButton8}
                       kinds.Add(Tuple.Create(Of Form, RadioButton, String)(analysis, rb, "Amount"))
                   Next
                   kinds.Add(Tuple.Create(Of Form, RadioButton, String)(analysis, analysis.RadioButton4, "Projectdes"))
                   For Each k In kinds
                       k.Item2.PerformClick()
                       ' Clearing before each F6 makes Reports(0) this kind's designer. The
                       ' failure text names the form, the option and the messages.
                       Ui.Reports.Clear()
                       Ui.Key(k.Item1, Keys.F6)
                       Assert.True(Ui.Reports.Count = 1, k.Item1.Name & " " & k.Item2.Name & ": " & String.Join(" / ", Ui.Messages))
                       Assert.True(Ui.Reports(0).Designing)
                       Assert.True(Ui.Reports(0).Report.Data.Tables(0).Columns.Contains(k.Item3), k.Item1.Name & " " & k.Item2.Name)
                   Next
               End Sub)
    End Sub

End Class
