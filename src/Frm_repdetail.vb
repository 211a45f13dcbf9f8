' Builds a detail report of Recvmoney and Paymoney entries for a date range and shows it with a
' Stimulsoft template, either unfiltered or narrowed to one sub account, main account, book or
' project code. Form load first runs CheckPermission, which sets the three permission flags that
' PrintData and DesignReport test before doing any work, and then ClearText puts the form into
' date-only mode. The five radio buttons pick both the filter column and the .mrt file, and their
' click handlers and BtnSeek fill TxtCode1, which PrintData binds as the single positional query
' parameter. Every database step reuses the shared myConn: it closes it, reopens it with
' myStrConn, and closes it again when done or in Finally.
Imports System.Data.OleDb
Imports Stimulsoft.Report


Public Class Frm_repdetail
    ''' <summary>
    ''' The permission flags default to True, so when CheckPermission finds no Permission row for
    ''' this user and form, opening, printing and designing all stay allowed.
    ''' </summary>
    Dim mCanopen As Boolean = True
    Dim mCanprint As Boolean = True
    Dim mCandesign As Boolean = True

    ''' <summary>
    ''' Permissions are read before the controls are reset. CheckPermission may call Me.Close from
    ''' inside Load when the user may not open the form or when the lookup fails.
    ''' </summary>
    Private Sub Frm_repdetail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckPermission()   '-----เช็คปุ่มการทำงาน
        ClearText()
    End Sub

    ''' <summary>
    ''' Form-level shortcuts: Enter and Down move focus forward by sending a Tab, Up sends Shift+Tab
    ''' (the + prefix in SendKeys), F4 resets, F5 prints, F6 opens the designer and F9 closes. The
    ''' form only receives keys aimed at its child controls when KeyPreview is on.
    ''' </summary>
    Private Sub Frm_repdetail_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData()
        ElseIf e.KeyCode = Keys.F6 Then
            DesignReport()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
    End Sub
    Private Sub Frm_repdetail_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character itself is marked
        ' handled and is not passed on to the focused control.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Returns the form to its start state: date-range mode with both dates set to today, the code
    ''' box emptied and hidden, the lookup button hidden, and the first radio button checked and
    ''' focused. Setting Checked in code does not raise the Click event, so this method repeats the
    ''' layout that RadioButton1_Click applies.
    ''' </summary>
    Private Sub ClearText()
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label3.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        TxtDaybegin.Visible = True
        TxtDaybegin.DateTime = Date.Now
        TxtDayend.Visible = True
        TxtDayend.DateTime = Date.Now
        TxtCode1.Text = ""
        TxtCode1.Visible = False
        BtnSeek.Visible = False
        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub

    ''' <summary>
    ''' Each mode branch follows the same four steps. It fills an empty table that has the needed
    ''' columns, computes one brought-forward balance, copies the in-range rows into that table with
    ''' the balance in Forward, and then loads, compiles and shows the template. The balance is the
    ''' Summarydata total for myBeginaccyear plus the net Maindata movement from myBeginaccday up to
    ''' the day before the chosen start date. Example: a summary total of 10,000 plus earlier
    ''' movement of 2,500 received less 1,000 paid gives Forward = 11,500 on every row.
    ''' </summary>
    Private Sub PrintData()
        Try

            Dim myCmd As OleDbCommand
            Dim myAdapter As OleDbDataAdapter
            Dim myDataset As DataSet
            Dim myDataRow As DataRow
            Dim myDatareader As OleDbDataReader
            Dim mysql As String
            Dim myReportFile As String
            Dim myDataTable As DataTable
            Dim myDatafield As String
            Dim myCondition As String, myConditionbookcode As String
            Dim myYears As Integer
            Dim myBeginDate As DateTime, myEndDate As DateTime
            Dim mysumfirst As Decimal, mysumdetail As Decimal, mysumresult As Decimal
            Dim mysumfirsts As Decimal, mysumdetails As Decimal, mysumresults As Decimal
            Dim mysumdetailm As Decimal, mysumresultm As Decimal
            Dim mysumdetailb As Decimal, mysumresultb As Decimal
            Dim mysumdetailp As Decimal, mysumresultp As Decimal
            Dim mysumfounddata As Integer

            ' The flag is tested here as well as through the disabled toolbar button, because F5
            ' in KeyDown calls this method directly.
            If mCanprint = False Then Exit Sub
            ' A new report object is created on every call, so variables and registered data from
            ' an earlier run do not carry over.
            Dim myReport As New StiReport
            myCmd = New OleDbCommand

            'ความถูกต้องของปีงบ สนง
            If Year(Date.Now) > 2500 Then
                myYears = Year(Date.Now) - 543
            Else
                myYears = Year(Date.Now)
            End If

            ' Explicit zero starts for the balances. Each summary read below overwrites its value
            ' only when a row comes back.
            mysumresult = 0
            mysumfirst = 0
            mysumdetail = 0
            mysumresults = 0
            mysumfirsts = 0
            mysumdetails = 0

            ' The wait cursor stays until Finally restores the default, and that includes the
            ' early no-data exits.
            Cursor.Current = Cursors.WaitCursor
            '------------------------------------------
            With myConn
                ' Closing first lets a connection left open by an earlier call be reopened with
                ' the current connection string; calling Open on an already open connection raises
                ' an error.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '--------case วันที่
            If RadioButton1.Checked = True Then

                ' Date-only mode has no code filter, reads Maindata directly and uses the days
                ' template.
                myReportFile = myReportPath & "\Rep_bydays.mrt"
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                '----dataset-------------------------
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,"
                ' Aliasing Paymoney as Forward gives the table an extra column of Paymoney's type,
                ' which later holds the brought-forward balance. With the Docno='Blank' filter,
                ' Fill returns the column layout; a row whose Docno is literally that text would
                ' also be loaded.
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward "
                mysql = mysql & " From Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                ' The table name given to Fill is the name under which RegData later exposes the
                ' table to the template.
                myAdapter.Fill(myDataset, "Maindata")
                myDataTable = myDataset.Tables("Maindata")

                ' --------sum ยกมา-------------
                mysql = "Select Sum(Recvmoney - Paymoney) As ChkSum  From Summarydata  Where Years=" & myBeginaccyear & ""

                ' The summary query sums Recvmoney - Paymoney over the whole summary year with no
                ' code filter. An aggregate query returns one row even when nothing matches; that
                ' row holds NULL, which is read here as zero.
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    myDatareader = .ExecuteReader()
                End With
                ' Read moves to the single aggregate row. HasRows is still checked, so an empty
                ' result keeps the earlier zero.
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("ChkSum")) = False Then
                        mysumresult = myDatareader("ChkSum")
                    Else
                        mysumresult = 0
                    End If
                End If
                myDatareader.Close()

                '----------หายอดยกมาของยอดใน detail ที่ไม่อยู่ใน ยอดยกมา ------------
                myBeginDate = myBeginaccday
                ' The earlier-movement window ends the day before the start date: a start of the
                ' 15th sums entries up to the 14th, so no entry counts both in Forward and in the
                ' listed rows. When the start date is myBeginaccday itself, the window ends before
                ' it begins, Between matches nothing and Summain comes back NULL, so only the
                ' summary total remains.
                myEndDate = DateAdd(DateInterval.Day, -1, TxtDaybegin.DateTime)
                mysumfounddata = 0
                mysql = "Select  Sum(Recvmoney - Paymoney) As Summain  From  Maindata "
                ' The output of SeekDate is spliced straight into the SQL text rather than bound
                ' as a parameter, so both dates travel as literal text inside the statement.
                mysql = mysql & "Where  Days  Between " & SeekDate(myBeginDate) & " And " & SeekDate(myEndDate) & " "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Summain")) = False Then
                        mysumfirst = myDatareader("Summain")
                    Else
                        mysumfirst = 0
                    End If
                End If
                ' The reader has to be closed before myCmd runs its next query, because an open
                ' reader keeps the connection busy.
                myDatareader.Close()
                ' Forward combines the yearly summary total with the movement between the start of
                ' the accounting period and the start date.
                mysumresults = mysumresult + mysumfirst

                'แสดงรายงาน-------------------
                mysql = "Select  *  From  Maindata "
                ' Rows are ordered by day and then by document number, so the template receives
                ' them in posting order. Between includes both end days.
                mysql = mysql & " Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " "
                mysql = mysql & " Order By Days,Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    myDatareader = .ExecuteReader()
                End With
                ' Each source row is copied into the typed table column by column. A column named
                ' here but missing from the Fill layout raises an error that jumps to Catch.
                While myDatareader.Read()

                    myDataRow = myDataTable.NewRow
                    myDataRow("Docno") = myDatareader("Docno")
                    myDataRow("Days") = myDatareader("Days")
                    myDataRow("Accsubcode") = myDatareader("Accsubcode")
                    myDataRow("Accsubdes") = myDatareader("Accsubdes")
                    myDataRow("Part1") = myDatareader("Part1")
                    myDataRow("Part2") = myDatareader("Part2")
                    myDataRow("Bookcode") = myDatareader("Bookcode")
                    myDataRow("Recvmoney") = myDatareader("Recvmoney")
                    myDataRow("Paymoney") = myDatareader("Paymoney")
                    ' Every row carries the same Forward value: the balance before the first
                    ' listed entry.
                    myDataRow("Forward") = mysumresults

                    myDataTable.Rows.Add(myDataRow)
                End While
                myDatareader.Close()

                myDatafield = "Maindata"  ' table used
                myCondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & " ถึงวันที่ : " & TxtDayend.Text & " "
                ' An empty range shows the no-data message and leaves. Finally still resets the
                ' cursor and closes the connection again.
                If myDataset.Tables(myDatafield).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If

                '-------------------------------------------------

                '*******แบบ connect  
                myReport.ScriptLanguage = StiReportLanguageType.VB
                ' The template is loaded and compiled before the variables below are assigned, so
                ' the values are set on the compiled report that Show renders.
                myReport.Load(myReportFile)
                myReport.Compile()

                '----กำหนดค่าบน parameters 
                myReport("Companyname") = myCompanyName
                myReport("Printname") = myUserName
                myReport("ShowCondition") = myCondition

                '---------กำหนดข้อมูลต่างๆ ของ report  
                myReport.RegData(myDataset)
                ' Show opens the viewer over the dataset registered just before it.
                myReport.Show()

            End If







            '--------case รหัสบัญชีย่อย
            If RadioButton2.Checked = True Then

                ' --------sum ยกมา-------------
                mysumresult = 0   'เพื่อยกยอดทุกๆ case

                ' Sub account mode follows the same steps as the date branch, but it reads
                ' View_Maindata and narrows every query to the Accsubcode typed in TxtCode1.
                myReportFile = myReportPath & "\Rep_bysubcode.mrt"
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                '----dataset-------------------------
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,"
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, "View_Maindata")
                myDataTable = myDataset.Tables("View_Maindata")

                ' --------sum ยกมา-------------
                mysql = "Select  Sum(Recvmoney - Paymoney) As Remainmoney  From Summarydata "
                ' OleDb binds parameters by position, not by name, so @Code is only a label and
                ' the single ? is filled from TxtCode1. An empty code box is sent as an empty
                ' string, so only rows whose code is empty match.
                mysql = mysql & "Where Years = " & myBeginaccyear & " And Accsubcode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    ' myCmd is reused for several queries in this method, so its parameter list is
                    ' cleared before each one; otherwise values from the previous query would stay
                    ' in the list beside the new one.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Remainmoney")) = False Then
                        mysumresult = myDatareader("Remainmoney")
                    Else
                        mysumresult = 0
                    End If
                End If
                myDatareader.Close()
                '-----กวาดของยอดใน detail ที่ไม่อยู่ใน ยอดยกมา--------------
                myBeginDate = myBeginaccday
                myEndDate = DateAdd(DateInterval.Day, -1, TxtDaybegin.DateTime)
                mysumfounddata = 0

                mysql = "Select  Sum(Recvmoney - Paymoney) As Summain  From  View_Maindata "
                ' The earlier-movement sum uses the same day-before-start window and the same code
                ' filter as the listed rows, so Forward and the rows cover adjacent periods for
                ' one code.
                mysql = mysql & " Where  Days  Between " & SeekDate(myBeginDate) & " And " & SeekDate(myEndDate) & " "
                mysql = mysql & " And Accsubcode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Summain")) = False Then
                        mysumfirst = myDatareader("Summain")
                    Else
                        mysumfirst = 0
                    End If
                End If
                myDatareader.Close()
                ' Example: a summary total of 4,000 for the code plus 600 net movement before the
                ' start date gives Forward = 4,600 on each listed row.
                mysumresults = mysumresult + mysumfirst

                'แสดงรายงาน-------------------
                mysumdetail = 0
                mysql = "Select  *  From  View_Maindata "
                mysql = mysql & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " "
                mysql = mysql & "And  Accsubcode =? "
                mysql = mysql & " Order By Days,Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                While myDatareader.Read()

                    myDataRow = myDataTable.NewRow
                    myDataRow("Docno") = myDatareader("Docno")
                    myDataRow("Days") = myDatareader("Days")
                    myDataRow("Accsubcode") = myDatareader("Accsubcode")
                    myDataRow("Accsubdes") = myDatareader("Accsubdes")
                    myDataRow("Part1") = myDatareader("Part1")
                    myDataRow("Part2") = myDatareader("Part2")
                    myDataRow("Bookcode") = myDatareader("Bookcode")
                    myDataRow("Recvmoney") = myDatareader("Recvmoney")
                    myDataRow("Paymoney") = myDatareader("Paymoney")
                    ' The balance is the same for every row of this code; Recvmoney and Paymoney
                    ' stay per row.
                    myDataRow("Forward") = mysumresults

                    myDataTable.Rows.Add(myDataRow)
                End While
                myDatareader.Close()

                myDatafield = "View_Maindata"  ' table used
                ' The condition text on the report adds the selected sub account code after the
                ' date range.
                myCondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & "  รหัสบัญชีย่อย : " & TxtCode1.Text & ""
                If myDataset.Tables(myDatafield).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If


                '*******แบบ connect  
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myReportFile)
                myReport.Compile()

                '----กำหนดค่าบน parameters 
                myReport("Companyname") = myCompanyName
                myReport("Printname") = myUserName
                myReport("ShowCondition") = myCondition

                '---------กำหนดข้อมูลต่างๆ ของ report  
                myReport.RegData(myDataset)
                myReport.Show()

            End If


            '--------case รหัสบัญชีหลัก
            If RadioButton3.Checked = True Then

                ' --------sum ยกมา-------------
                mysumresultm = 0   'เพื่อยกยอดทุกๆ case

                ' Main account mode filters by Accmaincode and adds the main account code and
                ' description columns. The empty-table query below must list them too, so that the
                ' copy loop finds them.
                myReportFile = myReportPath & "\Rep_bymaincode.mrt"
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                '----dataset-------------------------
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Accmaincode,Accmaindes,Part1,Part2,Bookcode,"
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, "View_Maindata")
                myDataTable = myDataset.Tables("View_Maindata")

                ' --------sum ยกมา-------------
                mysql = "Select   Sum(Recvmoney - Paymoney)  As Remainmoney  From Summarydata "
                ' The code parameter matches against Accmaincode here, while the year is still
                ' concatenated into the text.
                mysql = mysql & "Where Years = " & myBeginaccyear & " And Accmaincode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Remainmoney")) = False Then
                        mysumresultm = myDatareader("Remainmoney")
                    Else
                        mysumresultm = 0
                    End If
                End If
                myDatareader.Close()
                '-----กวาดของยอดใน detail ที่ไม่อยู่ใน ยอดยกมา--------------
                myBeginDate = myBeginaccday
                myEndDate = DateAdd(DateInterval.Day, -1, TxtDaybegin.DateTime)
                mysumfounddata = 0

                mysql = "Select  Sum(Recvmoney - Paymoney) As Summain  From  View_Maindata "
                mysql = mysql & "Where  Days  Between " & SeekDate(myBeginDate) & " And " & SeekDate(myEndDate) & " "
                mysql = mysql & " And Accmaincode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Summain")) = False Then
                        mysumfirst = myDatareader("Summain")
                    Else
                        mysumfirst = 0
                    End If
                End If
                myDatareader.Close()
                ' In this branch the summary total is held in mysumresultm, and the earlier
                ' movement reuses mysumfirst, which is overwritten before use.
                mysumresults = mysumresultm + mysumfirst

                'แสดงรายงาน-------------------
                mysumdetailm = 0
                mysql = "Select  *  From  View_Maindata "
                mysql = mysql & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " "
                mysql = mysql & "And  Accmaincode =? "
                mysql = mysql & " Order By Days,Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                While myDatareader.Read()

                    myDataRow = myDataTable.NewRow
                    myDataRow("Docno") = myDatareader("Docno")
                    myDataRow("Days") = myDatareader("Days")
                    myDataRow("Accsubcode") = myDatareader("Accsubcode")
                    myDataRow("Accsubdes") = myDatareader("Accsubdes")
                    myDataRow("Accmaincode") = myDatareader("Accmaincode")

                    myDataRow("Part1") = myDatareader("Part1")
                    myDataRow("Part2") = myDatareader("Part2")
                    myDataRow("Bookcode") = myDatareader("Bookcode")
                    myDataRow("Recvmoney") = myDatareader("Recvmoney")
                    myDataRow("Paymoney") = myDatareader("Paymoney")
                    myDataRow("Forward") = mysumresults
                    ' Accmaindes is filled by column name, so its place in the assignment order
                    ' does not matter.
                    myDataRow("Accmaindes") = myDatareader("Accmaindes")
                    myDataTable.Rows.Add(myDataRow)
                End While
                myDatareader.Close()

                myDatafield = "View_Maindata"  ' table used
                ' The condition text names the main account code typed or picked in TxtCode1.
                myCondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & "  รหัสบัญชีหลัก : " & TxtCode1.Text & ""
                If myDataset.Tables(myDatafield).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If


                '*******แบบ connect  
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myReportFile)
                myReport.Compile()

                '----กำหนดค่าบน parameters 
                myReport("Companyname") = myCompanyName
                myReport("Printname") = myUserName
                myReport("ShowCondition") = myCondition

                '---------กำหนดข้อมูลต่างๆ ของ report  
                myReport.RegData(myDataset)
                myReport.Show()

            End If

            'case แบบรหัสสมุด
            If RadioButton4.Checked = True Then


                mysumresultb = 0   'เพื่อยกยอดทุกๆ case

                ' Book mode filters by Bookcode and carries the three book description columns
                ' into the report.
                myReportFile = myReportPath & "\Rep_bybookcode.mrt"
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                '----dataset-------------------------
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,Bookdes1,"
                mysql = mysql & " Bookdes2,Bookdes3,Recvmoney,Paymoney,Paymoney As Forward "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, "View_Maindata")
                myDataTable = myDataset.Tables("View_Maindata")

                '--ยกมา---

                mysql = "Select   Sum(Recvmoney - Paymoney) As Remainmoney  From Summarydata "
                ' Same positional binding as the other code modes, with the single ? compared
                ' against Bookcode.
                mysql = mysql & "Where Years = " & myBeginaccyear & " And Bookcode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Remainmoney")) = False Then
                        mysumresultb = myDatareader("Remainmoney")
                    Else
                        mysumresultb = 0
                    End If
                End If
                myDatareader.Close()
                '-----กวาดของยอดใน detail ที่ไม่อยู่ใน ยอดยกมา--------------
                myBeginDate = myBeginaccday
                myEndDate = DateAdd(DateInterval.Day, -1, TxtDaybegin.DateTime)
                mysumfounddata = 0

                mysql = "Select  Sum(Recvmoney - Paymoney) As Summain  From  View_Maindata "
                mysql = mysql & " Where  Days  Between " & SeekDate(myBeginDate) & " And " & SeekDate(myEndDate) & " "
                mysql = mysql & " And Bookcode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Summain")) = False Then
                        mysumfirst = myDatareader("Summain")
                    Else
                        mysumfirst = 0
                    End If
                End If
                myDatareader.Close()
                ' Forward here is the book's summary total plus its movement before the start
                ' date.
                mysumresults = mysumresultb + mysumfirst

                'แสดงรายงาน-------------------
                mysumdetailb = 0
                mysql = "Select  *  From  View_Maindata "
                mysql = mysql & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " "
                mysql = mysql & "And  Bookcode =? "
                mysql = mysql & " Order By Days,Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                While myDatareader.Read()

                    myDataRow = myDataTable.NewRow
                    myDataRow("Docno") = myDatareader("Docno")
                    myDataRow("Days") = myDatareader("Days")
                    myDataRow("Accsubcode") = myDatareader("Accsubcode")
                    myDataRow("Accsubdes") = myDatareader("Accsubdes")
                    myDataRow("Part1") = myDatareader("Part1")
                    myDataRow("Part2") = myDatareader("Part2")
                    myDataRow("Bookcode") = myDatareader("Bookcode")
                    myDataRow("Recvmoney") = myDatareader("Recvmoney")
                    myDataRow("Paymoney") = myDatareader("Paymoney")
                    myDataRow("Forward") = mysumresults
                    ' The book descriptions come from View_Maindata for each row, so they repeat
                    ' on every line of the same book.
                    myDataRow("Bookdes1") = myDatareader("Bookdes1")
                    myDataRow("Bookdes2") = myDatareader("Bookdes2")
                    myDataRow("Bookdes3") = myDatareader("Bookdes3")
                    myDataTable.Rows.Add(myDataRow)

                End While
                myDatareader.Close()

                myDatafield = "View_Maindata"  ' table used
                ' Unlike the other modes, ShowCondition holds only the date range here, and the
                ' book code is passed separately in the Condition variable.
                myCondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & " "
                myConditionbookcode = "รหัสสมุด : " & TxtCode1.Text
                If myDataset.Tables(myDatafield).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If

                'แบบ connect  
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myReportFile)
                myReport.Compile()

                '----กำหนดค่าบน parameters 
                myReport("Companyname") = myCompanyName
                myReport("Printname") = myUserName
                myReport("ShowCondition") = myCondition
                myReport("Condition") = myConditionbookcode
                '---------กำหนดข้อมูลต่างๆ ของ report  
                myReport.RegData(myDataset)
                myReport.Show()


            End If

            'case more project
            If RadioButton5.Checked = True Then


                mysumresultp = 0

                ' Project mode filters by Projectcode and adds the main account and project
                ' columns. Bookcode is listed last in the empty-table query; its position does not
                ' matter because rows are filled by column name.
                myReportFile = myReportPath & "\Rep_byprojectcode.mrt"
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                '----dataset-------------------------
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Accmaincode,Accmaindes,Projectcode,Projectdes,Part1,Part2,"
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward,Bookcode "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, "View_Maindata")
                myDataTable = myDataset.Tables("View_Maindata")

                '--ยกมา---

                mysql = "Select   Sum(Recvmoney  -  Paymoney) As Remainmoney  From Summarydata "
                ' The summary balance is taken per project code from Summarydata for the summary
                ' year.
                mysql = mysql & "Where Years = " & myBeginaccyear & " And Projectcode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Remainmoney")) = False Then
                        mysumresultp = myDatareader("Remainmoney")
                    Else
                        mysumresultp = 0
                    End If
                End If
                myDatareader.Close()
                '-----กวาดของยอดใน detail ที่ไม่อยู่ใน ยอดยกมา--------------
                myBeginDate = myBeginaccday
                myEndDate = DateAdd(DateInterval.Day, -1, TxtDaybegin.DateTime)
                mysumfounddata = 0

                mysql = "Select  Sum(Recvmoney - Paymoney) As Summain  From  View_Maindata "
                mysql = mysql & "Where  Days  Between " & SeekDate(myBeginDate) & " And " & SeekDate(myEndDate) & " "
                mysql = mysql & " And Projectcode=?  "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                myDatareader.Read()
                If myDatareader.HasRows Then
                    If IsDBNull(myDatareader("Summain")) = False Then
                        mysumfirst = myDatareader("Summain")
                    Else
                        mysumfirst = 0
                    End If
                End If
                myDatareader.Close()
                ' Forward here is the project's summary total plus its movement before the start
                ' date.
                mysumresults = mysumresultp + mysumfirst

                'แสดงรายงาน-------------------
                mysumdetailp = 0
                mysql = "Select  *  From  View_Maindata "
                mysql = mysql & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " "
                mysql = mysql & "And Projectcode=?  "
                mysql = mysql & " Order By Days,Docno "
                With myCmd
                    .CommandType = CommandType.Text
                    .CommandText = mysql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Code", TxtCode1.Text)
                    myDatareader = .ExecuteReader()
                End With
                While myDatareader.Read()

                    myDataRow = myDataTable.NewRow
                    myDataRow("Docno") = myDatareader("Docno")
                    myDataRow("Days") = myDatareader("Days")
                    myDataRow("Accsubcode") = myDatareader("Accsubcode")
                    myDataRow("Accsubdes") = myDatareader("Accsubdes")
                    myDataRow("Accmaincode") = myDatareader("Accmaincode")

                    myDataRow("Part1") = myDatareader("Part1")
                    myDataRow("Part2") = myDatareader("Part2")

                    myDataRow("Recvmoney") = myDatareader("Recvmoney")
                    myDataRow("Paymoney") = myDatareader("Paymoney")
                    myDataRow("Forward") = mysumresults

                    myDataRow("Bookcode") = myDatareader("Bookcode")
                    myDataRow("Accmaindes") = myDatareader("Accmaindes")
                    ' The project code and description are copied per row alongside the main
                    ' account fields.
                    myDataRow("Projectcode") = myDatareader("Projectcode")
                    myDataRow("Projectdes") = myDatareader("Projectdes")

                    myDataTable.Rows.Add(myDataRow)

                End While
                myDatareader.Close()

                myDatafield = "View_Maindata"  ' table used
                ' The condition text names the project code after the date range.
                myCondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & "  รหัสโครงการ : " & TxtCode1.Text & ""
                If myDataset.Tables(myDatafield).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If

                '*******แบบ connect  
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myReportFile)
                myReport.Compile()

                '----กำหนดค่าบน parameters 
                myReport("Companyname") = myCompanyName
                myReport("Printname") = myUserName
                myReport("ShowCondition") = myCondition

                '---------กำหนดข้อมูลต่างๆ ของ report  
                myReport.RegData(myDataset)
                myReport.Show()

            End If

        Catch ex As Exception
            ' A failure in any branch, such as a query, file load or compile error, ends here with
            ' the exception message appended. Finally then restores the cursor and closes the
            ' connection.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            ' The connection is closed again even after the early no-data exits, which have
            ' already closed it.
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        DesignReport()
    End Sub

    ''' <summary>
    ''' Opens the report designer on the template of the checked mode and registers a dataset that
    ''' holds only the column layout, so fields can be placed without loading ledger rows. Each mode
    ''' builds the same empty-table query as PrintData, except that the project query here also
    ''' lists Bookdes1 to Bookdes3.
    ''' </summary>
    Private Sub DesignReport()
        Dim myreportFile As String
        Dim myDataset As DataSet
        Dim myAdapter As OleDbDataAdapter
        Dim mysql As String
        Dim myDatafield As String
        Dim myReport As StiReport
        '-----------------------------------------------
        If mCandesign = False Then Exit Sub
        myReport = New StiReport()

        Try
            '------------------------------------------
            Cursor.Current = Cursors.WaitCursor
            '------------------------------------------
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Each mode is tested on its own; with the buttons grouped, only one of these blocks
            ' runs.
            If RadioButton1.Checked = True Then

                ' case วันที่

                myreportFile = myReportPath & "\Rep_bydays.mrt"
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,"
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward "
                mysql = mysql & " From Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                ' The table name must match the one PrintData uses for the same template, so that
                ' the designer and the viewer see the same data source.
                myDatafield = "Maindata"
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, myDatafield)


                myReport.Compile()
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myreportFile)
                ' The registered dataset supplies the table and column names that the designer
                ' offers for the template.
                myReport.RegData(myDataset)
                myReport.Design()


            End If

            If RadioButton2.Checked = True Then

                'case รหัสบัญชีย่อย

                myreportFile = myReportPath & "\Rep_bysubcode.mrt"
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,"
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                ' Sub account designs use View_Maindata, the same source as the printed sub
                ' account report.
                myDatafield = "View_Maindata"
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, myDatafield)


                myReport.Compile()
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myreportFile)
                myReport.RegData(myDataset)
                myReport.Design()

            End If

            If RadioButton3.Checked = True Then

                'case รหัสบัญชีหลัก

                myreportFile = myReportPath & "\Rep_bymaincode.mrt"
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Accmaincode,Accmaindes,Part1,Part2,Bookcode,"
                mysql = mysql & " Recvmoney,Paymoney, Paymoney As Forward "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                ' The main account layout includes Accmaincode and Accmaindes so these fields are
                ' available in the designer.
                myDatafield = "View_Maindata"
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, myDatafield)

                myReport.Compile()
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myreportFile)
                myReport.RegData(myDataset)
                myReport.Design()

            End If

            If RadioButton4.Checked = True Then

                'case รหัสสมุด

                myreportFile = myReportPath & "\Rep_bybookcode.mrt"
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,Bookdes1,"
                mysql = mysql & " Bookdes2,Bookdes3,Recvmoney,Paymoney,Paymoney As Forward "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                ' The book layout carries the three book description columns used by the book
                ' template.
                myDatafield = "View_Maindata"
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, myDatafield)

                myReport.Compile()
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myreportFile)
                myReport.RegData(myDataset)
                myReport.Design()


            End If


            If RadioButton5.Checked = True Then

                'case รหัส โครงการ

                myreportFile = myReportPath & "\Rep_byprojectcode.mrt"
                mysql = "Select  Docno,Days,Accsubcode,Accsubdes,Accmaincode,Accmaindes,Projectcode,Projectdes,Part1,Part2,Bookcode,Bookdes1,"
                mysql = mysql & " Bookdes2,Bookdes3,Recvmoney,Paymoney,Paymoney As Forward  "
                mysql = mysql & " From View_Maindata  Where Docno='Blank' "
                mysql = mysql & " Order By Docno "
                ' The project layout lists the project, main account and book columns together.
                myDatafield = "View_Maindata"
                myAdapter = New OleDbDataAdapter(mysql, myConn)
                myDataset = New DataSet()
                myAdapter.Fill(myDataset, myDatafield)

                myReport.Compile()
                myReport.ScriptLanguage = StiReportLanguageType.VB
                myReport.Load(myreportFile)
                myReport.RegData(myDataset)
                myReport.Design()


            End If

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Reads this user's row for this form from Permission and applies it. The print and design
    ''' buttons are disabled when their flags are False, and the form closes when opening is not
    ''' allowed. With no matching row the True defaults stay. Any error shows the message and closes
    ''' the form.
    ''' </summary>
    Private Sub CheckPermission()
        Dim myCmd As New OleDbCommand
        Dim myStrSql As String
        Dim myDatareader As OleDbDataReader

        '----เก็บชื่อฟอร์มใส่ชื่อตาราง ชื่อแฟ้มข้อมูล ยังไม่มีการ get ชื่อ table -check ชื่อฟอร์มว่าอยู่ในตารางอะไร ในฟอร์ม คิวรี่ เอาค่าอะไร ที่จะใช้อ้างอิง 
        Dim myFormName As String
        ' The lookup key is the form's Name, so Permission rows must use that exact name in
        ' Formname.
        myFormName = Me.Name

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '-------------อ่านค่าจาก table -user permission-------------
            myStrSql = "Select * From Permission Where Personcode=? "
            myStrSql = myStrSql & "And Formname=?"

            With myCmd
                .CommandType = CommandType.Text
                .CommandText = myStrSql
                .Connection = myConn
                ' Appending an empty string turns the user code into a String, and a Nothing value
                ' becomes an empty string before binding.
                .Parameters.AddWithValue("@Personcode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", myFormName)
                myDatareader = .ExecuteReader()
            End With

            ' Only the first matching row is read, and the three columns are converted to Boolean
            ' on assignment.
            myDatareader.Read()
            If myDatareader.HasRows = True Then
                mCanopen = myDatareader("Canopen")
                mCanprint = myDatareader("Canprint")
                mCandesign = myDatareader("Candesign")

                If mCanprint = False Then
                    ToolStripPrint.Enabled = False
                End If

                ' Close is called while Load is still running; the design flag below is applied
                ' before the form goes away.
                If mCanopen = False Then
                    Me.Close()
                End If

                If mCandesign = False Then
                    ToolStripDesign.Enabled = False
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            ' Any database error also closes the form, so the form is never left open without its
            ' permissions read.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' The date-only layout hides the code box and the lookup button. TxtCode1 keeps its text, but
    ''' the date branch of PrintData never reads it.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label3.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
        TxtCode1.Visible = False
        BtnSeek.Visible = False
    End Sub

    ''' <summary>
    ''' Switching to a code mode empties TxtCode1, so a code picked for one code type is never sent
    ''' as the filter for another.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label3.Text = "รหัสบัญชีย่อย"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
        TxtCode1.Visible = True
        TxtCode1.Text = ""
        BtnSeek.Visible = True
    End Sub
    ''' <summary>
    ''' Main account layout: the third label names the main account code, and the lookup button
    ''' opens the main account search.
    ''' </summary>
    Private Sub RadioButton3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label3.Text = "รหัสบัญชีหลัก"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
        TxtCode1.Visible = True
        TxtCode1.Text = ""
        BtnSeek.Visible = True
    End Sub
    ''' <summary>
    ''' Book layout: the third label names the book code, and the lookup button opens the book
    ''' search.
    ''' </summary>
    Private Sub RadioButton4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label3.Text = "รหัสสมุด"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
        TxtCode1.Visible = True
        TxtCode1.Text = ""
        BtnSeek.Visible = True
    End Sub
    ''' <summary>
    ''' Project layout: the third label names the project code, and the lookup button opens the
    ''' project search.
    ''' </summary>
    Private Sub RadioButton5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label3.Text = "รหัสโครงการ"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
        TxtCode1.Visible = True
        TxtCode1.Text = ""
        BtnSeek.Visible = True
    End Sub


    ''' <summary>
    ''' Opens the lookup dialog for the checked mode, modal and owned by this form, then copies the
    ''' shared myFormParameterStrA into TxtCode1 after ShowDialog returns. In date-only mode no
    ''' branch matches and no dialog opens.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click

        Dim myFormASubcode As Frm_seekaccsubcode
        Dim myFormAMaincode As Frm_seekaccmaincode
        Dim myFormBookcode As Frm_seekbookcode
        Dim myFormProjectcode As Frm_seekprojectcode

        If RadioButton2.Checked = True Then '---รหัสบัญชีย่อย---
            myFormASubcode = New Frm_seekaccsubcode
            myFormASubcode.Location = New Point(159, 101)
            myFormASubcode.ShowDialog(Me)
            ' Trim only tests for content: a blank or spaces-only value leaves the current code
            ' unchanged, while a non-blank value is copied as it stands, untrimmed.
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtCode1.Text = myFormParameterStrA
            End If

        End If

        ' The main account lookup returns its pick through the same shared value as the other
        ' lookups.
        If RadioButton3.Checked = True Then '---รหัสบัญชีหลัก---
            myFormAMaincode = New Frm_seekaccmaincode
            myFormAMaincode.Location = New Point(159, 101)
            myFormAMaincode.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtCode1.Text = myFormParameterStrA
            End If
        End If

        ' The book lookup fills TxtCode1 in the same way, used later against Bookcode.
        If RadioButton4.Checked = True Then '---รหัสสมุด---
            myFormBookcode = New Frm_seekbookcode
            myFormBookcode.Location = New Point(159, 101)
            myFormBookcode.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtCode1.Text = myFormParameterStrA
            End If
        End If

        ' The project lookup fills TxtCode1 in the same way, used later against Projectcode.
        If RadioButton5.Checked = True Then '---รหัสโครงการ---
            myFormProjectcode = New Frm_seekprojectcode
            myFormProjectcode.Location = New Point(159, 101)
            myFormProjectcode.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then
                TxtCode1.Text = myFormParameterStrA
            End If
        End If

    End Sub
End Class
