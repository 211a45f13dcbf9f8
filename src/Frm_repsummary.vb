' Produces summary reports of received and paid amounts over a date range, and shows them in a
' Stimulsoft preview or designer. The checked radio button picks the grouping: sub account code,
' main account code, book code or project code. Load first runs CheckPermission, and its flags
' then gate PrintData and DesignReport, whether these are reached from the toolbar or from the F5
' and F6 keys. PrintData builds one in-memory table per run, holding period totals per code plus a
' brought-forward amount, and registers it with the matching .mrt template. Every operation
' reopens the shared global connection myConn and closes it again when done.
Option Explicit On
Imports System.Data.OleDb
Imports Stimulsoft.Report
Imports System.Management
Public Class Frm_repsummary
    ''' <summary>
    ''' The permission flags default to True, and only CheckPermission changes them, when a
    ''' Permission row exists for the user and this form. With no such row, opening, printing and
    ''' designing all stay allowed.
    ''' </summary>
    Private mCanopen As Boolean = True
    Private mCanprint As Boolean = True
    Private mCandesign As Boolean = True
    ''' <summary>
    ''' Permissions are read before the fields are reset. A user whose row denies opening has the
    ''' form closed during Load, and denied toolbar buttons are disabled before the user can reach
    ''' them.
    ''' </summary>
    Private Sub Frm_repsummary_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CheckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Form-level key handling, which receives keys from child controls only when the form's
    ''' KeyPreview is on. Enter and Down move focus forward and Up moves it back, by simulating Tab
    ''' and Shift+Tab. F4, F5, F6 and F9 mirror the clear, print, design and exit actions, so the
    ''' permission checks inside PrintData and DesignReport also apply to the shortcuts.
    ''' </summary>
    Private Sub Frm_repsummary_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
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
    ''' <summary>
    ''' Marks the Enter character (code 13) as handled, since KeyDown has already turned that key
    ''' into a Tab, so controls do not also act on the carriage return.
    ''' </summary>
    Private Sub Frm_repsummary_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If Asc(e.KeyChar) = 13 Then
            e.Handled = True
        End If
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to its starting state: both date captions shown, both date pickers set to
    ''' the current date and time so the default range is a single day, and the first grouping
    ''' option checked and focused.
    ''' </summary>
    Private Sub ClearText()
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label1.Visible = True
        Label2.Visible = True
        TxtDaybegin.Visible = True
        TxtDaybegin.DateTime = Date.Now()
        TxtDayend.Visible = True
        TxtDayend.DateTime = Date.Now()

        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub
    ''' <summary>
    ''' Builds and previews the summary for whichever radio button is checked. Each of the four
    ''' branches fills a schema table from View_Maindata and collects per-code totals for the range
    ''' into fixed arrays. It then computes a brought-forward balance for each code with two more
    ''' queries and appends one row per code with received, paid and forward amounts. Last, it loads
    ''' the matching template and shows it. Any exception is reported in a message box and no report
    ''' is shown.
    ''' </summary>
    Private Sub PrintData()
        Try
            ' Checked here and not only through the disabled toolbar button, because F5 reaches
            ' this method directly.
            If mCanprint = False Then Exit Sub
            Dim mReport As New StiReport
            Dim mCommand As New OleDbCommand
            Dim strrptsource As String
            Dim strrptcondition As String
            Dim tablename As String

            Dim myDa As OleDbDataAdapter
            Dim myDs As DataSet
            Dim mstr As String
            Dim myDr As DataRow
            Dim myDt As DataTable
            Dim myReader1 As OleDbDataReader
            Dim i, j As Integer
            Dim psub(), psubdes() As String
            Dim precv(), ppaid(), pforward() As Decimal
            Dim pismRecv, pismPaid As Decimal
            Dim pstartdate, penddate As Date
            Dim n, maincount As Integer
            Dim pmain(), pmaindes() As String
            Dim pmrecv(), pmpaid(), pmforward() As Decimal
            Dim pismmRecv, pismmPaid As Decimal
            Dim mstartdate, menddate As Date
            Dim psubcount As Decimal
            Dim pbook(), pbookdes1(), pbookdes2(), pbookdes3() As String
            Dim prbook(), prbookpaid(), prbookforward() As Decimal
            Dim b, bookbookcount As Integer
            Dim pismbRecv, pismbPaid As Decimal
            Dim bookstartdate, bookenddate As Date
            Dim pbookRecv, pbookPaid As Decimal

            Dim pp, projectcount As Integer
            Dim pproject(), pprojectdes() As String
            Dim ppdrecv(), ppdpaid(), ppdforward() As Decimal
            Dim pismPdRecv, pismPdPaid As Decimal
            Dim pismstartdatePd, pismEnddatePd As Date
            Dim pPdcount As Decimal

            ' The shared connection is reset and opened here, and each branch below closes and
            ' reopens it again. The Finally block closes it whatever happens.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Grouping by sub account code.
            If RadioButton1.Checked Then
                pismRecv = 0
                pismPaid = 0
                strrptsource = myReportPath & "\Rep_sumbysubcode.mrt"

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' Selects only rows whose Docno is the literal 'Blank'. The resulting DataTable
                ' mainly provides the columns the template binds to, with Forward as an alias of
                ' Paymoney, and the computed rows are appended to it below.
                mstr = "Select Accsubcode,Accsubdes," _
               & " Recvmoney,Paymoney,Paymoney As Forward " _
               & " From View_Maindata  Where Docno='Blank' " _
               & " Order By Docno "
                myDa = New OleDbDataAdapter(mstr, myConn)
                myDs = New DataSet
                myDa.Fill(myDs, "View_Maindata")
                myDt = myDs.Tables("View_Maindata")

                ' Indexes 0 to 500 leave room for 501 codes. A 502nd grouped row raises an index
                ' exception, which the outer Catch turns into a message.
                ReDim psub(500), psubdes(500), precv(500), ppaid(500), pforward(500)

                i = 0
                j = 0
                ' Totals per sub account code for the chosen range, read from Maindata. The
                ' SeekDate results are joined straight into the SQL text, while later queries pass
                ' the account code as a positional parameter. The Forward alias in this query is
                ' not read; the brought-forward value is computed separately below.
                mstr = "Select  Accsubcode,Accsubdes," _
                & " Sum(Paymoney) As Paymoneys,Sum(Recvmoney) As Recvmoneys,Sum(Recvmoney) As Forward " _
                & "From Maindata " _
                & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " " _
                & " Group By Accsubcode,Accsubdes " _
                & " Order By Accsubcode "
                With mCommand
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    myReader1 = .ExecuteReader()
                End With
                ' Fill datareader
                Do While myReader1.Read
                    ' Copies each grouped row into the parallel arrays at the same index i. After
                    ' the loop, i is the number of codes found, and index k of every array
                    ' describes the same code.
                    psub(i) = myReader1.Item("Accsubcode")
                    psubdes(i) = myReader1.Item("Accsubdes")
                    precv(i) = CDec(myReader1.Item("Recvmoneys"))
                    ppaid(i) = CDec(myReader1.Item("Paymoneys"))
                    pforward(i) = 0
                    i += 1
                Loop
                myReader1.Close()

                ' Sum ยอดยกมา
                For j = 0 To i - 1
                    ' The brought-forward balance has two parts per code. The first is the net
                    ' (received minus paid) stored in Summarydata for the year in myBeginaccyear.
                    ' The second is the net posted in Maindata from myBeginaccday up to the day
                    ' before the range starts. Example: a stored net of 1,000 and a posted net of
                    ' -200 give Forward = 800.
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymoney " _
                    & "  From Summarydata Where Years=" & myBeginaccyear & ""
                    ' OleDb binds the ? placeholder by position and ignores the '@Accsubcode'
                    ' name. Parameters.Clear before each AddWithValue keeps exactly one value in
                    ' the reused command.
                    mstr = mstr & " AND Accsubcode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", psub(j))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    ' A SUM over no matching rows still returns one row holding NULL. The IsDBNull
                    ' test is what keeps pismRecv at 0 for a code with no stored balance.
                    myReader1.Read()

                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymoney")) = False Then pismRecv = CDec(myReader1.Item("Summarymoney"))
                    End If
                    myReader1.Close()
                    pstartdate = myBeginaccday
                    ' The window ends one day before the first reported day, so no posting is
                    ' counted both in Forward and in the period totals. If the range starts on
                    ' myBeginaccday, the window is empty and this part adds nothing.
                    penddate = DateAdd(DateInterval.Day, -1, CDate(TxtDaybegin.DateTime))
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymaindata " _
                     & "  From  Maindata  Where  Days  Between " & SeekDate(CDate(pstartdate)) & " And " & SeekDate(CDate(penddate)) & ""
                    mstr = mstr & " AND Accsubcode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", psub(j))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymaindata")) = False Then pismPaid = CDec(myReader1.Item("Summarymaindata"))
                    End If
                    myReader1.Close()
                    ' Appends the computed row to the same table the schema query filled. The
                    ' report sees these rows through the DataSet registered below.
                    myDr = myDt.NewRow
                    myDr("Accsubcode") = psub(j)
                    myDr("Accsubdes") = psubdes(j)
                    myDr("Recvmoney") = precv(j)
                    myDr("Paymoney") = ppaid(j)
                    myDr("Forward") = pismRecv + pismPaid
                    myDt.Rows.Add(myDr)
                    ' Reset after each code, so a code whose sums come back NULL gets 0 and not
                    ' the previous code's balance.
                    pismRecv = 0
                    pismPaid = 0
                Next

                tablename = "View_Maindata"

                ' The condition shown on the report uses the pickers' display text, not the
                ' DateTime values sent to the queries.
                strrptcondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & " "
                ' Rows come only from the loop above plus whatever the schema query matched, so
                ' this fires when no sub account had postings in the range. Exit Sub still runs
                ' the Finally block, which restores the cursor.
                If myDs.Tables(tablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                ' The template is loaded and compiled before the variables Companyname, Printname
                ' and ShowCondition are set. The DataSet is registered with its table named
                ' View_Maindata, which the template's data source must match, and Show opens the
                ' preview.
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = strrptcondition
                mReport.RegData(myDs)
                mReport.Show()

            End If
            ' ตามรหัสบัญชีหลัก
            If RadioButton2.Checked Then
                ' Grouping by main account code. The steps match the sub account branch, but here
                ' the period totals come from View_Maindata. The brought-forward queries still
                ' filter Summarydata and Maindata on Accmaincode, so both must carry that column.
                pismmRecv = 0
                pismmPaid = 0
                strrptsource = myReportPath & "\Rep_sumbymaincode.mrt"

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                mstr = "Select Accmaincode,Accmaindes," _
               & " Recvmoney,Paymoney,Paymoney As Forward " _
               & " From View_Maindata  Where Docno='Blank' " _
               & " Order By Docno "
                myDa = New OleDbDataAdapter(mstr, myConn)
                myDs = New DataSet
                myDa.Fill(myDs, "View_Maindata")
                myDt = myDs.Tables("View_Maindata")

                ' Same 501-entry limit as the sub account arrays.
                ReDim pmain(500), pmaindes(500), pmrecv(500), pmpaid(500), pmforward(500)

                n = 0
                maincount = 0
                mstr = "Select  Accmaincode,Accmaindes," _
                & " Sum(Paymoney) As Paymoneys,Sum(Recvmoney) As Recvmoneys,Sum(Recvmoney) As Forward " _
                & "From View_Maindata " _
                & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " " _
                & " Group By Accmaincode,Accmaindes " _
                & " Order By Accmaincode "
                With mCommand
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    myReader1 = .ExecuteReader()
                End With
                ' Fill datareader
                Do While myReader1.Read
                    pmain(n) = myReader1.Item("Accmaincode")
                    pmaindes(n) = myReader1.Item("Accmaindes")
                    pmrecv(n) = CDec(myReader1.Item("Recvmoneys"))
                    pmpaid(n) = CDec(myReader1.Item("Paymoneys"))
                    pmforward(n) = 0
                    n += 1
                Loop
                myReader1.Close()

                ' Sum ยอดยกมา
                For maincount = 0 To n - 1
                    ' Same two-part brought-forward sum as the sub account branch, keyed by main
                    ' account code. pismmRecv holds the Summarydata part and pismmPaid holds the
                    ' Maindata part.
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymoney " _
                    & "  From Summarydata Where Years=" & myBeginaccyear & ""
                    mstr = mstr & " AND Accmaincode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accmaincode", pmain(maincount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    psubcount = 0
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymoney")) = False Then pismmRecv = CDec(myReader1.Item("Summarymoney"))
                    End If
                    myReader1.Close()
                    mstartdate = myBeginaccday
                    ' The window again runs from myBeginaccday to one day before the chosen start
                    ' date.
                    menddate = DateAdd(DateInterval.Day, -1, CDate(TxtDaybegin.DateTime))
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymaindata " _
                     & "  From  Maindata  Where  Days  Between " & SeekDate(CDate(mstartdate)) & " And " & SeekDate(CDate(menddate)) & ""
                    mstr = mstr & " AND Accmaincode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accmaincode", pmain(maincount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymaindata")) = False Then pismmPaid = CDec(myReader1.Item("Summarymaindata"))
                    End If
                    myReader1.Close()
                    myDr = myDt.NewRow
                    myDr("Accmaincode") = pmain(maincount)
                    myDr("Accmaindes") = pmaindes(maincount)
                    myDr("Recvmoney") = pmrecv(maincount)
                    myDr("Paymoney") = pmpaid(maincount)
                    myDr("Forward") = pismmRecv + pismmPaid
                    myDt.Rows.Add(myDr)
                    ' Cleared for the next main code, so a NULL sum never carries over a previous
                    ' value.
                    pismmRecv = 0
                    pismmPaid = 0
                Next

                tablename = "View_Maindata"

                strrptcondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & " "
                ' Empty only when no main account had postings in the range and the schema query
                ' matched nothing.
                If myDs.Tables(tablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = strrptcondition
                mReport.RegData(myDs)
                mReport.Show()

            End If


            ' Grouping by book code. Unlike the account branches, the code list comes from the
            ' Bookcode table and not from postings. Every book therefore gets a row even with no
            ' movements in the range, and its received and paid amounts then stay 0.
            If RadioButton3.Checked Then
                pismbRecv = 0
                pismbPaid = 0
                strrptsource = myReportPath & "\Rep_sumbybookcode.mrt"

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                mstr = "Select  Bookcode,Bookdes1,Bookdes2,Bookdes3," _
               & " Recvmoney,Paymoney, Paymoney As Forward " _
               & " From View_Maindata  Where Docno='Blank' " _
               & " Order By Docno "
                myDa = New OleDbDataAdapter(mstr, myConn)
                myDs = New DataSet
                myDa.Fill(myDs, "View_Maindata")
                myDt = myDs.Tables("View_Maindata")

                ' Seven parallel arrays with 501 slots each. More than 501 books raises an
                ' exception, which the outer Catch handles.
                ReDim pbook(500), pbookdes1(500), pbookdes2(500), pbookdes3(500), prbook(500), prbookpaid(500), prbookforward(500)

                b = 0
                bookbookcount = 0
                mstr = "Select  Bookcode,Bookdes1,Bookdes2,Bookdes3 " _
                & "From Bookcode " _
                & " Order By Bookcode "
                With mCommand
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    myReader1 = .ExecuteReader()
                End With
                ' Fill datareader
                Do While myReader1.Read
                    ' The book list is ordered by Bookcode, so report rows follow that order.
                    pbook(b) = myReader1.Item("Bookcode")
                    pbookdes1(b) = myReader1.Item("Bookdes1")
                    pbookdes2(b) = myReader1.Item("Bookdes2")
                    pbookdes3(b) = myReader1.Item("Bookdes3")
                    prbook(b) = 0
                    prbookpaid(b) = 0
                    prbookforward(b) = 0
                    b += 1
                Loop
                myReader1.Close()


                ' Sum ยอดยกมา
                For bookbookcount = 0 To b - 1
                    ' Brought-forward for one book: the Summarydata net for the opening year plus
                    ' the Maindata net from myBeginaccday to the day before the range, as in the
                    ' account branches.
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymoney " _
                    & "  From Summarydata Where Years=" & myBeginaccyear & ""
                    mstr = mstr & " AND Bookcode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", pbook(bookbookcount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymoney")) = False Then
                            pismbRecv = CDec(myReader1.Item("Summarymoney"))
                        End If
                    End If
                    myReader1.Close()
                    bookstartdate = myBeginaccday
                    bookenddate = DateAdd(DateInterval.Day, -1, CDate(TxtDaybegin.DateTime))

                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymaindata " _
                    & "  From  Maindata  Where  Days  Between " & SeekDate(CDate(bookstartdate)) & " And " & SeekDate(CDate(bookenddate)) & ""
                    mstr = mstr & " AND Bookcode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", pbook(bookbookcount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymaindata")) = False Then pismbPaid = CDec(myReader1.Item("Summarymaindata"))
                    End If
                    myReader1.Close()
                    ' The period totals are fetched per book inside the loop, with the book code
                    ' as a positional parameter. This is what lets books without postings still
                    ' produce a row.
                    mstr = "Select  Bookcode," _
                                & " Sum(Paymoney) As Paymoneys,Sum(Recvmoney) As Recvmoneys " _
                                & "From Maindata " _
                                & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & " And " & SeekDate(TxtDayend.DateTime) & " And " _
                                & " Bookcode=? " _
                                & " Group By Bookcode "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", pbook(bookbookcount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    ' Zeroed before each read. For a book with no postings in the range, GROUP BY
                    ' yields no row and HasRows is false, so the book reports 0 received and 0
                    ' paid.
                    pbookRecv = 0
                    pbookPaid = 0
                    myReader1.Read()
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Recvmoneys")) = False Then pbookRecv = CDec(myReader1.Item("Recvmoneys"))
                        If IsDBNull(myReader1.Item("Paymoneys")) = False Then pbookPaid = CDec(myReader1.Item("Paymoneys"))
                    End If
                    myReader1.Close()
                    myDr = myDt.NewRow
                    myDr("Bookcode") = pbook(bookbookcount)
                    myDr("Bookdes1") = pbookdes1(bookbookcount)
                    myDr("Bookdes2") = pbookdes2(bookbookcount)
                    myDr("Bookdes3") = pbookdes3(bookbookcount)
                    myDr("Recvmoney") = pbookRecv
                    myDr("Paymoney") = pbookPaid
                    ' For example, a stored opening net of 300 and earlier postings netting 50
                    ' give a Forward of 350 for this book.
                    myDr("Forward") = pismbRecv + pismbPaid
                    myDt.Rows.Add(myDr)
                    pismbRecv = 0
                    pismbPaid = 0
                Next
                tablename = "View_Maindata"
                strrptcondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & " "
                ' Every book contributes a row, so this message appears only when the Bookcode
                ' table is empty and the schema query matched nothing.
                If myDs.Tables(tablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = strrptcondition
                mReport.RegData(myDs)
                mReport.Show()
            End If

            ' ตามรหัสโครงการ
            If RadioButton4.Checked Then
                ' Grouping by project code. Period totals come from View_Maindata, grouped by
                ' Projectcode and Projectdes.
                pismPdRecv = 0
                pismPdPaid = 0
                strrptsource = myReportPath & "\Rep_sumbyprojectcode.mrt"

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                mstr = "Select Projectcode,Projectdes," _
               & " Recvmoney,Paymoney,Paymoney As Forward " _
               & " From View_Maindata  Where Docno='Blank' " _
               & " Order By Docno "
                myDa = New OleDbDataAdapter(mstr, myConn)
                myDs = New DataSet
                myDa.Fill(myDs, "View_Maindata")
                myDt = myDs.Tables("View_Maindata")

                ReDim pproject(500), pprojectdes(500), ppdrecv(500), ppdpaid(500), ppdforward(500)

                pp = 0
                projectcount = 0
                mstr = "Select  Projectcode,Projectdes," _
                & "Sum(Paymoney) As Paymoneys,Sum(Recvmoney) As Recvmoneys,Sum(Recvmoney) As Forward " _
                & "From View_Maindata " _
                & "Where Days Between " & SeekDate(TxtDaybegin.DateTime) & "And " & SeekDate(TxtDayend.DateTime) & " " _
                & " Group By Projectcode,Projectdes " _
                & " Order By Projectcode "
                With mCommand
                    .CommandType = CommandType.Text
                    .CommandText = mstr
                    .Connection = myConn
                    myReader1 = .ExecuteReader()
                End With
                ' Fill datareader
                Do While myReader1.Read
                    ' Groups whose Projectdes is NULL are skipped and never get an array slot. pp
                    ' counts only described projects, so postings in such groups are left out of
                    ' this report.
                    If IsDBNull(myReader1.Item("Projectdes")) = False Then

                        pproject(pp) = myReader1.Item("Projectcode")
                        pprojectdes(pp) = myReader1.Item("Projectdes")
                        ppdrecv(pp) = CDec(myReader1.Item("Recvmoneys"))
                        ppdpaid(pp) = CDec(myReader1.Item("Paymoneys"))
                        ppdforward(pp) = 0
                        pp += 1
                    End If
                Loop
                myReader1.Close()

                ' Sum ยอดยกมา
                For projectcount = 0 To pp - 1
                    ' Same two-part opening balance, keyed by project code. pismPdRecv takes the
                    ' Summarydata part and pismPdPaid the Maindata part.
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymoney " _
                    & "  From Summarydata Where Years=" & myBeginaccyear & ""
                    mstr = mstr & " AND Projectcode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Projectcode", pproject(projectcount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    pPdcount = 0
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymoney")) = False Then pismPdRecv = CDec(myReader1.Item("Summarymoney"))
                    End If
                    myReader1.Close()
                    pismstartdatePd = myBeginaccday
                    ' The window ends the day before TxtDaybegin, matching the other groupings.
                    pismEnddatePd = DateAdd(DateInterval.Day, -1, CDate(TxtDaybegin.DateTime))
                    mstr = "Select  Sum(Recvmoney - Paymoney) As Summarymaindata " _
                     & "  From  Maindata  Where  Days  Between " & SeekDate(CDate(pismstartdatePd)) & " And " & SeekDate(CDate(pismEnddatePd)) & ""
                    mstr = mstr & " AND Projectcode = ? "
                    With mCommand
                        .CommandType = CommandType.Text
                        .CommandText = mstr
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Projectcode", pproject(projectcount))
                        .Connection = myConn
                        myReader1 = .ExecuteReader()
                    End With
                    myReader1.Read()
                    If myReader1.HasRows Then
                        If IsDBNull(myReader1.Item("Summarymaindata")) = False Then pismPdPaid = CDec(myReader1.Item("Summarymaindata"))
                    End If
                    myReader1.Close()
                    myDr = myDt.NewRow
                    myDr("Projectcode") = pproject(projectcount)
                    myDr("Projectdes") = pprojectdes(projectcount)
                    myDr("Recvmoney") = ppdrecv(projectcount)
                    myDr("Paymoney") = ppdpaid(projectcount)
                    myDr("Forward") = pismPdRecv + pismPdPaid
                    myDt.Rows.Add(myDr)
                    ' Cleared for the next project, so a NULL sum reads as 0.
                    pismPdRecv = 0
                    pismPdPaid = 0
                Next

                tablename = "View_Maindata"

                strrptcondition = "ตั้งแต่วันที่ : " & TxtDaybegin.Text & "  ถึงวันที่ : " & TxtDayend.Text & " "
                ' Empty when no described project had postings in the range and the schema query
                ' matched nothing.
                If myDs.Tables(tablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = strrptcondition
                mReport.RegData(myDs)
                mReport.Show()

            End If
        Catch ex As Exception
            ' A failure in any branch lands here, including a full array or a template that cannot
            ' be loaded, with the exception text appended to the fixed message. The Finally block
            ' then closes the connection.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub


    Private Sub ToolStripDesign_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        DesignReport()
    End Sub
    ''' <summary>
    ''' Opens the Stimulsoft designer on the template for the selected grouping. The registered
    ''' DataSet holds only the schema query's columns, so fields can be laid out without computing
    ''' any totals. Each branch uses the same template file and column list that PrintData uses for
    ''' that grouping, so a template edited here binds to the data PrintData registers.
    ''' </summary>
    Private Sub DesignReport()
        Dim mydataadapter As OleDbDataAdapter
        Dim mydataset As DataSet
        Dim strrptselect As String
        Dim strrptsource, tablename As String


        ' Checked here as well, because F6 calls this method even when the toolbar button is
        ' disabled.
        If mCandesign = False Then Exit Sub
        Dim mReport As New StiReport
        Try
            Cursor.Current = Cursors.WaitCursor

            ' Only the local variable is cleared. myConn itself stays open for the adapter fills
            ' below and is closed in Finally.
            Dim myconnect As OleDbConnection    ' openconnect With server
            myconnect = myConn
            If myconnect.State = ConnectionState.Open Then myconnect.Close()
            myconnect.ConnectionString = myStrConn
            myconnect.Open()
            myconnect = Nothing

            If RadioButton1.Checked Then
                strrptsource = myReportPath & "\Rep_sumbysubcode.mrt"
                strrptselect = "Select Accsubcode,Accsubdes," _
              & " Recvmoney,Paymoney,Paymoney As Forward " _
              & " From View_Maindata  Where Docno='Blank' " _
              & " Order By Docno "
                tablename = "View_Maindata"
                mydataadapter = New OleDbDataAdapter(strrptselect, myConn)
                mydataset = New DataSet
                mydataadapter.Fill(mydataset, tablename)
                ' Here Compile runs before Load, while PrintData loads first and then compiles.
                ' The designer opens on the template loaded afterwards, with the schema DataSet
                ' registered.
                mReport.Compile()
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.RegData(mydataset)
                mReport.Design()
            End If
            If RadioButton2.Checked Then
                strrptsource = myReportPath & "\Rep_sumbymaincode.mrt"
                strrptselect = "Select Accmaincode,Accmaindes," _
              & " Recvmoney,Paymoney,Paymoney As Forward " _
              & " From View_Maindata  Where Docno='Blank' " _
              & " Order By Docno "
                tablename = "View_maindata"
                mydataadapter = New OleDbDataAdapter(strrptselect, myConn)
                mydataset = New DataSet
                mydataadapter.Fill(mydataset, tablename)
                mReport.Compile()
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.RegData(mydataset)
                mReport.Design()
            End If

            If RadioButton3.Checked Then
                ' The book template gets the three description columns alongside the amounts, as
                ' in PrintData's book branch.
                strrptsource = myReportPath & "\Rep_sumbybookcode.mrt"
                strrptselect = "Select  Bookcode,Bookdes1,Bookdes2,Bookdes3," _
              & " Recvmoney,Paymoney, Paymoney As Forward " _
              & " From View_Maindata  Where Docno='Blank' " _
              & " Order By Docno "
                tablename = "View_Maindata"
                mydataadapter = New OleDbDataAdapter(strrptselect, myConn)
                mydataset = New DataSet
                mydataadapter.Fill(mydataset, tablename)
                mReport.Compile()
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.RegData(mydataset)
                mReport.Design()
            End If

            If RadioButton4.Checked Then
                ' Project template with the project code and description columns.
                strrptsource = myReportPath & "\Rep_sumbyprojectcode.mrt"
                strrptselect = "Select Projectcode,Projectdes," _
              & " Recvmoney,Paymoney,Paymoney As Forward " _
              & " From View_Maindata  Where Docno='Blank' " _
              & " Order By Docno "
                tablename = "View_Maindata"
                mydataadapter = New OleDbDataAdapter(strrptselect, myConn)
                mydataset = New DataSet
                mydataadapter.Fill(mydataset, tablename)
                mReport.Compile()
                mReport.ScriptLanguage = StiReportLanguageType.VB
                mReport.Load(strrptsource)
                mReport.RegData(mydataset)
                mReport.Design()
            End If

        Catch ex As Exception
            ' Errors are shown, and Finally restores the cursor and closes the shared connection.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Looks up the Permission row for the global user code and this form, and copies its Canopen,
    ''' Canprint and Candesign values into the form's flags; only the first matching row is read. A
    ''' denied print or design disables the matching toolbar button, and a denied open closes the
    ''' form. Any error shows a message and also closes the form.
    ''' </summary>
    Private Sub CheckPermission()
        Dim mCommand As New OleDbCommand
        Dim mFrmname As String
        ' The form's Name property is the lookup key, so Permission rows must hold that exact
        ' value in Formname.
        mFrmname = Me.Name
        Dim myReader1 As OleDbDataReader
        Try
            Dim myconnect As OleDbConnection    ' openconnect With server
            myconnect = myConn
            If myconnect.State = ConnectionState.Open Then myconnect.Close()
            myconnect.ConnectionString = myStrConn
            myconnect.Open()
            myconnect = Nothing
            Dim mstr As String
            mstr = "Select * From Permission Where Personcode=? "
            mstr = mstr & "And Formname=?"
            With mCommand
                .CommandType = CommandType.Text
                .CommandText = mstr
                .Parameters.Clear()
                .Parameters.AddWithValue("@Personcode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFrmname)
                .Connection = myConn
                myReader1 = .ExecuteReader()
            End With
            myReader1.Read()
            If myReader1.HasRows Then
                mCanopen = CBool(myReader1.Item("Canopen"))
                mCanprint = CBool(myReader1.Item("Canprint"))
                mCandesign = CBool(myReader1.Item("Candesign"))
                If mCanprint = False Then ToolStripPrint.Enabled = False
                ' Runs during Load. The design flag on the next line is still applied before the
                ' form closes.
                If mCanopen = False Then Me.Close()
                If mCandesign = False Then ToolStripDesign.Enabled = False
            End If
            ' Closed here on the success path; the Catch closes it separately, since there is no
            ' Finally.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' All four groupings use the same date range. Each option's Click handler restores the
    ''' captions and shows both date fields, so switching options never hides an input.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label1.Visible = True
        Label2.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
    End Sub

    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label1.Visible = True
        Label2.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
    End Sub

    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label1.Visible = True
        Label2.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
    End Sub

    ''' <summary>
    ''' Project grouping also filters by both dates, so the same captions and visibility apply.
    ''' </summary>
    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        Label1.Text = "ตั้งแต่วันที่"
        Label2.Text = "ถึงวันที่"
        Label1.Visible = True
        Label2.Visible = True
        TxtDaybegin.Visible = True
        TxtDayend.Visible = True
    End Sub
End Class
