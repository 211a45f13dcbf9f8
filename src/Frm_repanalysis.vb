Imports Stimulsoft.Report
Imports System.Data.OleDb
''' <summary>
''' Form that builds eight yearly reports of receipts minus payments, summed month by month, and
''' previews them with Stimulsoft. It can also open the same templates in the designer. The checked
''' radio button picks the report type. The radio Click handlers set which year and code boxes are
''' visible, and the seek buttons fill the code boxes from picker dialogs. PrintData and
''' DesignReport then read those boxes. Each method that queries the database uses the shared
''' connection myConn, reopening it from myStrConn and closing it afterwards. Report templates are
''' read as files under myReportPath.
''' </summary>
Public Class Frm_repanalysis
    ''' <summary>
    ''' These permission flags stay True until CheckPermission reads a Permission row for this user
    ''' and form. PrintData and DesignReport exit at once when their flag is False.
    ''' </summary>
    Private mCanopen As Boolean = True
    ''' <summary>
    ''' Each flag is assigned only in CheckPermission, so its value does not change after the form
    ''' has loaded. mCanopen is tested only there, where False closes the form; mCanprint and
    ''' mCandesign are tested again each time printing or designing is asked for.
    ''' </summary>
    Private mCanprint As Boolean = True
    Private mCandesign As Boolean = True
    ''' <summary>
    ''' Permissions are read before ClearText, so the toolbar buttons are already set when the form
    ''' first shows.
    ''' </summary>
    Private Sub Frm_repanalysis_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' If CheckPermission calls Me.Close, this handler still goes on to ClearText, because
        ' Close does not stop the method that called it.
        CheckPermission()
        ClearText()
    End Sub

    ''' <summary>
    ''' KeyPreview is set on the form, so it sees these keys before the focused control does. Enter
    ''' and Down move to the next control and Up to the previous one. F4, F5, F6 and F9 repeat the
    ''' toolbar buttons, and the permission checks inside PrintData and DesignReport still apply.
    ''' </summary>
    Private Sub Frm_repanalysis_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' SendWait sends the keystroke to the active window and waits until it has been processed.
        ' Focus therefore moves one control forward in tab order, just as a real Tab press would.
        ' Down does the same.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' In SendKeys notation the plus sign means Shift, so this sends Shift+Tab and focus
            ' moves back one control in tab order.
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ' F4 resets the form exactly as the Clear button does, including the switch back to
            ' report type 1 and the current year in both year boxes.
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData()
        ElseIf e.KeyCode = Keys.F6 Then
            DesignReport()
        ElseIf e.KeyCode = Keys.F9 Then
            ' F9 and ToolStripExit both close the form through Me.Close, so any closing logic runs
            ' the same way for both.
            Me.Close()
        End If
    End Sub
    Private Sub Frm_repanalysis_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Enter has already been turned into Tab in KeyDown. Marking the character handled stops
        ' the focused control from also acting on it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to report type 1: one year box, one code box with its seek button, and the
    ''' current year. Setting RadioButton1.Checked in code does not raise its Click handler, so this
    ''' method applies the same layout itself.
    ''' </summary>
    Private Sub ClearText()
        ' These are the same captions RadioButton1_Click sets. Other report types give Label1,
        ' Label2 and Label3 different texts, so these lines restore the type 1 wording whichever
        ' type was shown last.
        Label1.Text = "ประจำปี"
        Label2.Text = "รหัสบัญชีย่อย"
        Label3.Text = ""
        ' Clearing LabelDes empties the description left by the last report. PrintData sets
        ' LabelDes again from the database before any heading uses it. LabelDes2 and LabelDes3 are
        ' also always set there before use, which is why this reset does not touch them.
        LabelDes.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        LabelDes.Visible = False
        ' Type 1 uses only TxtCodeBegin, so the second code box and its seek button are hidden.
        ' Both code boxes are emptied whatever type was shown before, so no code left from a
        ' comparison report carries over.
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = False
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
        ' Checking RadioButton1 unchecks whichever other button in the same group box was checked,
        ' so the next PrintData or DesignReport call takes the type 1 branch.
        RadioButton1.Checked = True
        ' Focus is put on the first report-type button, so keyboard movement through KeyDown
        ' starts from there.
        RadioButton1.Focus()
        TxtYears.Visible = True
        ' The year box defaults to a Buddhist Era year. If the system calendar already gives 2500
        ' or more, that year is used as is; otherwise 543 is added, so 2024 shows as 2567.
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        ' TxtYearEnd is hidden for type 1 but still gets the same current year as TxtYears, so the
        ' two boxes start out matching whenever a later type shows the second one.
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
    End Sub
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub
    ''' <summary>
    ''' Builds the report for whichever of the eight types is checked. All eight buttons share one
    ''' group box, so only one branch runs. Each branch converts the year, checks that the code
    ''' exists, sums receipts minus payments month by month into a twelve-row table, and previews
    ''' the result.
    ''' </summary>
    Private Sub PrintData()
        ' mYears is a String holding the Gregorian year written into the SQL text. The year in
        ' headings and month labels is read from TxtYears.Text as typed. Types 7 and 8 also
        ' declare mYears2 inside their own branch for the second year box.
        Dim mYears As String
        Dim mShowCondition As String
        ' mShowCondition2 is filled only by types 5 and 6, for the report variable Condition. The
        ' other types leave it unassigned and do not use it.
        Dim mShowCondition2 As String
        Try
            ' This check is inside the Try, so leaving here still passes through Finally.
            If mCanprint = False Then Exit Sub
            ' A new StiReport and a new OleDbCommand are made on each call. Only the branch that
            ' runs loads a template into mReport. MyCmd serves that branch's code lookups and all
            ' of its monthly sums in turn.
            Dim mReport As New StiReport
            Dim MyCmd As New OleDbCommand
            Dim mReportPath As String
            Dim mSqlStr As String
            ' The wait cursor is set before any database work and put back to Default in Finally.
            ' Every way out of the Try therefore restores it, including the not-found returns and
            ' exceptions.
            Cursor.Current = Cursors.WaitCursor
            ' myConn is a shared connection. It is closed first so that Open does not fail on a
            ' connection left open, and it is reset to myStrConn each time.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            If RadioButton1.Checked = True Then
                ' Years above 2500 are read as Buddhist Era and moved back 543 years to the
                ' Gregorian year used in the date filter, so 2567 becomes 2024; 2500 or less is
                ' used as typed. The text is compared as a number, so a non-numeric year throws
                ' and ends in the Catch below with no report.
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                ' The template is chosen per type by joining myReportPath with a fixed file name.
                ' If the file is absent, Load further down throws, and the Catch shows its message
                ' with no preview.
                mReportPath = myReportPath & "\Rep_analysisbysubcode.mrt"
                ' Every branch closes and reopens myConn once more before its lookup, so each one
                ' starts on a freshly opened connection.
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                ' The code is bound as typed in TxtCodeBegin, without trimming, and must match a
                ' row of Accsubcode for the report to continue.
                mSqlStr = "Select * From Accsubcode Where Accsubcode=?"
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    ' MyCmd is reused for every query in this method. Its parameters are cleared
                    ' before each new command so the previous query's value is not bound again.
                    .Parameters.Clear()
                    ' OleDb binds "?" placeholders by position, not by name. The parameter name is
                    ' only a label, so the order of the AddWithValue calls must match the order of
                    ' the question marks.
                    .Parameters.AddWithValue("@Accsubcode", TxtCodeBegin.Text)
                    ' The first row of this reader supplies the description. The reader is closed
                    ' once that is read, before the same command runs the monthly sums.
                    Dim mResultSub As OleDbDataReader = .ExecuteReader()
                    Dim mAccsubcode As String
                    ' Read is called before HasRows is tested. When the code is not on file, the
                    ' user gets the not-found message and no report is built.
                    mResultSub.Read()
                    If mResultSub.HasRows Then
                        mAccsubcode = mResultSub("Accsubcode")
                        ' The hidden LabelDes holds the looked-up description only so it can be
                        ' added to the heading text below.
                        LabelDes.Text = mResultSub("Accsubdes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        ' Exit Sub inside the Try still passes through Finally, which resets the
                        ' cursor and closes myConn again. Closing an OleDbConnection that is
                        ' already closed raises no error.
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultSub.Close()
                End With
                ' Fill takes its table name and columns from this query, and RegData hands those
                ' names to the report. The rows the report prints are the twelve appended in the
                ' loop below. DesignReport registers the same table name and aliases for this
                ' report type, so the two must be changed together.
                mSqlStr = " Select  Part1 as Years,Recvmoney As Amount  "
                mSqlStr = mSqlStr & " From Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                ' Fill creates the table Maindata in dsCust with the columns Years and Amount.
                ' Each column takes its type from Part1 and Recvmoney. NewRow in the loop then
                ' builds rows with that schema.
                dtAdapt.Fill(dsCust, "Maindata")
                ' dtCust is the same table object that dsCust holds, so the rows added through
                ' dtCust are the rows RegData later hands to the report.
                Dim dtCust As DataTable = dsCust.Tables("Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmount As Decimal
                ' There is one row per calendar month, always twelve, whether or not the month has
                ' entries.
                For J = 1 To 12
                    ' Months 1 to 9 are padded to two digits, so the labels run "01" to "12".
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        ' For J from 10 to 12, the integer is converted to text as it is, giving
                        ' "10", "11" and "12" with no padding needed.
                        mMonths = J
                    End If
                    ' The amount is reset at the start of every month, so a month whose sum comes
                    ' back NULL cannot keep the value of the month before.
                    mAmount = 0
                    ' Without GROUP BY, the sum always returns exactly one row. When no entry
                    ' matches the month and code, Sum gives NULL, and the IsDBNull check turns
                    ' that into 0.
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From Maindata "
                    ' The Gregorian year and the month number are written straight into the SQL
                    ' text; only the code is a parameter. With 2567 typed, mYears is 2024, and for
                    ' March the filter reads Year(Days) =2024 And Month(Days) =3. The sum
                    ' therefore covers entries dated in March 2024.
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    ' J goes into the filter unpadded, as a number. The two-digit mMonths is used
                    ' only for the row label.
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    ' This "?" is the only placeholder, so after Parameters.Clear exactly one
                    ' value is bound, the code from TxtCodeBegin.
                    mSqlStr = mSqlStr & " And Accsubcode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", TxtCodeBegin.Text)
                        ' mResult is closed at the end of every month, before the next
                        ' ExecuteReader runs on the same command and connection.
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                ' Math.Abs drops the sign, so a month that nets to payments prints
                                ' as a positive amount. For example, receipts of 1,000 and
                                ' payments of 3,500 give -2,500, which is shown as 2,500. A month
                                ' that nets to zero and a month with no entries both show 0.
                                mAmount = Math.Abs(mResult("Amount"))
                            Else
                                mAmount = 0
                            End If
                        End If
                        mResult.Close()
                        ' NewRow only creates a row with the table's columns. The row becomes part
                        ' of dtCust when Rows.Add runs.
                        dr = dtCust.NewRow()
                        ' The month label is MM/year, with the year exactly as typed. For example,
                        ' March shows as "03/2567" when the box holds 2567.
                        dr("Years") = mMonths & "/" & TxtYears.Text
                        dr("Amount") = mAmount
                        ' Rows are added in loop order, so the table runs from January to December
                        ' in twelve rows.
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "Maindata"
                ' The heading takes the year as typed in TxtYears. A Buddhist Era year therefore
                ' appears there even though the query used the Gregorian one. The description
                ' comes from LabelDes, set by the lookup above.
                mShowCondition = "ประจำปี : " & TxtYears.Text & " รหัสบัญชีย่อย : " & TxtCodeBegin.Text & " - " & LabelDes.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                ' The report is loaded and compiled before its Companyname, Printname and
                ' ShowCondition variables are assigned by name. RegData then supplies the table
                ' filled above, and Show opens the preview.
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                ' RegData registers each table in dsCust under its own name; here that is the
                ' single Maindata table built above.
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 2 repeats the type 1 steps for a main code. The lookup reads Accmaincode and
            ' its Accmaindes description, and the sums read View_Maindata filtered on Accmaincode
            ' instead of Maindata.
            If RadioButton2.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                mReportPath = myReportPath & "\Rep_analysisbymaincode.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                mSqlStr = "Select * From Accmaincode Where Accmaincode=?"
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accmaincode", TxtCodeBegin.Text)
                    Dim mResultMain As OleDbDataReader = .ExecuteReader()
                    Dim mAccmaincode As String
                    mResultMain.Read()
                    If mResultMain.HasRows Then
                        mAccmaincode = mResultMain("Accmaincode")
                        ' The main-code description goes into LabelDes for the heading built after
                        ' the loop.
                        LabelDes.Text = mResultMain("Accmaindes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultMain.Close()
                End With
                mSqlStr = " Select  Part1 as Years,Recvmoney As Amount  "
                ' Unlike type 1, the table here is named View_Maindata. The data source in the
                ' type 2 template must carry that name.
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmount As Decimal
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    mAmount = 0
                    ' Types 2 to 8 read View_Maindata and filter on its code columns, while type 1
                    ' reads Maindata directly.
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    ' All entries whose Accmaincode matches are summed together. For example, two
                    ' entries in April netting 300 and -800 give -500, which is stored as 500 for
                    ' row 04.
                    mSqlStr = mSqlStr & " And Accmaincode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accmaincode", TxtCodeBegin.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmount = Math.Abs(mResult("Amount"))
                            Else
                                mAmount = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        dr("Years") = mMonths & "/" & TxtYears.Text
                        dr("Amount") = mAmount
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The heading follows the type 1 pattern with the main-code caption, the typed
                ' year, the code and LabelDes.
                mShowCondition = "ประจำปี : " & TxtYears.Text & " รหัสบัญชีหลัก : " & TxtCodeBegin.Text & " - " & LabelDes.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 3 looks up a book code in Bookcode and sums the View_Maindata entries carrying
            ' that Bookcode. Its description is stored in three separate fields.
            If RadioButton3.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                mReportPath = myReportPath & "\Rep_analysisbybookcode.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                mSqlStr = "Select * From Bookcode Where Bookcode=?"
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Bookcode", TxtCodeBegin.Text)
                    Dim mResultBook As OleDbDataReader = .ExecuteReader()
                    Dim mBookcode As String
                    mResultBook.Read()
                    If mResultBook.HasRows Then
                        mBookcode = mResultBook("Bookcode")
                        ' The first description part goes into LabelDes; the second and third
                        ' follow into LabelDes2 and LabelDes3.
                        LabelDes.Text = mResultBook("Bookdes1")
                        ' LabelDes2 and LabelDes3 are also hidden and only carry the second and
                        ' third description parts into the heading.
                        LabelDes2.Text = mResultBook("Bookdes2")
                        LabelDes3.Text = mResultBook("Bookdes3")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultBook.Close()
                End With
                mSqlStr = " Select  Part1 as Years,Recvmoney As Amount  "
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmount As Decimal
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    mAmount = 0
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    ' The sum is filtered on the view's Bookcode column, with the code bound from
                    ' TxtCodeBegin.
                    mSqlStr = mSqlStr & " And Bookcode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", TxtCodeBegin.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmount = Math.Abs(mResult("Amount"))
                            Else
                                mAmount = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        dr("Years") = mMonths & "/" & TxtYears.Text
                        dr("Amount") = mAmount
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The three book description parts are joined as stored, with no separator added.
                mShowCondition = "ประจำปี : " & TxtYears.Text & " รหัสสมุด : " & TxtCodeBegin.Text & " - " & LabelDes.Text & LabelDes2.Text & LabelDes3.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 4 sums by project code. Unlike types 1 to 3, it also stores the project
            ' description on each month's row.
            If RadioButton4.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                mReportPath = myReportPath & "\Rep_analysisbyprojectcode.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                mSqlStr = "Select * From Projectcode Where Projectcode=?"
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Projectcode", TxtCodeBegin.Text)
                    Dim mResultPro As OleDbDataReader = .ExecuteReader()
                    Dim mProjectcode As String
                    mResultPro.Read()
                    If mResultPro.HasRows Then
                        mProjectcode = mResultPro("Projectcode")
                        LabelDes.Text = mResultPro("Projectdes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultPro.Close()
                End With
                ' Projectdes is selected first so the table gets a Projectdes column next to Years
                ' and Amount, which the loop fills per month.
                mSqlStr = " Select  Projectdes,Part1 as Years,Recvmoney As Amount  "
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmount As Decimal
                ' mPrjname holds the description returned with the month's sum. It is reset to an
                ' empty string before each month's query.
                Dim mPrjname As String
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    mPrjname = ""
                    mAmount = 0
                    ' Because of the grouping by Projectdes, a month with no entries returns no
                    ' row at all, so mPrjname stays blank and Amount stays 0. Only the first group
                    ' returned is read, so one description and its sum are taken per month.
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount,Projectdes  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Projectcode = ? "
                    mSqlStr = mSqlStr & " Group By Projectdes "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Projectcode", TxtCodeBegin.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            mPrjname = mResult("Projectdes")
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmount = Math.Abs(mResult("Amount"))
                            Else
                                mAmount = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        ' Each month row carries that month's project description. A month with no
                        ' entries carries an empty string.
                        dr("Projectdes") = mPrjname
                        dr("Years") = mMonths & "/" & TxtYears.Text
                        dr("Amount") = mAmount
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The heading uses the project caption with the typed year, the code and the
                ' description from the Projectcode lookup.
                mShowCondition = "ประจำปี : " & TxtYears.Text & " รหัสโครงการ : " & TxtCodeBegin.Text & " - " & LabelDes.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 5 compares two sub codes in the same year. Both codes must exist in Accsubcode,
            ' and each month row carries one sum for each code.
            If RadioButton5.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                mReportPath = myReportPath & "\Rep_compbysubcode.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                ' The first code is read from TxtCodeBegin, and its description goes into
                ' LabelDes.
                mSqlStr = "Select * From Accsubcode  Where Accsubcode  = ? "
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accsubcode", TxtCodeBegin.Text)
                    Dim mResultSub As OleDbDataReader = .ExecuteReader()
                    Dim mAccsubcode As String
                    mResultSub.Read()
                    If mResultSub.HasRows Then
                        mAccsubcode = mResultSub("Accsubcode")
                        LabelDes.Text = mResultSub("Accsubdes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultSub.Close()
                End With
                ' The second code is checked the same way, so a missing first or second code stops
                ' the report.
                mSqlStr = "Select * From Accsubcode  Where Accsubcode =? "
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accsubcode", TxtCodeEnd.Text)
                    Dim mResultSub2 As OleDbDataReader = .ExecuteReader()
                    Dim mAccsubcode As String
                    mResultSub2.Read()
                    If mResultSub2.HasRows Then
                        mAccsubcode = mResultSub2("Accsubcode")
                        ' The second code's description goes into LabelDes2, which is used for the
                        ' second heading line.
                        LabelDes2.Text = mResultSub2("Accsubdes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultSub2.Close()
                End With
                ' Accsubcode is selected twice, once under the alias Accsubcodes, and Recvmoney
                ' twice, as Amount and Total. This gives the table one column for each code and
                ' one sum column for each code, each typed like its source column.
                mSqlStr = " Select   Accsubcode,Accsubcode As  Accsubcodes,Part1 as Years,Recvmoney As Amount,Recvmoney As Total  "
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmountBegin As Decimal
                Dim mAmountEnd As Decimal
                ' Each month gets two sums in the same year: Amount for the first code and Total
                ' for the second. The report places them side by side in one row.
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    ' Both sums are reset each month, so a NULL result for one code leaves 0
                    ' rather than the previous month's value.
                    mAmountBegin = 0
                    mAmountEnd = 0
                    ' The first query sums the first code under the alias Amount. The query below
                    ' repeats it for TxtCodeEnd under the alias Total, so the column each reader
                    ' reads matches the alias in its own SQL.
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accsubcode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", TxtCodeBegin.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmountBegin = Math.Abs(mResult("Amount"))
                            Else
                                mAmountBegin = 0
                            End If
                        End If
                        mResult.Close()
                    End With
                    ' For March, if the first code nets -200 and the second nets 500, the row
                    ' "03/2567" gets Amount 200 and Total 500.
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Total  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accsubcode  =? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        ' Parameters.Clear above removed the first code's value, so only
                        ' TxtCodeEnd is bound to this query's single "?".
                        .Parameters.AddWithValue("@Accsubcode", TxtCodeEnd.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Total")) Then
                                mAmountEnd = Math.Abs(mResult("Total"))
                            Else
                                mAmountEnd = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        ' Both codes are repeated on every row so that each line of the report
                        ' carries them.
                        dr("Accsubcode") = TxtCodeBegin.Text
                        dr("Accsubcodes") = TxtCodeEnd.Text
                        dr("Years") = mMonths & "/" & TxtYears.Text
                        dr("Amount") = mAmountBegin
                        dr("Total") = mAmountEnd
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The heading is split across two report variables. ShowCondition names the year
                ' and the first code, and Condition names the second code with its description.
                mShowCondition = "ประจำปี : " & TxtYears.Text & " ระหว่างรหัสบัญชีย่อย : " & TxtCodeBegin.Text & " - " & LabelDes.Text
                mShowCondition2 = "และรหัสบัญชีย่อย : " & TxtCodeEnd.Text & " - " & LabelDes2.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                ' Only the two-code types set Condition, which carries the heading line for the
                ' second code.
                mReport("Condition") = mShowCondition2
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 6 is type 5 with main codes. Both codes are checked in Accmaincode, and each
            ' month sums View_Maindata by Accmaincode twice, once for each code.
            If RadioButton6.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                mReportPath = myReportPath & "\Rep_compbymaincode.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                mSqlStr = "Select * From Accmaincode  Where Accmaincode =? "
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accmaincode", TxtCodeBegin.Text)
                    Dim mResultMain As OleDbDataReader = .ExecuteReader()
                    Dim mAccmaincode As String
                    mResultMain.Read()
                    If mResultMain.HasRows Then
                        mAccmaincode = mResultMain("Accmaincode")
                        ' The first main-code description goes into LabelDes and the second,
                        ' below, into LabelDes2. These match the two heading lines.
                        LabelDes.Text = mResultMain("Accmaindes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultMain.Close()
                End With
                mSqlStr = "Select * From Accmaincode Where Accmaincode =? "
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Accmaincode", TxtCodeEnd.Text)
                    Dim mResultMain2 As OleDbDataReader = .ExecuteReader()
                    Dim mAccmaincode As String
                    mResultMain2.Read()
                    If mResultMain2.HasRows Then
                        mAccmaincode = mResultMain2("Accmaincode")
                        LabelDes2.Text = mResultMain2("Accmaindes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultMain2.Close()
                End With
                ' Accmaincode and its alias Accmaincodes give one column for each code on every
                ' row, next to the Amount and Total sums.
                mSqlStr = " Select   Accmaincode,Accmaincode As Accmaincodes,Part1 as Years,Recvmoney As Amount,Recvmoney As Total  "
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmountBegin As Decimal
                Dim mAmountEnd As Decimal
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    mAmountBegin = 0
                    mAmountEnd = 0
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accmaincode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accmaincode", TxtCodeBegin.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmountBegin = Math.Abs(mResult("Amount"))
                            Else
                                mAmountBegin = 0
                            End If
                        End If
                        mResult.Close()
                    End With
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Total  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accmaincode  =? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        ' The second main code is bound here alone, after Clear, so Total holds
                        ' only that code's monthly net.
                        .Parameters.AddWithValue("@Accmaincode", TxtCodeEnd.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Total")) Then
                                mAmountEnd = Math.Abs(mResult("Total"))
                            Else
                                mAmountEnd = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        dr("Accmaincode") = TxtCodeBegin.Text
                        dr("Accmaincodes") = TxtCodeEnd.Text
                        dr("Years") = mMonths & "/" & TxtYears.Text
                        dr("Amount") = mAmountBegin
                        dr("Total") = mAmountEnd
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The heading pairs the year and first main code in ShowCondition with the second
                ' main code in Condition, as type 5 does for sub codes.
                mShowCondition = "ประจำปี : " & TxtYears.Text & " ระหว่างรหัสบัญชีหลัก : " & TxtCodeBegin.Text & " - " & LabelDes.Text
                mShowCondition2 = "และรหัสบัญชีหลัก : " & TxtCodeEnd.Text & " - " & LabelDes2.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                mReport("Condition") = mShowCondition2
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 7 compares one sub code across two years. Both year boxes are converted from
            ' Buddhist Era by the same rule, and the code is taken from TxtCodeEnd.
            If RadioButton7.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                ' The second year box is converted by the same rule, so 2566 becomes 2023 and 2023
                ' stays 2023.
                Dim mYears2 As String
                If TxtYearEnd.Text > 2500 Then
                    mYears2 = TxtYearEnd.Text - 543
                Else
                    mYears2 = TxtYearEnd.Text
                End If

                ' The year-comparison template for sub codes is loaded into mReport after the
                ' loop.
                mReportPath = myReportPath & "\Rep_compbysubyear.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                mSqlStr = "Select * From Accsubcode Where Accsubcode =? "
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    ' In the year-comparison types only TxtCodeEnd is visible, so the single code
                    ' is read from it and TxtCodeBegin is not used.
                    .Parameters.AddWithValue("@Accsubcode", TxtCodeEnd.Text)
                    Dim mResultEnd As OleDbDataReader = .ExecuteReader()
                    Dim mAccsubcode As String
                    mResultEnd.Read()
                    If mResultEnd.HasRows Then
                        mAccsubcode = mResultEnd("Accsubcode")
                        ' The sub-code description goes into LabelDes for the heading. LabelDes2
                        ' is not used by this type.
                        LabelDes.Text = mResultEnd("Accsubdes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultEnd.Close()
                End With
                ' Part1 is selected three times so the table gets Years, Yearbegin and Yearend
                ' columns. Recvmoney gives the Amount and Total columns.
                mSqlStr = " Select  Part1 as Years, Part1 as Yearbegin, Part1 as Yearend,Recvmoney As Amount,Recvmoney As Total  "
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmountBegin As Decimal
                Dim mAmountEnd As Decimal
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    mAmountBegin = 0
                    mAmountEnd = 0
                    ' Here the code is the same and the years differ. Amount holds the month's sum
                    ' for the first year and Total the sum for the second year, each with the sign
                    ' dropped.
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From View_Maindata "
                    ' The first query uses mYears, so Amount holds the month in the first year.
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accsubcode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", TxtCodeEnd.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmountBegin = Math.Abs(mResult("Amount"))
                            Else
                                mAmountBegin = 0
                            End If
                        End If
                        mResult.Close()
                    End With
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Total  From View_Maindata "
                    ' Only the year differs from the query above, with mYears2 in place of mYears.
                    ' With 2566 and 2567 typed, March's Amount covers March 2023 and its Total
                    ' covers March 2024.
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears2 & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accsubcode  =? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", TxtCodeEnd.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Total")) Then
                                mAmountEnd = Math.Abs(mResult("Total"))
                            Else
                                mAmountEnd = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        ' Yearbegin and Yearend repeat the typed years on every row, so the report
                        ' can print them beside each month.
                        dr("Yearbegin") = TxtYears.Text
                        dr("Yearend") = TxtYearEnd.Text
                        ' Years carries only the month, for example "03". The two years go into
                        ' Yearbegin and Yearend exactly as typed.
                        dr("Years") = mMonths
                        dr("Amount") = mAmountBegin
                        dr("Total") = mAmountEnd
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The heading names both typed years and the code from TxtCodeEnd with its
                ' description.
                mShowCondition = "ข้อมูลระหว่างปี : " & TxtYears.Text & " และปี : " & TxtYearEnd.Text & " รหัสบัญชีย่อย : " & TxtCodeEnd.Text & " - " & LabelDes.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                mReport.RegData(dsCust)
                mReport.Show()
            End If
            ' Type 8 is type 7 with a main code. The lookup uses Accmaincode, the sums filter on
            ' Accmaincode, and the template is Rep_compbymainyear.mrt.
            If RadioButton8.Checked = True Then
                If TxtYears.Text > 2500 Then
                    mYears = TxtYears.Text - 543
                Else
                    mYears = TxtYears.Text
                End If
                Dim mYears2 As String
                If TxtYearEnd.Text > 2500 Then
                    mYears2 = TxtYearEnd.Text - 543
                Else
                    mYears2 = TxtYearEnd.Text
                End If
                mReportPath = myReportPath & "\Rep_compbymainyear.mrt"
                If myConn.State = ConnectionState.Open Then myConn.Close()
                myConn.ConnectionString = myStrConn
                myConn.Open()
                mSqlStr = "Select * From Accmaincode Where Accmaincode =? "
                With MyCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSqlStr
                    .Connection = myConn
                    .Parameters.Clear()
                    ' As in type 7, the single code is read from TxtCodeEnd, the only visible code
                    ' box for this type.
                    .Parameters.AddWithValue("@Accmaincode", TxtCodeEnd.Text)
                    Dim mResultEnd As OleDbDataReader = .ExecuteReader()
                    Dim mAccsubcode As String
                    mResultEnd.Read()
                    If mResultEnd.HasRows Then
                        mAccsubcode = mResultEnd("Accmaincode")
                        LabelDes.Text = mResultEnd("Accmaindes")
                    Else
                        MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        myConn.Close()
                        Exit Sub
                    End If
                    mResultEnd.Close()
                End With
                mSqlStr = " Select  Part1 as Years, Part1 as Yearbegin, Part1 as Yearend,Recvmoney As Amount,Recvmoney As Total  "
                mSqlStr = mSqlStr & " From View_Maindata  Where Docno='Blank'"
                Dim dtAdapt As New OleDbDataAdapter(mSqlStr, myConn)
                Dim dsCust As New DataSet
                dtAdapt.Fill(dsCust, "View_Maindata")
                Dim dtCust As DataTable = dsCust.Tables("View_Maindata")
                Dim dr As DataRow
                Dim mMonths As String
                Dim mAmountBegin As Decimal
                Dim mAmountEnd As Decimal
                For J = 1 To 12
                    If J < 10 Then
                        mMonths = "0" & J
                    Else
                        mMonths = J
                    End If
                    mAmountBegin = 0
                    mAmountEnd = 0
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Amount  From View_Maindata "
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accmaincode = ? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accmaincode", TxtCodeEnd.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Amount")) Then
                                mAmountBegin = Math.Abs(mResult("Amount"))
                            Else
                                mAmountBegin = 0
                            End If
                        End If
                        mResult.Close()
                    End With
                    mSqlStr = "Select  Sum(Recvmoney - Paymoney) As Total  From View_Maindata "
                    ' The second year, mYears2, fills Total for the same month and main code.
                    mSqlStr = mSqlStr & " Where Year(Days) =" & mYears2 & "  "
                    mSqlStr = mSqlStr & " And Month(Days) =" & J & " "
                    mSqlStr = mSqlStr & " And Accmaincode  =? "
                    With MyCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accmaincode", TxtCodeEnd.Text)
                        Dim mResult As OleDbDataReader = .ExecuteReader
                        mResult.Read()
                        If mResult.HasRows Then
                            If Not IsDBNull(mResult("Total")) Then
                                mAmountEnd = Math.Abs(mResult("Total"))
                            Else
                                mAmountEnd = 0
                            End If
                        End If
                        mResult.Close()
                        dr = dtCust.NewRow()
                        dr("Yearbegin") = TxtYears.Text
                        dr("Yearend") = TxtYearEnd.Text
                        dr("Years") = mMonths
                        dr("Amount") = mAmountBegin
                        dr("Total") = mAmountEnd
                        dtCust.Rows.Add(dr)
                    End With
                Next
                Dim mSaveAsTablename As String = "View_Maindata"
                ' The heading names both typed years and the main code from TxtCodeEnd with its
                ' description.
                mShowCondition = "ข้อมูลระหว่างปี : " & TxtYears.Text & " และปี : " & TxtYearEnd.Text & " รหัสบัญชีหลัก : " & TxtCodeEnd.Text & " - " & LabelDes.Text
                If dsCust.Tables(mSaveAsTablename).Rows.Count = 0 Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    myConn.Close()
                    Exit Sub
                End If
                mReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                mReport.Load(mReportPath)
                mReport.Compile()
                mReport("Companyname") = myCompanyName
                mReport("Printname") = myUserName
                mReport("ShowCondition") = mShowCondition
                mReport.RegData(dsCust)
                mReport.Show()
            End If

        Catch ex As Exception
            ' Any exception in a branch ends here, for example a non-numeric year, a missing
            ' template file or a database error. The message shows ex.Message, and no preview
            ' opens.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' Finally runs after the normal end, after each Exit Sub and after the Catch, so the
            ' cursor and myConn are restored on every path.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        DesignReport()
    End Sub
    ''' <summary>
    ''' Opens the report designer on the selected report file. It registers a data set whose table
    ''' name and column aliases match what PrintData registers for the same type. The data set is
    ''' filled from all rows ordered by Docno, not from the monthly summary, so the designer has
    ''' values to show.
    ''' </summary>
    Private Sub DesignReport()
        ' This check comes before the Try, so no connection is opened when design is not allowed.
        If mCandesign = False Then Exit Sub
        ' MyAdapt and MyDs are created anew inside whichever branch runs. mTableName is the table
        ' name Fill gives, which RegData passes on to the designer.
        Dim MyAdapt As OleDbDataAdapter
        Dim MyDs As DataSet
        Dim mReportPath As String
        Dim mSqlStr As String
        Dim mTableName As String
        ' The report object is created before the Try, and only the branch for the checked type
        ' loads a template into it.
        Dim report As New StiReport
        Try
            ' The wait cursor stays on while the data set is filled and the designer opens, and it
            ' returns to Default in Finally.
            Cursor.Current = Cursors.WaitCursor
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' Each branch opens the same template file as the matching PrintData branch, so
            ' changes saved in the designer affect the next print of that type.
            If RadioButton1.Checked = True Then
                mReportPath = myReportPath & "\Rep_analysisbysubcode.mrt"
                mSqlStr = " Select  Part1 as Years,Recvmoney As Amount  "
                ' The aliases here must stay identical to the print query for this type, so that
                ' fields placed in the designer exist when PrintData fills the report.
                mSqlStr = mSqlStr & " From Maindata  Order By Docno"
                mTableName = "Maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                ' Design opens the designer on the loaded template. Finally, which closes myConn,
                ' runs once Design returns.
                report.Design()
            End If
            If RadioButton2.Checked = True Then
                mReportPath = myReportPath & "\Rep_analysisbymaincode.mrt"
                mSqlStr = " Select  Part1 as Years,Recvmoney As Amount  "
                mSqlStr = mSqlStr & " From View_Maindata  Order By Docno"
                mTableName = "View_Maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
            If RadioButton3.Checked = True Then
                mReportPath = myReportPath & "\Rep_analysisbybookcode.mrt"
                mSqlStr = " Select  Part1 as Years,Recvmoney As Amount  "
                mSqlStr = mSqlStr & " From View_Maindata  Order By Docno"
                mTableName = "View_Maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
            If RadioButton4.Checked = True Then
                mReportPath = myReportPath & "\Rep_analysisbyprojectcode.mrt"
                ' Type 4's design query also includes Projectdes, as its print query does, so that
                ' field is available in the designer.
                mSqlStr = " Select  Projectdes,Part1 as Years,Recvmoney As Amount  "
                mSqlStr = mSqlStr & " From View_Maindata  Order By Docno"
                mTableName = "View_Maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
            If RadioButton5.Checked = True Then
                mReportPath = myReportPath & "\Rep_compbysubcode.mrt"
                ' The code columns and the Amount and Total aliases repeat the type 5 print query,
                ' so fields placed in the designer exist when PrintData fills the table.
                mSqlStr = " Select   Accsubcode,Accsubcode As  Accsubcodes,Part1 as Years,Recvmoney As Amount,Recvmoney As Total  "
                mSqlStr = mSqlStr & " From View_maindata  Order By Docno"
                mTableName = "View_maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
            If RadioButton6.Checked = True Then
                mReportPath = myReportPath & "\Rep_compbymaincode.mrt"
                mSqlStr = " Select   Accmaincode,Accmaincode As Accmaincodes,Part1 as Years,Recvmoney As Amount,Recvmoney As Total "
                mSqlStr = mSqlStr & " From View_maindata  Order By Docno"
                mTableName = "View_maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
            If RadioButton7.Checked = True Then
                mReportPath = myReportPath & "\Rep_compbysubyear.mrt"
                ' The three Part1 aliases and the two Recvmoney aliases repeat the year-comparison
                ' print query for type 7.
                mSqlStr = " Select  Part1 as Years, Part1 as Yearbegin, Part1 as Yearend,Recvmoney As Amount,Recvmoney As Total  "
                mSqlStr = mSqlStr & " From View_maindata  Order By Docno"
                mTableName = "View_maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
            If RadioButton8.Checked = True Then
                mReportPath = myReportPath & "\Rep_compbymainyear.mrt"
                mSqlStr = " Select  Part1 as Years, Part1 as Yearbegin, Part1 as Yearend,Recvmoney As Amount,Recvmoney As Total "
                mSqlStr = mSqlStr & " From View_maindata  Order By Docno"
                mTableName = "View_maindata"
                MyAdapt = New OleDbDataAdapter(mSqlStr, myConn)
                MyDs = New DataSet
                MyAdapt.Fill(MyDs, mTableName)
                report.Compile()
                report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                report.Load(mReportPath)
                report.RegData(MyDs)
                report.Design()
            End If
        Catch ex As Exception
            ' Errors from the query, a missing template or the designer are reported here the same
            ' way PrintData reports them.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Reads this user's row for this form from Permission, keyed by myUserCode and the form name.
    ''' Without a row, the three flags keep their True defaults. Print and design are guarded twice:
    ''' the toolbar button is disabled here, and PrintData and DesignReport test the flag
    ''' themselves, which also covers F5 and F6.
    ''' </summary>
    Private Sub CheckPermission()
        ' A fresh command is made here, so its parameter list starts empty and needs no Clear
        ' before the two values are added.
        Dim MyCmd As New OleDbCommand
        Dim mSqlStr As String
        ' Me.Name is the designer name "Frm_repanalysis", so renaming the form changes the key
        ' looked up in Permission.
        Dim mFormName As String = Me.Name
        Dim mResult As OleDbDataReader
        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            ' A row must match both the user code and the form name. Another form's permission row
            ' for the same user does not apply here.
            mSqlStr = "Select * From Permission Where Personcode=? "
            mSqlStr = mSqlStr & "And Formname=?"
            With MyCmd
                .CommandType = CommandType.Text
                .CommandText = mSqlStr
                .Connection = myConn
                ' The order must match the two "?" in the query: Personcode first, then Formname.
                .Parameters.AddWithValue("@Personcode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormName)
                mResult = .ExecuteReader()
                mResult.Read()
                ' Without a matching row, HasRows is False and nothing inside runs, so the form
                ' opens with printing and design allowed.
                If mResult.HasRows Then
                    ' The fields are converted to Boolean implicitly. If one is NULL, the
                    ' conversion throws, and any flag not yet read keeps its default.
                    mCanopen = mResult("Canopen")
                    mCanprint = mResult("Canprint")
                    mCandesign = mResult("Candesign")
                    ' The toolbar buttons are disabled before the open check. If mCanopen is
                    ' False, Me.Close runs while Load is still in progress.
                    If mCanprint = False Then ToolStripPrint.Enabled = False
                    If mCanopen = False Then Me.Close()
                    If mCandesign = False Then ToolStripDesign.Enabled = False
                End If
            End With
            ' On success the connection is closed here; the Catch closes it in its own branch.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            ' Any error while reading permissions, such as a connection that cannot be opened or a
            ' NULL field, shows the message and then closes the form.
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The report-type handlers run on Click, not on CheckedChanged. Each switch shows the boxes
    ''' that type reads, clears both codes, and resets both years to the current one.
    ''' </summary>
    Private Sub RadioButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.Click
        ' Unlike RadioButton2 to RadioButton8, this handler also clears and hides LabelDes, as
        ' ClearText does.
        Label1.Text = "ประจำปี"
        Label2.Text = "รหัสบัญชีย่อย"
        Label3.Text = ""
        LabelDes.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        LabelDes.Visible = False
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = False
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
    End Sub
    ''' <summary>
    ''' Types 2, 3 and 4 share the type 1 layout. Only Label2's caption changes, naming the kind of
    ''' code BtnSeekBegin will look up for that type.
    ''' </summary>
    Private Sub RadioButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.Click
        Label1.Text = "ประจำปี"
        Label2.Text = "รหัสบัญชีหลัก"
        Label3.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = False
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
    End Sub
    ''' <summary>
    ''' The book-code layout matches type 1. BtnSeekBegin opens the book picker for this type.
    ''' </summary>
    Private Sub RadioButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.Click
        Label1.Text = "ประจำปี"
        Label2.Text = "รหัสสมุด"
        Label3.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = False
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
    End Sub
    ''' <summary>
    ''' The project-code layout matches type 1. BtnSeekBegin opens the project picker for this type.
    ''' </summary>
    Private Sub RadioButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.Click
        Label1.Text = "ประจำปี"
        Label2.Text = "รหัสโครงการ"
        Label3.Text = ""
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = False
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = False
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = False
    End Sub
    ''' <summary>
    ''' Types 5 and 6 compare two codes in one year. Both code boxes and both seek buttons are
    ''' shown, and the second year box stays hidden.
    ''' </summary>
    Private Sub RadioButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.Click
        Label1.Text = "ประจำปี"
        Label2.Text = "ระหว่างรหัสบัญชีย่อย"
        ' Label3 captions the second code box, which this type shows together with BtnSeekEnd.
        Label3.Text = "และรหัสบัญชีย่อย"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = True
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
    End Sub
    ''' <summary>
    ''' Type 6 uses the type 5 layout with main-code captions. Both seek buttons then open the
    ''' main-code picker.
    ''' </summary>
    Private Sub RadioButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.Click
        Label1.Text = "ประจำปี"
        Label2.Text = "ระหว่างรหัสบัญชีหลัก"
        Label3.Text = "และรหัสบัญชีหลัก"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = False
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = True
        TxtCodeEnd.Visible = True
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = True
        BtnSeekEnd.Visible = True
    End Sub
    ''' <summary>
    ''' Types 7 and 8 compare one code over two years. Both year boxes are shown, and the first code
    ''' box and its seek button are hidden. The code goes in TxtCodeEnd, which PrintData reads for
    ''' these types.
    ''' </summary>
    Private Sub RadioButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.Click
        ' In the year-comparison layout, Label1 captions the first year box, Label2 the second
        ' year box and Label3 the single code box.
        Label1.Text = "เปรียบเทียบระหว่างปี"
        Label2.Text = "และปี"
        Label3.Text = "รหัสบัญชีย่อย"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        ' The second year starts equal to the first, so until one box is changed the comparison
        ' shows the same year in both columns.
        TxtYearEnd.Visible = True
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        ' TxtCodeBegin and BtnSeekBegin are hidden and the box is emptied. PrintData reads the
        ' code for this type only from TxtCodeEnd.
        TxtCodeBegin.Visible = False
        TxtCodeEnd.Visible = True
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = True
    End Sub
    ''' <summary>
    ''' Type 8 uses the type 7 layout with a main-code caption, and BtnSeekEnd opens the main-code
    ''' picker.
    ''' </summary>
    Private Sub RadioButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton8.Click
        Label1.Text = "เปรียบเทียบระหว่างปี"
        Label2.Text = "และปี"
        Label3.Text = "รหัสบัญชีหลัก"
        Label1.Visible = True
        Label2.Visible = True
        Label3.Visible = True
        TxtYears.Visible = True
        If Year(Now) < 2500 Then
            TxtYears.Text = Year(Now) + 543
        Else
            TxtYears.Text = Year(Now)
        End If
        TxtYearEnd.Visible = True
        If Year(Now) < 2500 Then
            TxtYearEnd.Text = Year(Now) + 543
        Else
            TxtYearEnd.Text = Year(Now)
        End If
        TxtCodeBegin.Visible = False
        TxtCodeEnd.Visible = True
        TxtCodeBegin.Text = ""
        TxtCodeEnd.Text = ""
        BtnSeekBegin.Visible = False
        BtnSeekEnd.Visible = True
    End Sub
    ''' <summary>
    ''' The chosen code comes back through the shared myFormParameterStrA, and a blank value leaves
    ''' the box unchanged. Types 1 and 5 pick sub codes, 2 and 6 main codes, 3 books and 4 projects;
    ''' types 7 and 8 have no begin box.
    ''' </summary>
    Private Sub BtnSeekBegin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBegin.Click
        ' VB's Or evaluates both sides. Either type 1 or type 5 opens the sub-code picker for the
        ' first code box.
        If RadioButton1.Checked = True Or RadioButton5.Checked = True Then
            Dim frm As Frm_seekaccsubcode = New Frm_seekaccsubcode
            ' The picker is placed at a fixed Location. ShowDialog(Me) makes this form its owner
            ' and blocks here until the picker closes, so myFormParameterStrA is read only after
            ' the choice is made.
            frm.Location = New Point(159, 101)
            frm.ShowDialog(Me)
            ' Trim is used only for the blank test; the value is copied untrimmed.
            If Trim(myFormParameterStrA).Length > 0 Then TxtCodeBegin.Text = myFormParameterStrA
        End If
        If RadioButton2.Checked = True Or RadioButton6.Checked = True Then
            Dim frm As Frm_seekaccmaincode = New Frm_seekaccmaincode
            frm.Location = New Point(159, 101)
            frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then TxtCodeBegin.Text = myFormParameterStrA
        End If
        ' Type 3 opens the book-code picker and copies its result into TxtCodeBegin by the same
        ' blank test.
        If RadioButton3.Checked = True Then
            Dim frm As Frm_seekbookcode = New Frm_seekbookcode
            frm.Location = New Point(159, 101)
            frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then TxtCodeBegin.Text = myFormParameterStrA
        End If
        ' Type 4 opens the project-code picker; no other type reaches this block.
        If RadioButton4.Checked = True Then
            Dim frm As Frm_seekprojectcode = New Frm_seekprojectcode
            frm.Location = New Point(159, 101)
            frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then TxtCodeBegin.Text = myFormParameterStrA
        End If

    End Sub
    ''' <summary>
    ''' Only the comparison types show this button: types 5 and 7 pick sub codes, and types 6 and 8
    ''' pick main codes.
    ''' </summary>
    Private Sub BtnSeekEnd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekEnd.Click
        ' Type 5 fills its second code through this button. Type 7 fills its only code box,
        ' TxtCodeEnd, the same way with a sub code.
        If RadioButton5.Checked = True Or RadioButton7.Checked = True Then
            Dim frm As Frm_seekaccsubcode = New Frm_seekaccsubcode
            frm.Location = New Point(159, 101)
            frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then TxtCodeEnd.Text = myFormParameterStrA
        End If
        ' Types 6 and 8 open the main-code picker and copy a non-blank result into TxtCodeEnd.
        If RadioButton6.Checked = True Or RadioButton8.Checked = True Then
            Dim frm As Frm_seekaccmaincode = New Frm_seekaccmaincode
            frm.Location = New Point(159, 101)
            frm.ShowDialog(Me)
            If Trim(myFormParameterStrA).Length > 0 Then TxtCodeEnd.Text = myFormParameterStrA
        End If
    End Sub
End Class
