' Daily entries, the daily report, opening balances and transfers between books.
Public Class EntryTests

    ''' <summary>
    ''' Resets the database and seeds the accounts that every entry and report test builds on. The
    ''' sub-accounts are R1, P1, S1 and T1 under main codes 100 to 400. The books are B1 and B2, and
    ''' only B2 has a second description. The project is J1. ReportTests.Entries calls this too, so
    ''' changing these rows changes the expected figures there.
    ''' </summary>
    Public Shared Sub Accounts()
        Db.Reset()
        Db.Exec("Insert Into Accsubcode (Accsubcode,Accsubdes,Accmaincode,Accmaindes,Acctype,Accsort) Values " &
                "('R1','ค่าบริการ','100','รายได้','1','N'),('P1','ค่าไฟฟ้า','200','ค่าใช้จ่าย','2','N')," &
                "('S1','ยอดยกมา','300','ยอดยกมา','3','S'),('T1','เงินโอน','400','เงินโอนระหว่างสมุด','3','T')")
        Db.Exec("Insert Into Bookcode (Bookcode,Bookdes1,Bookdes2) Values ('B1','เงินสด',''),('B2','ธนาคาร','ออมทรัพย์')")
        Db.Exec("Insert Into Projectcode (Projectcode,Projectdes) Values ('J1','อบรม')")
    End Sub

    ''' <summary>
    ''' Joins Logmode and Docno of each Programlog row in Logid order, comma-separated by
    ''' Group_concat, so a trail reads like "AMD00007,EMD00007". Coalesce turns the NULL that
    ''' Group_concat gives for an empty log into an empty string, which CStr can convert where
    ''' DBNull cannot.
    ''' </summary>
    Private Shared Function Logs() As String
        Return CStr(Db.Value("Select Coalesce(Group_concat(Concat(Logmode,Docno) Order By Logid),'') From Programlog"))
    End Function

    <Fact>
    Public Sub DailyEntriesAreNumberedSavedFoundEditedAndDeleted()
        Ui.Run(Sub()
                   Accounts()
                   ' Opens the daily-entry screen through the main form's button, as a user would,
                   ' so the screen's own start-up code runs.
                   Dim f As Frm_maindata = Ui.Open(Of Frm_maindata)(Ui.StartMain(), "BtnMaindata")
                   ' F2 checks its inputs in a fixed order and stops at the first gap: document
                   ' number, sub-account, book, then amount. Each step below fills one gap and
                   ' asserts the next message.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   ' On a freshly reset database the preview shows MD00001.
                   f.BtnAutorun.PerformClick()
                   Assert.Equal("MD00001", f.TxtDocno.Text)
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   ' Typing P1 fills its description, main code 200 and the first narrative line,
                   ' and for this account leaves only the pay amount open.
                   Ui.Type(f.TxtAccsubcode, "P1")
                   Assert.Equal("ค่าไฟฟ้า|200|ค่าไฟฟ้า", f.TxtAccsubdes.Text & "|" & f.TxtAccmaincode.Text & "|" & f.TxtPart1.Text)
                   Assert.False(f.TxtRecvmoney.Enabled)
                   Assert.True(f.TxtPaymoney.Enabled)
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนรหัสสมุดธนาคาร/เงินสดโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   ' The handler is registered before the click because the lookup opens inside
                   ' PerformClick. Row 1 of the book list is B2.
                   Ui.WhenOpen(Of Frm_seekbookcode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 1))
                   f.BtnSeekBook.PerformClick()
                   Assert.Equal("B2", f.TxtBookcode.Text)
                   ' The label joins Bookdes1 and Bookdes2 with a space. Trim keeps the check from
                   ' depending on outer padding.
                   Assert.Equal("ธนาคาร ออมทรัพย์", Trim(f.LabelBookdes.Text))
                   Ui.Type(f.TxtProjectcode, "J1")
                   Assert.Equal("อบรม", f.LabelProjectdes.Text)
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   ' The 15:20 time is set on purpose: the saved Days below is the bare date
                   ' 2026-03-10.
                   f.TxtDays.DateTime = New Date(2026, 3, 10, 15, 20, 0)
                   f.TxtPaymoney.Value = 1500.5D
                   ' Moving the counter to 6 after the preview showed MD00001 makes the save
                   ' produce MD00007 (6 + 1) rather than the previewed number.
                   Db.Exec("Update Docno Set Maindocrun=6")
                   Ui.Key(f, Keys.F2)
                   ' The number is taken again inside the save, past the preview.
                   Assert.Equal("MD00007|2026-03-10|P1|200|B2|J1|0.00|1500.50", Db.Value("Select Concat_ws('|',Docno,Days,Accsubcode,Accmaincode,Bookcode,Projectcode,Recvmoney,Paymoney) From Maindata"))
                   ' The counter stores the number just used, 7.
                   Assert.Equal(7, CInt(Db.Value("Select Maindocrun From Docno")))
                   ' A typed number is saved as typed; the same number again is a duplicate.
                   f.TxtDocno.Text = "MD00007"
                   Ui.Type(f.TxtAccsubcode, "R1")
                   f.TxtBookcode.Text = "B1"
                   f.TxtRecvmoney.Value = 10
                   ' The refused save writes nothing. After the single delete below the table is
                   ' empty, and the log has no row for this attempt.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ข้อมูลซ้ำ โปรดตรวจสอบ !", Ui.Messages.Last())
                   ' Typed, the entry loads in Edit mode.
                   Ui.Key(f, Keys.F4)
                   Ui.Type(f.TxtDocno, "MD00007")
                   ' ChkMode reads the mode back from the window title, where SetMode keeps it.
                   Assert.Equal("E", ChkMode(f.Text))
                   ' Loading restores the stored amount 1500.5 and applies the P1 rule again, so
                   ' receive stays disabled.
                   Assert.Equal(1500.5D, f.TxtPaymoney.Value)
                   Assert.False(f.TxtRecvmoney.Enabled)
                   f.TxtPart2.Text = "เดือนมีนาคม"
                   ' The toolbar save of an edited entry asks a question before updating. The
                   ' Part2 value reaching the table shows the update went ahead.
                   f.ToolStripSave.PerformClick()
                   Assert.Equal("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", Ui.Messages(Ui.Messages.Count - 1))
                   Assert.Equal("เดือนมีนาคม", Db.Value("Select Part2 From Maindata"))
                   ' Picked in the search screen by date range, then by a field.
                   Ui.WhenOpen(Of Frm_seekmaindata)(Sub(s)
                                                        s.TxtBeginday.DateTime = New Date(2026, 3, 1)
                                                        s.TxtEndday.DateTime = New Date(2026, 3, 31)
                                                        s.BtnSeek.PerformClick()
                                                        Ui.DoubleClickRow(s.GridControl, 0)
                                                    End Sub)
                   ' Picking a row loads that entry into the screen in Edit mode, the same as
                   ' typing its number.
                   f.BtnSeek.PerformClick()
                   Assert.Equal("MD00007", f.TxtDocno.Text)
                   Assert.Equal("E", ChkMode(f.Text))
                   Ui.Key(f, Keys.F4)
                   ' The sixth option with "B2" matches exactly one row, the entry kept on book
                   ' B2. F7 runs the search inside the lookup.
                   Ui.WhenOpen(Of Frm_seekmaindata)(Sub(s)
                                                        s.RadioButton6.Checked = True
                                                        s.TxtSeek.Text = "B2"
                                                        Ui.Key(s, Keys.F7)
                                                        Assert.Equal(1, Ui.GridRows(s.GridControl).Count)
                                                        Ui.DoubleClickRow(s.GridControl, 0)
                                                    End Sub)
                   f.BtnSeek.PerformClick()
                   Assert.Equal("MD00007", f.TxtDocno.Text)
                   ' F3 deletes the entry whose number is on screen.
                   Ui.Key(f, Keys.F3)
                   Assert.Equal(0L, CLng(Db.Value("Select Count(*) From Maindata")))
                   ' The trail has one row for each completed add, edit and delete. The searches
                   ' and the refused duplicate add none.
                   Assert.Equal("AMD00007,EMD00007,DMD00007", Logs())
               End Sub)
    End Sub

    <Fact>
    Public Sub DailyReportCarriesTheBalanceForward()
        Ui.Run(Sub()
                   Accounts()
                   ' Two opening balances on S1 and B1: 1000 for 2026 and 999 for 2025. The 999
                   ' appears in no figure below, so only the report year's row feeds the forward.
                   Db.Exec("Insert Into Summarydata (Docno,Years,Days,Accsubcode,Bookcode,Recvmoney,Paymoney) Values ('SD1',2026,'2026-01-01','S1','B1',1000,0),('SD0',2025,'2025-01-01','S1','B1',999,0)")
                   ' Four entries on B1: 500 in on 1 Feb, 200 in and 50 out on 10 Mar, and 70 in
                   ' on 11 Mar. This covers the days before, on and after the report day.
                   Db.Exec("Insert Into Maindata (Docno,Days,Accsubcode,Bookcode,Recvmoney,Paymoney) Values " &
                           "('A1','2026-02-01','R1','B1',500,0),('A2','2026-03-10','R1','B1',200,0),('A3','2026-03-10','P1','B1',0,50),('A4','2026-03-11','R1','B1',70,0)")
                   Dim f As Frm_maindata = Ui.Open(Of Frm_maindata)(Ui.StartMain(), "BtnMaindata")
                   ' The report is for 10 March. Both 10 March entries are listed, so the 9:00
                   ' time of day plays no part in the selection.
                   f.TxtDays.DateTime = New Date(2026, 3, 10, 9, 0, 0)
                   Ui.Key(f, Keys.F5)
                   ' Ui.Pump runs after F5 and before Ui.Reports is read, here and in every print
                   ' below.
                   Ui.Pump()
                   Dim t As DataTable = Ui.Reports.Single().Report.Data.Tables("Maindata")
                   Assert.Equal("A2,A3", String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) r("Docno"))))
                   ' Forward is 1000 (2026 opening) + 500 (A1, before the day) = 1500, and A4 on
                   ' 11 March is left out. The balance runs row by row: 1500 + 200 = 1700 after
                   ' A2, then 1700 − 50 = 1650 after A3.
                   Assert.Equal(1500D, CDec(t.Rows(0)("Forward")))
                   Assert.Equal(1700D, CDec(t.Rows(0)("Balance")))
                   Assert.Equal(1650D, CDec(t.Rows(1)("Balance")))
                   ' The company name comes from the Company row that start-up reads into the
                   ' globals.
                   Assert.Equal("บริษัทตัวอย่าง", Ui.Reports(0).Report("Companyname"))
                   Ui.Key(f, Keys.F6)
                   Assert.True(Ui.Reports.Last().Designing)
                   ' Printing logs mode P and designing logs S, in that order.
                   Assert.Equal("P,S", CStr(Db.Value("Select Group_concat(Logmode Order By Logid) From Programlog")))
                   ' 12 March has no entries, so F5 shows the no-data message instead of a report.
                   f.TxtDays.DateTime = New Date(2026, 3, 12)
                   Ui.Key(f, Keys.F5)
                   Assert.Equal("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", Ui.Messages.Last())
               End Sub)
    End Sub

    <Fact>
    Public Sub OpeningBalancesAreSavedFoundEditedPrintedAndDeleted()
        Ui.Run(Sub()
                   Accounts()
                   Dim f As Frm_summarydata = Ui.Open(Of Frm_summarydata)(Ui.StartMain(), "BtnSummarydata")
                   ' The screen opens with S1 already chosen, along with its description and main
                   ' code 300.
                   Assert.Equal("S1|ยอดยกมา|300", f.TxtAccsubcode.Text & "|" & f.TxtAccsubdes.Text & "|" & f.TxtAccmaincode.Text)
                   ' Opening balances use their own prefix SD and their own counter,
                   ' Summarydocrun.
                   f.BtnAutorun.PerformClick()
                   Assert.Equal("SD00001", f.TxtDocno.Text)
                   ' The year is typed in the Buddhist era and stored in the Gregorian one: 2569 −
                   ' 543 = 2026, as the saved row shows. After loading, it is shown again as 2569.
                   f.TxtYears.Text = "2569"
                   f.TxtDays.DateTime = New Date(2026, 1, 1)
                   Ui.Type(f.TxtBookcode, "B2")
                   f.TxtRecvmoney.Value = 5000
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("SD00001|2026|2026-01-01|S1|B2|5000.00", Db.Value("Select Concat_ws('|',Docno,Years,Days,Accsubcode,Bookcode,Recvmoney) From Summarydata"))
                   Assert.Equal(1, CInt(Db.Value("Select Summarydocrun From Docno")))
                   ' Searching "SD" on the second option finds the single saved balance, and
                   ' picking it loads the balance in Edit mode.
                   Ui.WhenOpen(Of Frm_seeksummarydata)(Sub(s)
                                                           s.RadioButton2.Checked = True
                                                           s.TxtSeek.Text = "SD"
                                                           s.BtnSeek.PerformClick()
                                                           Ui.DoubleClickRow(s.GridControl, 0)
                                                       End Sub)
                   f.BtnSeek.PerformClick()
                   Assert.Equal("E", ChkMode(f.Text))
                   Assert.Equal("2569", f.TxtYears.Text)
                   f.TxtRecvmoney.Value = 6000
                   ' F2 in Edit mode updates the loaded row, here raising it from 5000 to 6000.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal(6000D, CDec(Db.Value("Select Recvmoney From Summarydata")))
                   Ui.Type(f.TxtDocno, "SD00001")
                   Ui.Key(f, Keys.F5)
                   Ui.Pump()
                   ' Printing one balance joins in its book's description, so B2 gives ธนาคาร.
                   Assert.Equal("ธนาคาร", Ui.Reports.Single().Report.Data.Tables("View_summarydata").Rows(0)("Bookdes1"))
                   Ui.Key(f, Keys.F6)
                   Assert.True(Ui.Reports.Last().Designing)
                   Ui.Type(f.TxtDocno, "SD00001")
                   Ui.Key(f, Keys.F3)
                   Assert.Equal(0L, CLng(Db.Value("Select Count(*) From Summarydata")))
                   ' Unlike the daily report, print (P) and design (S) here also log the balance
                   ' number. That gives five rows for SD00001, in the order the actions were
                   ' taken.
                   Assert.Equal("ASD00001,ESD00001,PSD00001,SSD00001,DSD00001", Logs())
               End Sub)
    End Sub

    <Fact>
    Public Sub TransfersWriteTheTwoLedgerLegs()
        Ui.Run(Sub()
                   Accounts()
                   Dim f As Frm_transfermoney = Ui.Open(Of Frm_transfermoney)(Ui.StartMain(), "BtnTransfermoney")
                   ' The screen opens with the transfer account T1 already chosen.
                   Assert.Equal("T1", f.TxtAccsubcode.Text)
                   f.BtnAutorun.PerformClick()
                   Assert.Equal("TF00001", f.TxtDocno.Text)
                   ' The number is already filled, so the first gap F2 reports is the source book.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนรหัสสมุดต้นทางโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   Ui.Type(f.TxtBookcodesrc, "B1")
                   Ui.WhenOpen(Of Frm_seekbookcode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 1))
                   ' Row 1 of the book lookup is B2, the destination.
                   f.BtnSeekBookcodedes.PerformClick()
                   Assert.Equal("B2", f.TxtBookcodedes.Text)
                   f.TxtDays.DateTime = New Date(2026, 3, 12)
                   f.TxtTransmoney.Value = 300
                   ' One save writes the transfer row and two Maindata legs. MD00001 pays 300 out
                   ' of B1 and MD00002 receives 300 into B2, and both point back to TF00001
                   ' through Refdoc. The legs take daily-entry numbers, so Maindocrun moves by 2
                   ' while Transferdocrun moves by 1.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("TF00001|B1|B2|300.00", Db.Value("Select Concat_ws('|',Docno,Bookcodesrc,Bookcodedes,Transmoney) From Transfermoney"))
                   Assert.Equal("MD00001|B1|0.00|300.00|TF00001,MD00002|B2|300.00|0.00|TF00001",
                                Db.Value("Select Group_concat(Concat_ws('|',Docno,Bookcode,Recvmoney,Paymoney,Refdoc) Order By Docno) From Maindata"))
                   Assert.Equal("1|2", Db.Value("Select Concat_ws('|',Transferdocrun,Maindocrun) From Docno"))
                   Ui.WhenOpen(Of Frm_seektransfermoney)(Sub(s)
                                                             s.TxtBeginday.DateTime = New Date(2026, 3, 12)
                                                             s.TxtEndday.DateTime = New Date(2026, 3, 12)
                                                             s.BtnSeek.PerformClick()
                                                             Ui.DoubleClickRow(s.GridControl, 0)
                                                         End Sub)
                   f.BtnSeek.PerformClick()
                   Assert.Equal("E", ChkMode(f.Text))
                   ' Editing the amount to 450 rewrites the transfer and both legs together. The
                   ' check below finds each leg by its book.
                   f.TxtTransmoney.Value = 450
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("450.00|450.00|450.00", Db.Value("Select Concat_ws('|',(Select Transmoney From Transfermoney),(Select Paymoney From Maindata Where Bookcode='B1'),(Select Recvmoney From Maindata Where Bookcode='B2'))"))
                   f.TxtDays.DateTime = New Date(2026, 3, 12)
                   ' The transfer report for 12 March lists the one transfer.
                   Ui.Key(f, Keys.F5)
                   Ui.Pump()
                   Assert.Equal(1, Ui.Reports.Single().Report.Data.Tables("Transfermoney").Rows.Count)
                   Ui.Key(f, Keys.F6)
                   Assert.True(Ui.Reports.Last().Designing)
                   Ui.Type(f.TxtDocno, "TF00001")
                   Ui.Key(f, Keys.F3)
                   ' Deleting the transfer also removes both legs, so the combined count is 0.
                   Assert.Equal(0L, CLng(Db.Value("Select (Select Count(*) From Transfermoney) + (Select Count(*) From Maindata)")))
               End Sub)
    End Sub

End Class
