Imports Stimulsoft.Report

' Sub-account, book and project codes, their lookup screens and their list reports.
Public Class CodeTests

    ''' <summary>
    ''' Walks one sub-account code through adding, a duplicate, a lookup, an edit, reloading by
    ''' typing and deleting on one screen, and checks the stored row with Db.Value after each save.
    ''' </summary>
    <Fact>
    Public Sub SubAccountCodesAreAddedFoundEditedAndDeleted()
        ' Db.Reset seeds main accounts 100 and 200, with 100 in the first row of the main-account
        ' lookup, as the two description checks show.
        Ui.Run(Sub()
                   Db.Reset()
                   Dim f As Frm_accsubcode = Ui.Open(Of Frm_accsubcode)(Ui.StartMain(), "BtnAccsubcode")
                   ' The main account typed, then picked in its lookup screen.
                   Ui.Type(f.TxtAccmaincode, "200")
                   Assert.Equal("ค่าใช้จ่าย", f.TxtAccmaindes.Text)
                   ' The handler is registered before the click that opens the lookup;
                   ' double-clicking row 0 replaces the typed 200 with 100 and its description.
                   Ui.WhenOpen(Of Frm_seekaccmaincode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 0))
                   f.BtnSeekaccmain.PerformClick()
                   Assert.Equal("100", f.TxtAccmaincode.Text)
                   Assert.Equal("รายได้", f.TxtAccmaindes.Text)
                   f.TxtAccsubcode.Text = "10001"
                   f.TxtAccsubdes.Text = "ค่าบริการ"
                   ' Index 2 of the type list and index 1 of the sort list are stored as 3 and S,
                   ' as the joined row below shows.
                   f.ComboAcctype.SelectedIndex = 2
                   f.ComboAccsort.SelectedIndex = 1
                   Ui.Key(f, Keys.F2)
                   ' Concat_ws joins the stored columns with '|', so one string checks the whole
                   ' row; the empty code box afterwards shows that a successful F2 clears the
                   ' screen.
                   Assert.Equal("10001|ค่าบริการ|100|รายได้|3|S", Db.Value("Select Concat_ws('|',Accsubcode,Accsubdes,Accmaincode,Accmaindes,Acctype,Accsort) From Accsubcode"))
                   Assert.Equal("", f.TxtAccsubcode.Text)
                   ' The same code again is a duplicate.
                   f.TxtAccsubcode.Text = "10001"
                   f.TxtAccmaincode.Text = "100"
                   ' Only the code and the main code are set for the second save; the last message
                   ' must be the duplicate warning.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ข้อมูลซ้ำ โปรดตรวจสอบ !", Ui.Messages.Last())
                   ' Picked in its lookup screen, it loads in Edit mode.
                   Ui.Key(f, Keys.F4)
                   Ui.WhenOpen(Of Frm_seekaccsubcode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 0))
                   f.BtnSeekaccsub.PerformClick()
                   ' ChkMode takes the mode letter from the caption: E once a record is loaded,
                   ' and A again after the save below.
                   Assert.Equal("E", ChkMode(f.Text))
                   Assert.Equal("ค่าบริการ", f.TxtAccsubdes.Text)
                   Assert.Equal("3=รับ/จ่าย", f.ComboAcctype.Text)
                   f.TxtAccsubdes.Text = "ค่าบริการรับ"
                   ' The toolbar save raises a question before the update; its text is the last
                   ' message, and the table then holds the edited description.
                   f.ToolStripSave.PerformClick()
                   Assert.Equal("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", Ui.Messages(Ui.Messages.Count - 1))
                   Assert.Equal("ค่าบริการรับ", Db.Value("Select Accsubdes From Accsubcode"))
                   Assert.Equal("A", ChkMode(f.Text))
                   ' Typed, it loads too; then it is deleted.
                   Ui.Type(f.TxtAccsubcode, "10001")
                   Assert.Equal("E", ChkMode(f.Text))
                   Ui.Key(f, Keys.F3)
                   ' Count(*) comes back as a 64-bit number, hence CLng and the 0L literal, so
                   ' that Assert.Equal compares two Longs.
                   Assert.Equal(0L, CLng(Db.Value("Select Count(*) From Accsubcode")))
                   ' F2 right after the delete ends in a message of its own, different from the
                   ' duplicate warning.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", Ui.Messages.Last())
               End Sub)
    End Sub

    ''' <summary>
    ''' Book codes go through the same cycle, but the lookup is searched first and the delete is
    ''' done from the toolbar instead of F3.
    ''' </summary>
    <Fact>
    Public Sub BookCodesAreAddedFoundEditedAndDeleted()
        Ui.Run(Sub()
                   Db.Reset()
                   Dim f As Frm_bookcode = Ui.Open(Of Frm_bookcode)(Ui.StartMain(), "BtnBookcode")
                   ' F2 on an untouched screen only raises the missing-code message.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   f.TxtBookcode.Text = "KB01"
                   f.TxtBookdes1.Text = "ธนาคารกสิกรไทย"
                   f.TxtBookdes2.Text = "สาขาสีลม"
                   f.TxtBookdes3.Text = "123-4-56789-0"
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("KB01|ธนาคารกสิกรไทย|สาขาสีลม|123-4-56789-0", Db.Value("Select Concat_ws('|',Bookcode,Bookdes1,Bookdes2,Bookdes3) From Bookcode"))
                   f.TxtBookcode.Text = "KB01"
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ข้อมูลซ้ำ โปรดตรวจสอบ !", Ui.Messages.Last())
                   Ui.Key(f, Keys.F4)
                   ' Inside the lookup, the second radio button and the text KB narrow the list
                   ' before row 0 is double-clicked.
                   Ui.WhenOpen(Of Frm_seekbookcode)(Sub(s)
                                                        s.RadioButton2.Checked = True
                                                        s.TxtSeek.Text = "KB"
                                                        s.BtnSeek.PerformClick()
                                                        Ui.DoubleClickRow(s.GridControl, 0)
                                                    End Sub)
                   f.BtnSeek.PerformClick()
                   Assert.Equal("E", ChkMode(f.Text))
                   Assert.Equal("สาขาสีลม", f.TxtBookdes2.Text)
                   f.TxtBookdes2.Text = "สาขาบางรัก"
                   ' In Edit mode, F2 updates the loaded row instead of reporting a duplicate.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("สาขาบางรัก", Db.Value("Select Bookdes2 From Bookcode"))
                   Ui.Type(f.TxtBookcode, "KB01")
                   f.ToolStripDel.PerformClick()
                   Assert.Equal(0L, CLng(Db.Value("Select Count(*) From Bookcode")))
               End Sub)
    End Sub

    ''' <summary>
    ''' Project codes repeat the cycle and also check that a lookup closed without a pick leaves the
    ''' screen in Add mode.
    ''' </summary>
    <Fact>
    Public Sub ProjectCodesAreAddedFoundEditedAndDeleted()
        Ui.Run(Sub()
                   Db.Reset()
                   Dim f As Frm_projectcode = Ui.Open(Of Frm_projectcode)(Ui.StartMain(), "BtnProjectcode")
                   f.TxtProjectcode.Text = "P01"
                   f.TxtProjectdes.Text = "โครงการอบรม"
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("โครงการอบรม", Db.Value("Select Projectdes From Projectcode Where Projectcode='P01'"))
                   f.TxtProjectcode.Text = "P01"
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ข้อมูลซ้ำ โปรดตรวจสอบ !", Ui.Messages.Last())
                   Ui.Key(f, Keys.F4)
                   ' The lookup lists by description and hands back nothing when closed unpicked.
                   Ui.WhenOpen(Of Frm_seekprojectcode)(Sub(s)
                                                           ' With one project saved, the lookup lists a single
                                                           ' row; leaving by its exit button picks nothing.
                                                           Assert.Equal(1, Ui.GridRows(s.GridControl).Count)
                                                           s.ToolStripExit.PerformClick()
                                                       End Sub)
                   f.BtnSeek.PerformClick()
                   Assert.Equal("A", ChkMode(f.Text))
                   Ui.WhenOpen(Of Frm_seekprojectcode)(Sub(s) Ui.DoubleClickRow(s.GridControl, 0))
                   f.BtnSeek.PerformClick()
                   Assert.Equal("E", ChkMode(f.Text))
                   f.TxtProjectdes.Text = "โครงการอบรมครู"
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("โครงการอบรมครู", Db.Value("Select Projectdes From Projectcode"))
                   Ui.Type(f.TxtProjectcode, "P01")
                   Ui.Key(f, Keys.F3)
                   Assert.Equal(0L, CLng(Db.Value("Select Count(*) From Projectcode")))
               End Sub)
    End Sub

    <Fact>
    Public Sub CodeListsArePrintedAndDesigned()
        Ui.Run(Sub()
                   Db.Reset()
                   Db.Exec("Insert Into Accsubcode (Accsubcode,Accsubdes,Accmaincode) Values ('S1','ขายสินค้า','100'),('S2','ค่าน้ำ','200')")
                   Db.Exec("Insert Into Bookcode (Bookcode,Bookdes1) Values ('B1','เงินสด')")
                   Db.Exec("Insert Into Projectcode (Projectcode,Projectdes) Values ('P1','อบรม')")
                   Dim main As Frm_main = Ui.StartMain()
                   Dim screens As Form() = {Ui.Open(Of Frm_accsubcode)(main, "BtnAccsubcode"), Ui.Open(Of Frm_bookcode)(main, "BtnBookcode"), Ui.Open(Of Frm_projectcode)(main, "BtnProjectcode")}
                   Dim tables As String() = {"Accsubcode", "Bookcode", "Projectcode"}
                   ' The expected row counts follow the inserts above: two sub-accounts, one book
                   ' and one project.
                   Dim rows As Integer() = {2, 1, 1}
                   For i As Integer = 0 To 2
                       ' Ui.Reports is cleared for each screen, so Single sees only that screen's
                       ' viewer.
                       Ui.Reports.Clear()
                       Ui.Key(screens(i), Keys.F5)
                       Ui.Pump()
                       Dim shown As StiViewerForm = Ui.Reports.Single()
                       Assert.False(shown.Designing)
                       ' The report's string indexer yields Nothing for a name that was never set,
                       ' so a missing variable fails here.
                       Assert.Equal("บริษัทตัวอย่าง", shown.Report("Companyname"))
                       Assert.Equal(Environment.UserName, shown.Report("Printname"))
                       ' RegData stores copies of the tables, so the count shows the rows as they
                       ' were at the moment of printing.
                       Assert.Equal(rows(i), shown.Report.Data.Tables(tables(i)).Rows.Count)
                       Ui.Key(screens(i), Keys.F6)
                       Assert.True(Ui.Reports.Last().Designing)
                       ' The designer window shows empty clones, but the report's own tables keep
                       ' their columns, one of which has the same name as its table.
                       Assert.True(Ui.Reports.Last().Report.Data.Tables(tables(i)).Columns.Contains(tables(i)))
                   Next
                   Db.Exec("Delete From Projectcode")
                   ' With the project table emptied, F5 gives only a message; the count stays at
                   ' 2, the viewer and designer from the last pass of the loop.
                   Ui.Key(screens(2), Keys.F5)
                   Assert.Equal("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", Ui.Messages.Last())
                   Assert.Equal(2, Ui.Reports.Count)
               End Sub)
    End Sub

End Class
