' Shows a finance dashboard. On load it checks the user's rights for this form, reads the saved
' income and expense main account codes, and then fills two monthly charts, a per-book balance
' grid and two ranked sub-account grids from the Maindata, Summarydata and Bookcode tables. Each
' query method reopens the shared myConn from myStrConn, reads, and closes it again, so no method
' relies on a connection left open by another. The year boxes may hold Buddhist-era years, and
' each generator subtracts 543 from any year above 2500 before comparing it with Year(Days). The
' buttons rerun each generator on its own, and printing depends on mCanprint.
Imports System.Data.OleDb
Public Class Frm_showanalysis
    ''' <summary>
    ''' Both flags start True, and only CheckPermission changes them.
    ''' </summary>
    Dim mCanopen As Boolean = True
    ''' <summary>
    ''' PrintData reads this flag and returns at once while it is False. CheckPermission also
    ''' disables the print toolbar button in that case.
    ''' </summary>
    Dim mCanprint As Boolean = True

    'ตรวจสอบสิทธิการทำงาน
    Private Sub CheckPermission()
        ' Reads the Permission row for the current user and this form, and applies its Canopen and
        ' Canprint flags to the form.
        Dim Sql As String
        Dim Rd As OleDbDataReader
        Dim Cmd As New OleDbCommand
        ' This name, together with myUserCode, selects the row, so it must match the stored
        ' Formname exactly.
        Dim mFormname As String = "Frm_showanalysis"
        Try
            With myConn
                ' The connection is closed first because an OleDbConnection's ConnectionString
                ' cannot be changed while it is open.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Sql = "Select * From Permission Where Personcode=? "
            Sql = Sql & "And Formname=?"
            With Cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                ' OleDb matches the ? markers by position, so the user code must be added before
                ' the form name.
                .Parameters.AddWithValue("@Personcode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormname)
                Rd = .ExecuteReader
            End With

            ' Only the first matching row is used. With no row, both flags keep their True
            ' defaults and the form stays fully usable.
            Rd.Read()
            If Rd.HasRows = True Then
                mCanopen = CBool(Rd!Canopen)
                mCanprint = CBool(Rd!Canprint)

                If mCanprint = False Then
                    ToolStripPrint.Enabled = False
                End If

                If mCanopen = False Then
                    Me.Close()
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Me.Close()

        End Try
    End Sub

    Private Sub Frm_showanalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A value below 2500 is taken as a Gregorian year and shifted into the Buddhist era for
        ' display. For example, 2023 shows as 2566, while 2566 is shown unchanged. The generators
        ' undo this by subtracting 543 from any year above 2500.
        If myBeginaccyear < 2500 Then
            TxtYear1.Text = myBeginaccyear + 543
            TxtYear2.Text = myBeginaccyear + 543
            TxtYear3.Text = myBeginaccyear + 543
            TxtYear4.Text = myBeginaccyear + 543
        Else
            TxtYear1.Text = myBeginaccyear
            TxtYear2.Text = myBeginaccyear
            TxtYear3.Text = myBeginaccyear
            TxtYear4.Text = myBeginaccyear
        End If
        ' GenCurrBook uses this date as the inclusive end of its date range.
        TxtCurrday.DateTime = Now.Date
        ' Permissions are applied before any data is loaded. ShowSetup has to run before the chart
        ' and ranking generators because they read the account code boxes it fills.
        CheckPermission()
        ShowSetup()
        GenChartCurrstatus()
        GenChartProfit()
        GenCurrBook()
        GenIncome()
        GenPayment()
    End Sub
    Private Sub ShowSetup()
        Dim Sql As String
        Dim Rd As OleDbDataReader
        Dim Cmd As New OleDbCommand
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Dashboardsetup is treated as a single row, and SaveSetup keeps it that way by
            ' deleting every row before it inserts one.
            Sql = "Select * From Dashboardsetup "
            With Cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                Rd = .ExecuteReader
            End With

            ' When the table is empty, HasRows is False and the four boxes keep their current
            ' contents.
            Rd.Read()
            If Rd.HasRows = True Then
                TxtAccmaincodeincome.Text = Rd!Accmaincodeincome
                TxtAccmaindesincome.Text = Rd!Accmaindesincome
                TxtAccmaincodepayment.Text = Rd!Accmaincodepayment
                TxtAccmaindespayment.Text = Rd!Accmaindespayment
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try


    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        ' Saves the four account code and description boxes as the new dashboard setup.
        SaveSetup()
    End Sub

    ''' <summary>
    ''' Replaces the whole Dashboardsetup contents with the current values of the four account
    ''' boxes.
    ''' </summary>
    Private Sub SaveSetup()
        Dim Sql As String
        Dim Cmd As New OleDbCommand
        Dim myTrnDB As OleDbTransaction = Nothing
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The delete and the insert share one transaction, so if the insert fails the rollback
            ' restores the old setup row.
            myTrnDB = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Removing every row keeps the table to the single row that ShowSetup reads.
            Sql = "Delete From DashboardSetup"
            With Cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTrnDB
                .ExecuteNonQuery()
            End With

            ' OleDb binds the ? markers by position, so the four parameters below must be added in
            ' the same order as the column list; their names are not matched.
            Sql = "Insert Into DashboardSetup(Accmaincodeincome,Accmaindesincome,Accmaincodepayment,Accmaindespayment) Values("
            Sql = Sql & "?,?,?,?)"

            ' Cmd is reused from the delete, which added no parameters, so the four added here are
            ' the only ones.
            With Cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Transaction = myTrnDB
                .Parameters.AddWithValue("@Accmaincodeincome", TxtAccmaincodeincome.Text)
                .Parameters.AddWithValue("@Accmaindesincome", TxtAccmaindesincome.Text)
                .Parameters.AddWithValue("@Accmaincodepayment", TxtAccmaincodepayment.Text)
                .Parameters.AddWithValue("@Accmaindespayment", TxtAccmaindespayment.Text)
                .ExecuteNonQuery()
            End With
            myTrnDB.Commit()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try because myTrnDB is still Nothing when Open or
            ' BeginTransaction failed. Any error from the rollback is dropped so that only the
            ' first message is shown.
            Try
                myTrnDB.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Plots monthly income and expense bars for the year in TxtYear1 and totals both into the
    ''' three summary labels. Income sums Recvmoney for the income main account, and expense sums
    ''' Paymoney for the payment main account.
    ''' </summary>
    Private Sub GenChartCurrstatus()
        Dim Cmd As New OleDbCommand
        Dim myMonth As Integer
        Dim myRecvmoney As Decimal
        Dim myPaymoney As Decimal
        Dim myYears As Integer
        Dim myTotalRecvmoney As Decimal
        Dim myTotalPaymoney As Decimal
        Dim Sql As String
        Dim Rd As OleDbDataReader
        Dim myChkmonth As String
        Dim myChkmonthA As String

        Try
            ' CInt throws on empty or non-numeric text, which goes to the Catch and leaves both
            ' series empty after the clear below.
            myYears = CInt(TxtYear1.Text)
            ' For example, 2566 becomes 2023, so it can be compared with Year(Days).
            If myYears > 2500 Then
                myYears = myYears - 543
            End If

            ' Points are cleared first so that a second click does not append another twelve
            ' points to each series.
            With Me.ChartCurrstatus
                .Series(0).Points.Clear()
                .Series(1).Points.Clear()
            End With

            With Cmd
                ' Qualitative arguments make the month labels categories rather than numeric
                ' positions on the axis.
                Me.ChartCurrstatus.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                Me.ChartCurrstatus.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical

                Me.ChartCurrstatus.Series(1).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                Me.ChartCurrstatus.Series(1).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                myTotalRecvmoney = 0
                myMonth = 1
                Do
                    ' One query runs per month. Month and year are integers placed in the text,
                    ' and the account code goes through the parameter.
                    Sql = "Select Sum(Recvmoney) As Chkrecv From Maindata "
                    Sql = Sql & "Where Accmaincode=? And Month(Days)=" & myMonth & " And Year(Days)=" & myYears & " "
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    ' Cmd is reused across passes, so its parameters are cleared each time;
                    ' otherwise the list would grow by one each month.
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accmaincode", TxtAccmaincodeincome.Text)
                    Rd = .ExecuteReader

                    ' A Sum over no matching rows returns one row holding NULL, so this reset and
                    ' the IsDBNull check turn an empty month into a zero point.
                    myRecvmoney = 0
                    Rd.Read()
                    If Rd.HasRows = True Then
                        If Not IsDBNull(Rd!Chkrecv) Then
                            myRecvmoney = CDec(Rd!Chkrecv)
                        End If
                    End If
                    ' The reader must be closed before the next ExecuteReader on the same
                    ' connection.
                    Rd.Close()
                    myTotalRecvmoney = myTotalRecvmoney + myRecvmoney
                    ' Zero padding gives labels 01 to 12, so the ascending sort keeps month order.
                    ' Unpadded, 10, 11 and 12 would sort before 2.
                    myChkmonth = Trim(CStr(myMonth))
                    If myChkmonth.Length = 1 Then
                        myChkmonth = "0" & myChkmonth
                    End If
                    Me.ChartCurrstatus.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myChkmonth, Convert.ToDouble(myRecvmoney)))
                    myMonth = myMonth + 1
                Loop Until myMonth > 12
                Me.ChartCurrstatus.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending

                ' The expense series repeats the monthly loop, this time over Paymoney for the
                ' payment main account.
                myTotalPaymoney = 0
                myMonth = 1
                Do
                    Sql = "Select Sum(Paymoney) As Chkpay From Maindata "
                    Sql = Sql & "Where Accmaincode=? And Month(Days)=" & myMonth & " And Year(Days)=" & myYears & " "
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accmaincode", TxtAccmaincodepayment.Text)
                    Rd = .ExecuteReader

                    myPaymoney = 0
                    Rd.Read()
                    If Rd.HasRows = True Then
                        If Not IsDBNull(Rd!Chkpay) Then
                            myPaymoney = CDec(Rd!Chkpay)
                        End If
                    End If
                    Rd.Close()
                    myTotalPaymoney = myTotalPaymoney + myPaymoney

                    myChkmonthA = Trim(CStr(myMonth))
                    If myChkmonthA.Length = 1 Then
                        myChkmonthA = "0" & myChkmonthA
                    End If
                    Me.ChartCurrstatus.Series(1).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myChkmonthA, Convert.ToDouble(myPaymoney)))
                    myMonth = myMonth + 1
                Loop Until myMonth > 12
                Me.ChartCurrstatus.Series(1).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending

            End With

            ' These totals are the sums of the twelve monthly values added to each series.
            LabelSumRecv.Text = "รวมรายได้ : " & Format((myTotalRecvmoney), "##,##0.00")
            LabelSumpay.Text = "รวมค่าใช้จ่าย : " & Format((myTotalPaymoney), "##,##0.00")
            ' A positive net shows in green as profit. Zero or a negative net shows in red under
            ' the loss label with its sign kept; for example, income 1,000 and expense 1,500
            ' prints -500.00.
            If (myTotalRecvmoney - myTotalPaymoney) > 0 Then
                LabelSumTotal.ForeColor = Color.Green
                LabelSumTotal.Text = "กำไร : " & Format((myTotalRecvmoney - myTotalPaymoney), "##,##0.00")
            Else
                LabelSumTotal.ForeColor = Color.Red
                LabelSumTotal.Text = "ขาดทุน : " & Format((myTotalRecvmoney - myTotalPaymoney), "##,##0.00")
            End If

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Finally closes the connection on both the success path and the error path.
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Plots net receipts minus payments per month for the year in TxtYear2, across all accounts;
    ''' unlike GenChartCurrstatus, it has no account filter.
    ''' </summary>
    Private Sub GenChartProfit()
        Dim Cmd As New OleDbCommand
        Dim myMonth As Integer
        Dim myProfitmoney As Decimal
        Dim myYears As Integer
        Dim Sql As String
        Dim Rd As OleDbDataReader
        Dim myChkmonth As String


        Try
            With Me.ChartProfit
                .Series(0).Points.Clear()
            End With
            ' The year is normalised the same way as in GenChartCurrstatus, so a Buddhist-era
            ' entry such as 2566 queries 2023.
            myYears = CInt(TxtYear2.Text)
            If myYears > 2500 Then
                myYears = myYears - 543
            End If
            With Cmd
                Me.ChartProfit.Series(0).ArgumentScaleType = DevExpress.XtraCharts.ScaleType.Qualitative
                Me.ChartProfit.Series(0).ValueScaleType = DevExpress.XtraCharts.ScaleType.Numerical

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                myMonth = 1
                Do
                    ' The subtraction runs row by row inside Sum. A row with NULL in either column
                    ' yields NULL and is skipped by Sum.
                    Sql = "Select Sum(Recvmoney - Paymoney) As Chkprofit From Maindata "
                    Sql = Sql & "Where Month(Days)=" & myMonth & " And Year(Days)=" & myYears & " "
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    ' No parameters are ever added, so reusing Cmd across the twelve passes needs
                    ' no clearing.
                    Rd = .ExecuteReader

                    myProfitmoney = 0
                    Rd.Read()
                    If Rd.HasRows = True Then
                        If Not IsDBNull(Rd!Chkprofit) Then
                            myProfitmoney = CDec(Rd!Chkprofit)
                        End If
                    End If
                    Rd.Close()

                    ' The same zero padding as in GenChartCurrstatus keeps the ascending sort in
                    ' month order.
                    myChkmonth = Trim(CStr(myMonth))
                    If myChkmonth.Length = 1 Then
                        myChkmonth = "0" & myChkmonth
                    End If

                    Me.ChartProfit.Series(0).Points.Add(New DevExpress.XtraCharts.SeriesPoint(myChkmonth, Convert.ToDouble(myProfitmoney)))
                    myMonth = myMonth + 1
                Loop Until myMonth > 12
                Me.ChartProfit.Series(0).SeriesPointsSorting = DevExpress.XtraCharts.SortingMode.Ascending

            End With

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            myConn.Close()
        End Try
    End Sub


    'สร้างรายงานยอดคงเหลือยกไป
    Private Sub GenCurrBook()
        ' Builds one grid row per book code. Each row combines that book's Summarydata balance for
        ' the current year with its receipts and payments in Maindata from myBeginaccday to
        ' TxtCurrday, and all books are totalled into LabelSumremain.
        Try
            Dim Sql As String
            Dim mds As DataSet
            Dim mda As OleDbDataAdapter
            Dim myMasterTBL As DataTable
            Dim newRow As DataRow
            Dim i As Int32
            ' These parallel arrays hold indexes 0 to 500, so at most 501 book codes fit. A longer
            ' Bookcode table raises an index error, which the inner Catch reports.
            Dim mBookcode(500) As String
            Dim mBookdes1(500) As String
            Dim mBookdes2(500) As String
            Dim mBookdes3(500) As String
            Dim mRecv(500) As Decimal
            Dim mPay(500) As Decimal
            Dim mForward(500) As Decimal
            Dim cntRow As Int32
            Dim mLastyearremain As Decimal
            Dim mSummaryremain As Decimal
            Dim Cmd As New OleDbCommand
            Dim Rd As OleDbDataReader
            Dim mDateB As Date
            Dim mDateE As Date
            Dim mChkRecvmoney As Decimal
            Dim mChkPaymoney As Decimal
            Dim myYears As Integer

            Dim mThisMonthRecv As Decimal


            Try
                mSummaryremain = 0
                Cursor.Current = Cursors.WaitCursor

                ' The year comes from the chosen day rather than from a year box, and it is
                ' normalised to Gregorian like the others.
                myYears = Year(TxtCurrday.DateTime)
                If myYears > 2500 Then myYears = myYears - 543
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' This fill supplies the table shape for the grid: the view's columns plus
                ' Forward, aliased from Paymoney so it gets the same type. The loop below appends
                ' computed rows after whatever the Docno='Blank' filter returns.
                Sql = "Select  Bookcode,Bookdes1,Bookdes2,Bookdes3,"
                Sql = Sql & " Recvmoney,Paymoney, Paymoney As Forward "
                Sql = Sql & " From View_Maindata  Where Docno='Blank' "
                Sql = Sql & " Order By Docno "
                mda = New OleDbDataAdapter(Sql, myConn)
                mds = New DataSet
                mda.Fill(mds, "View_Maindata")
                myMasterTBL = mds.Tables("View_Maindata")

                cntRow = 0

                Sql = "Select  Bookcode,Bookdes1,Bookdes2,Bookdes3 "
                Sql = Sql & "From Bookcode "
                Sql = Sql & " Order By Bookcode "

                With Cmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    Rd = .ExecuteReader
                End With

                ' Book codes are copied into the arrays and the reader is closed before the
                ' per-book queries, because the connection cannot run another command while this
                ' reader is open.
                While Rd.Read
                    mBookcode(cntRow) = Rd!Bookcode
                    mBookdes1(cntRow) = Rd!Bookdes1
                    mBookdes2(cntRow) = Rd!Bookdes2
                    mBookdes3(cntRow) = Rd!Bookdes3
                    mRecv(cntRow) = 0
                    mPay(cntRow) = 0
                    mForward(cntRow) = 0
                    cntRow = cntRow + 1
                End While
                Rd.Close()

                For i = 0 To cntRow - 1
                    mLastyearremain = 0

                    ' Sums the net amount of every Summarydata row for this book whose Years
                    ' equals the normalised year of TxtCurrday.
                    Sql = "Select  Sum(Recvmoney - Paymoney) As Summarymoney " &
                        "  From Summarydata Where Years=" & myYears & ""
                    Sql = Sql & " AND Bookcode = ? "
                    With Cmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", mBookcode(i))
                        Rd = .ExecuteReader
                    End With
                    Rd.Read()
                    ' A book with no summary rows, or only NULL amounts, keeps a carried balance
                    ' of 0.
                    If Rd.HasRows Then
                        If Not IsDBNull(Rd!Summarymoney) Then
                            mLastyearremain = Rd!Summarymoney
                        End If
                    End If
                    Rd.Close()

                    mChkRecvmoney = 0
                    mChkPaymoney = 0

                    ' The range runs from the shared accounting start date to the chosen day.
                    ' Between includes both ends, and the SeekDate results are placed directly
                    ' into the SQL text.
                    mDateB = myBeginaccday
                    mDateE = TxtCurrday.DateTime

                    Sql = "Select  Sum(Recvmoney) As mChkRecvmoney,Sum(Paymoney) As mChkPaymoney  " &
                        " From  Maindata  Where  Days  Between " & SeekDate(mDateB) & " And " & SeekDate(mDateE) & ""
                    Sql = Sql & " AND Bookcode = ? "
                    With Cmd
                        .CommandType = CommandType.Text
                        .CommandText = Sql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", mBookcode(i))
                        Rd = .ExecuteReader
                    End With
                    Rd.Read()
                    ' Receipts and payments are read separately, so a book with receipts but no
                    ' payments still gets its receipts and a zero payment.
                    mThisMonthRecv = 0
                    If Rd.HasRows Then
                        If Not IsDBNull(Rd!mChkRecvmoney) Then
                            mChkRecvmoney = Rd!mChkRecvmoney
                        End If
                        If Not IsDBNull(Rd!mChkPaymoney) Then
                            mChkPaymoney = Rd!mChkPaymoney
                        End If
                    End If
                    Rd.Close()

                    newRow = myMasterTBL.NewRow()
                    newRow("Bookcode") = mBookcode(i)
                    newRow("Bookdes1") = mBookdes1(i)
                    newRow("Bookdes2") = mBookdes2(i)
                    newRow("Bookdes3") = mBookdes3(i)
                    newRow("Recvmoney") = mChkRecvmoney
                    newRow("Paymoney") = mChkPaymoney
                    ' Worked example: carried 1,000, receipts 300 and payments 200 give a Forward
                    ' of 1,100, and the same 1,100 is added to mSummaryremain.
                    newRow("Forward") = mLastyearremain + mChkRecvmoney - mChkPaymoney

                    mSummaryremain = mSummaryremain + mLastyearremain + mChkRecvmoney - mChkPaymoney

                    myMasterTBL.Rows.Add(newRow)
                Next i

                ' The grid is bound only after every row is added, so it never shows a partly
                ' built table.
                GridControl.DataSource = mds.Tables("View_Maindata")
                LabelSumremain.Text = "คงเหลือทั้งสิ้น : " & Format((mSummaryremain), "##,##0.00")

            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try

        Finally
            ' The outer Finally restores the cursor and closes the connection even when the inner
            ' Catch has already handled an error.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    'แสดงอันดับรายได้
    Private Sub GenIncome()
        ' Ranks the sub-accounts under the income main account by total Recvmoney for the year in
        ' TxtYear3, highest first, and shows the year's grand total in Label8.
        Try
            Dim Sql As String
            Dim mdsIncome As DataSet
            Dim mdaIncome As OleDbDataAdapter
            Dim TotalRecvPay As Decimal
            Dim myYears As Integer
            Dim Cmd As New OleDbCommand
            Dim Rd As OleDbDataReader
            Dim myTblMain_Income As DataTable
            Try
                TotalRecvPay = 0
                Cursor.Current = Cursors.WaitCursor
                myYears = CInt(TxtYear3.Text)
                If myYears > 2500 Then
                    myYears = myYears - 543
                End If

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' Grouping on both code and description means a sub-account stored with two
                ' different descriptions appears as two rows.
                Sql = "Select Accsubcode,Accsubdes,Sum(Recvmoney) As Recv From Maindata "
                Sql = Sql & "Where Accmaincode=? And "
                Sql = Sql & "Year(Days)=" & myYears & " "
                Sql = Sql & "Group by Accsubcode,Accsubdes "
                Sql = Sql & "Order By Sum(Recvmoney) DESC "

                mdaIncome = New OleDbDataAdapter(Sql, myConn)
                ' The adapter's select command gets the single positional value for the ? in the
                ' Where clause.
                mdaIncome.SelectCommand.Parameters.AddWithValue("@Accmaincode", TxtAccmaincodeincome.Text)
                mdsIncome = New DataSet
                mdaIncome.Fill(mdsIncome, "Maindata")
                myTblMain_Income = mdsIncome.Tables("Maindata")
                GridControlIncome.DataSource = mdsIncome.Tables("Maindata")

                ' The total is queried separately with the same filter as the grid, so it equals
                ' the sum of the Recv column.
                Sql = "Select  Sum(Recvmoney) As mChkRecvmoney From  Maindata  "
                Sql = Sql & "Where Accmaincode=? And "
                Sql = Sql & "Year(Days)=" & myYears & " "

                With Cmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    ' Cmd is new in this method, so this is its only parameter.
                    .Parameters.AddWithValue("@Accmaincode", TxtAccmaincodeincome.Text)
                    Rd = .ExecuteReader
                End With

                Rd.Read()
                If Rd.HasRows Then
                    If Not IsDBNull(Rd!mChkRecvmoney) Then
                        TotalRecvPay = Rd!mChkRecvmoney
                    End If
                End If
                Rd.Close()

                Label8.Text = "รวมทั้งสิ้น : " & Format(TotalRecvPay, "##,##0.00")
                ' The connection is also closed in the outer Finally; closing an already closed
                ' connection has no effect.
                myConn.Close()

            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try

        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub

    'แสดงอันดับค่าใช้จ่าย
    Private Sub GenPayment()
        ' Mirrors GenIncome for the payment main account. It ranks sub-accounts by total Paymoney
        ' for the year in TxtYear4, highest first, and shows the year's total in Label9.
        Try
            Dim Sql As String
            Dim mdsIncome As DataSet
            Dim mdaIncome As OleDbDataAdapter
            Dim TotalRecvPay As Decimal
            Dim myYears As Integer
            Dim Cmd As New OleDbCommand
            Dim Rd As OleDbDataReader
            Dim myTblMain_Income As DataTable
            Try
                TotalRecvPay = 0
                Cursor.Current = Cursors.WaitCursor
                myYears = CInt(TxtYear4.Text)
                If myYears > 2500 Then
                    myYears = myYears - 543
                End If

                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' As in GenIncome, grouping on code and description together can split one
                ' sub-account into several rows.
                Sql = "Select Accsubcode,Accsubdes,Sum(Paymoney) As Pay From Maindata "
                Sql = Sql & "Where Accmaincode=? And "
                Sql = Sql & "Year(Days)=" & myYears & " "
                Sql = Sql & "Group by Accsubcode,Accsubdes "
                Sql = Sql & "Order By Sum(Paymoney) DESC "

                mdaIncome = New OleDbDataAdapter(Sql, myConn)
                mdaIncome.SelectCommand.Parameters.AddWithValue("@Accmaincode", TxtAccmaincodepayment.Text)
                mdsIncome = New DataSet
                mdaIncome.Fill(mdsIncome, "Maindata")
                myTblMain_Income = mdsIncome.Tables("Maindata")
                GridControlPay.DataSource = mdsIncome.Tables("Maindata")

                ' The total uses the same filter as the ranking grid, so it equals the sum of the
                ' Pay column.
                Sql = "Select  Sum(Paymoney) As mChkPaymoney From  Maindata  "
                Sql = Sql & "Where Accmaincode=? And "
                Sql = Sql & "Year(Days)=" & myYears & " "

                With Cmd
                    .CommandType = CommandType.Text
                    .CommandText = Sql
                    .Connection = myConn
                    .Parameters.AddWithValue("@Accmaincode", TxtAccmaincodepayment.Text)
                    Rd = .ExecuteReader
                End With

                Rd.Read()
                If Rd.HasRows Then
                    If Not IsDBNull(Rd!mChkPaymoney) Then
                        TotalRecvPay = Rd!mChkPaymoney
                    End If
                End If
                Rd.Close()

                Label9.Text = "รวมทั้งสิ้น : " & Format(TotalRecvPay, "##,##0.00")
                myConn.Close()

            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            End Try

        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back, by sending Tab or Shift+Tab. F5
    ''' prints through the same permission check, and F9 closes the form.
    ''' </summary>
    Private Sub Frm_showanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' In SendKeys, the + prefix means Shift, so this moves focus to the previous control.
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()

        End If
    End Sub

    Private Sub Frm_showanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marking the Enter character as handled stops it from reaching the focused control after
        ' KeyDown has already moved focus.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Exit Sub
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub

    'พิมพ์
    Private Sub PrintData()
        ' The check is repeated here because F5 reaches PrintData without going through the
        ' disabled toolbar button.
        If mCanprint = False Then
            Exit Sub
        End If
        ' Prints the form image in landscape. PrinterSettings margins are in hundredths of an
        ' inch, so the top margin is half an inch and the left margin one and a half inches.
        Me.PrintForm.PrinterSettings.DefaultPageSettings.Landscape = True
        Me.PrintForm.PrinterSettings.DefaultPageSettings.Margins.Top = 50
        Me.PrintForm.PrinterSettings.DefaultPageSettings.Margins.Left = 150
        Me.PrintForm.Print()
    End Sub


    Private Sub BtnCal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCal.Click
        GenCurrBook()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        GenChartCurrstatus()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        GenChartProfit()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        GenIncome()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        GenPayment()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        ' Opens the account lookup modally. Once it returns, ShowIncomecode reads the shared
        ' myFormParameterStrA, and an empty value makes it exit with no change.
        Dim frmchild As New Frm_seekaccmaincode
        frmchild.Location = New Point(159, 101)
        frmchild.ShowDialog(Me)
        ShowIncomecode(myFormParameterStrA)

    End Sub

    Private Sub TxtAccmaincodeincome_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAccmaincodeincome.Leave
        ' Text that is blank or only spaces skips the lookup, so leaving an empty box does not
        ' query the database.
        If Trim(TxtAccmaincodeincome.Text).Length > 0 Then
            ShowIncomecode(TxtAccmaincodeincome.Text)
        End If
    End Sub

    ''' <summary>
    ''' Looks up SeekCode in Accmaincode and, when it is found, replaces both income boxes with the
    ''' stored code and description. An unknown code leaves the boxes as typed.
    ''' </summary>
    Private Sub ShowIncomecode(ByVal SeekCode As String)
        Dim Sql As String
        Dim Rd As OleDbDataReader
        Dim Cmd As New OleDbCommand
        Try
            ' Returns before touching the connection when there is nothing to look up.
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Sql = "Select * From Accmaincode Where Accmaincode=?"

            With Cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Parameters.AddWithValue("@Accmaincode", SeekCode)
                Rd = .ExecuteReader
            End With
            Rd.Read()
            If Rd.HasRows = True Then
                TxtAccmaincodeincome.Text = Rd!Accmaincode
                TxtAccmaindesincome.Text = Rd!Accmaindes

            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        ' Same lookup flow as BtnSeek, but the chosen code goes to the payment boxes.
        Dim frmchild As New Frm_seekaccmaincode
        frmchild.Location = New Point(159, 101)
        frmchild.ShowDialog(Me)
        ShowPaymentcode(myFormParameterStrA)
    End Sub

    Private Sub TxtAccmaincodepayment_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TxtAccmaincodepayment.Leave
        ' As on the income side, blank or space-only text skips the lookup.
        If Trim(TxtAccmaincodepayment.Text).Length > 0 Then
            ShowPaymentcode(TxtAccmaincodepayment.Text)
        End If
    End Sub

    ''' <summary>
    ''' Same lookup as ShowIncomecode, but it fills the payment code and description boxes instead.
    ''' </summary>
    Private Sub ShowPaymentcode(ByVal SeekCode As String)
        Dim Sql As String
        Dim Rd As OleDbDataReader
        Dim Cmd As New OleDbCommand
        Try
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            Sql = "Select * From Accmaincode Where Accmaincode=?"

            With Cmd
                .CommandType = CommandType.Text
                .CommandText = Sql
                .Connection = myConn
                .Parameters.AddWithValue("@Accmaincode", SeekCode)
                Rd = .ExecuteReader
            End With
            ' Only the first matching row is used, and a missing code leaves both payment boxes
            ' unchanged.
            Rd.Read()
            If Rd.HasRows = True Then
                TxtAccmaincodepayment.Text = Rd!Accmaincode
                TxtAccmaindespayment.Text = Rd!Accmaindes

            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
End Class
