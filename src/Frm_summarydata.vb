''' <summary>
''' Edits one Summarydata record per document number, with date, year, sub-account, bank or cash
''' book, project, received or paid amount and comments. Form load checks the user's rights and
''' resets the form to Add mode. The code-entry boxes and seek buttons fill in codes and
''' descriptions through the Show* lookups, and a document number that matches an existing row
''' switches the form to Edit mode. SaveData sends the record to AddData or EditData by the mode in
''' the title. Every method reopens the shared myConn itself, closes it when done, and reports
''' errors in a message box instead of throwing.
''' </summary>
Public Class Frm_summarydata
    ''' <summary>
    ''' Every right starts as True and keeps that value when no Permission row exists for this user
    ''' and form. CheckPermission overwrites them, and each action method checks its own flag before
    ''' doing anything.
    ''' </summary>
    Dim mCanopen As Boolean = True
    Dim mCanadd As Boolean = True
    Dim mCanedit As Boolean = True
    Dim mCandelete As Boolean = True
    Dim mCanprint As Boolean = True
    ''' <summary>
    ''' "Y" only after BtnAutorun is clicked, and ClearText resets it to "N". AddData takes the next
    ''' number from the Docno counter and advances it only when this flag and myRunDoc are both "Y".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mCandesign As Boolean = True

    ''' <summary>
    ''' The title as it was at load time. SetMode always builds the mode title from this value, not
    ''' from the current title, so switching modes starts from the same base each time.
    ''' </summary>
    Dim mFormtext As String = ""

    ''' <summary>
    ''' Tooltips come first. The base title must be saved before ClearText, because ClearText calls
    ''' SetMode with mFormtext.
    ''' </summary>
    Private Sub Frm_summarydata_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnSeek, "ค้นหาข้อมูล")
        ToolTip.SetToolTip(BtnAutorun, "Running")
        ToolTip.SetToolTip(BtnSeekaccsub, "ค้นหารหัสบัญชีย่อย")
        ToolTip.SetToolTip(BtnSeekBook, "ค้นหารหัสสมุดธนาคาร/เงินสด")
        ToolTip.SetToolTip(BtnSeekProject, "ค้นหารหัสโครงการ")

        mFormtext = Me.Text
        Call CheckPermission()
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Looks up one Permission row keyed by user code and form name, copies its flags into the m*
    ''' fields and disables the matching toolbar buttons. If no row exists, every right stays True
    ''' and no button is disabled.
    ''' </summary>
    Private Sub CheckPermission()
        Dim mCmd As New OleDb.OleDbCommand
        Dim mDr As OleDb.OleDbDataReader
        Dim mSql As String
        Dim mFormname As String = Me.Name

        Try
            ' Every database method repeats this step: close the shared connection if a caller
            ' left it open, reset the connection string, and open it again. This way each method
            ' starts from a known state.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Permission Where Personcode=? "
            mSql = mSql & "And Formname=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                ' Appending "" turns a Nothing value into an empty string, so the parameter always
                ' gets a string.
                .Parameters.AddWithValue("?", myUserCode & "")
                .Parameters.AddWithValue("?", mFormname & "")
                mDr = .ExecuteReader
            End With

            ' Read moves to the first row, and HasRows tells whether there was one. Only that
            ' first row is used, even if the query matches more than one.
            mDr.Read()
            If mDr.HasRows = True Then
                mCanopen = mDr.Item("Canopen")
                mCanadd = mDr.Item("Canadd")
                mCanedit = mDr.Item("Canedit")
                mCandelete = mDr.Item("Candelete")
                mCanprint = mDr.Item("Canprint")
                mCandesign = mDr.Item("Candesign")

                ' Save stays enabled if either adding or editing is allowed. SaveData and
                ' AddData/EditData then check the single right that applies to the current mode.
                If mCanadd = False And mCanedit = False Then ToolStripSave.Enabled = False
                If mCandelete = False Then ToolStripDel.Enabled = False
                If mCanprint = False Then ToolStripPrint.Enabled = False
                If mCandesign = False Then ToolStripDesign.Enabled = False

                ' Closing here, inside Load, keeps a user without the open right from using the
                ' form. The error branch below closes the form too.
                If mCanopen = False Then Me.Close()
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Keyboard shortcuts for the form. Enter and Down move focus forward and Up moves it back ("+"
    ''' means Shift in SendKeys). The function keys run the same actions as the toolbar buttons.
    ''' </summary>
    Private Sub Frm_summarydata_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")

        ElseIf e.KeyCode = Keys.F2 Then
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call PrintData()
        ElseIf e.KeyCode = Keys.F6 Then
            Call DesignReport()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 passes the current title to SwitchMode and shows what it returns. This changes
            ' which branch SaveData takes, because SaveData reads the mode from the title.
            Me.Text = SwitchMode(Me.Text)
        End If
    End Sub

    ''' <summary>
    ''' Marks the Enter character as handled, so only the Tab sent by KeyDown takes effect and the
    ''' Enter keystroke itself goes no further.
    ''' </summary>
    Private Sub Frm_summarydata_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form for a new entry. It clears the fields, sets today's date and year, returns
    ''' to Add mode, loads the default sub-account and clears the auto-run flag. ClearText also runs
    ''' after delete and, when myClearText is "Y", after save.
    ''' </summary>
    Private Sub ClearText()
        TxtDocno.Text = ""
        TxtDays.DateTime = Date.Now
        ' Years below 2500 get 543 added before display. For example, 2024 is shown as 2567. A
        ' year already at 2500 or above is shown unchanged.
        If Year(Date.Now) < 2500 Then
            TxtYears.Text = Year(Date.Now) + 543
        Else
            TxtYears.Text = Year(Date.Now)
        End If
        TxtAccsubcode.Text = ""
        TxtAccsubdes.Text = ""
        TxtAccmaincode.Text = ""
        TxtPart1.Text = ""
        TxtPart2.Text = ""
        TxtBookcode.Text = ""
        TxtProjectcode.Text = ""
        TxtRecvmoney.Value = 0.0
        TxtPaymoney.Value = 0.0
        TxtComments.Text = ""
        LabelBookdes.Text = ""
        LabelProjectdes.Text = ""


        ' Both amount boxes are enabled here first, so when ShowAccsort finds no default account
        ' or an unknown Acctype, both stay usable.
        TxtRecvmoney.Enabled = True
        TxtPaymoney.Enabled = True
        ' The mode must be set before ShowAccsort, because ShowAccsort copies the description into
        ' Part1 only when ChkMode reports "A".
        Me.Text = SetMode(mFormtext, "Add")
        Call ShowAccsort()
        mChkrundoc = "N"

        TxtDocno.Focus()
    End Sub

    ''' <summary>
    ''' Fills the sub-account fields from the Accsubcode row whose Accsort is 'S'. If several rows
    ''' match, only the first one read is used.
    ''' </summary>
    Private Sub ShowAccsort()
        Dim mCmd As New OleDb.OleDbCommand
        Dim mSql As String
        Dim mDr As OleDb.OleDbDataReader

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Accsubcode Where Accsort='S'"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mDr = .ExecuteReader
            End With
            mDr.Read()
            If mDr.HasRows = True Then
                TxtAccsubcode.Text = mDr.Item("Accsubcode")
                TxtAccsubdes.Text = mDr.Item("Accsubdes")
                TxtAccmaincode.Text = mDr.Item("Accmaincode")
                If ChkMode(Me.Text) = "A" Then TxtPart1.Text = mDr.Item("Accsubdes")

                ' Acctype decides which amount box the user may fill. "1" allows only received,
                ' "2" allows only paid, and "3" allows both. Any other value leaves the boxes as
                ' they were. Both amounts are zeroed in every listed case.
                If mDr.Item("Acctype") = "1" Then
                    TxtPaymoney.Enabled = False
                    TxtRecvmoney.Enabled = True
                    TxtPaymoney.Value = 0.0
                    TxtRecvmoney.Value = 0.0
                ElseIf mDr.Item("Acctype") = "2" Then
                    TxtRecvmoney.Enabled = False
                    TxtPaymoney.Enabled = True
                    TxtPaymoney.Value = 0.0
                    TxtRecvmoney.Value = 0.0
                ElseIf mDr.Item("Acctype") = "3" Then
                    TxtRecvmoney.Enabled = True
                    TxtPaymoney.Enabled = True
                    TxtPaymoney.Value = 0.0
                    TxtRecvmoney.Value = 0.0

                End If

            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Forces Add mode before previewing a number, so a later save goes to AddData, which is the
    ''' only path that uses mChkrundoc.
    ''' </summary>
    Private Sub BtnAutorun_Click(sender As Object, e As EventArgs) Handles BtnAutorun.Click
        Me.Text = SetMode(mFormtext, "Add")
        mChkrundoc = "Y"
        Call Rundoc()
    End Sub

    ''' <summary>
    ''' Shows the next document number without reserving it: prefix plus RunDigit of the counter
    ''' plus one, read from the first Docno row. The counter is advanced only inside AddData's
    ''' transaction, so the number shown here can differ from the one saved.
    ''' </summary>
    Private Sub Rundoc()
        Dim mCmd As New OleDb.OleDbCommand
        Dim mDr As OleDb.OleDbDataReader
        Dim mSql As String

        ' When auto-numbering is turned off ("N"), nothing is shown. Any other value of myRunDoc
        ' goes ahead.
        If myRunDoc = "N" Then Return

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Docno"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                mDr = .ExecuteReader
            End With
            mDr.Read()
            If mDr.HasRows = True Then
                TxtDocno.Text = mDr.Item("Summarydocref") & RunDigit(mDr.Item("Summarydocrun") + 1)
            End If
            mDr.Close()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the document-number box with text in it loads that document if it exists. Otherwise
    ''' the form keeps its current contents and mode.
    ''' </summary>
    Private Sub TxtDocno_Leave(sender As Object, e As EventArgs) Handles TxtDocno.Leave
        If TxtDocno.Text.Length > 0 Then Call ShowSummarydata(TxtDocno.Text)
    End Sub

    ''' <summary>
    ''' The seek dialog returns its choice through the shared myFormParameterStrA. An empty value
    ''' makes ShowSummarydata return at once. The same pattern is used by the other seek buttons.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim mOpen As New Frm_seeksummarydata
        mOpen.Location = New Point(159, 101)
        mOpen.ShowDialog(Me)
        Call ShowSummarydata(myFormParameterStrA)
    End Sub

    ''' <summary>
    ''' Loads one Summarydata row into the form and switches to Edit mode. It then fills the book
    ''' and project labels and the amount-box enablement from their own tables. If no row matches,
    ''' the form is left untouched.
    ''' </summary>
    Private Sub ShowSummarydata(ByVal SeekCode As String)
        Dim mCmd As New OleDb.OleDbCommand
        Dim mDr As OleDb.OleDbDataReader
        Dim mSql As String
        Dim mYears As Integer

        Try
            ' The empty check sits inside the Try, so an early return still skips opening the
            ' connection.
            If SeekCode.Length = 0 Then Return
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Summarydata Where Docno=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("?", SeekCode)
                mDr = .ExecuteReader
            End With
            mDr.Read()
            If mDr.HasRows = True Then
                ' Edit mode is set only when the document exists. That makes SaveData call
                ' EditData instead of AddData.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = mDr.Item("Docno")
                mYears = mDr.Item("Years")
                ' Same display rule as ClearText: stored 2024 becomes 2567. A stored value that is
                ' already 2500 or more is shown as is.
                If mYears < 2500 Then mYears = mYears + 543
                TxtYears.Text = mYears
                TxtDays.DateTime = mDr.Item("Days")
                TxtAccsubcode.Text = mDr.Item("Accsubcode")
                TxtAccsubdes.Text = mDr.Item("Accsubdes")
                TxtAccmaincode.Text = mDr.Item("Accmaincode")
                TxtPart1.Text = mDr.Item("Part1")
                TxtPart2.Text = mDr.Item("Part2")
                TxtBookcode.Text = mDr.Item("Bookcode")
                TxtProjectcode.Text = mDr.Item("Projectcode")
                TxtRecvmoney.Value = mDr.Item("Recvmoney")
                TxtPaymoney.Value = mDr.Item("Paymoney")
                TxtComments.Text = mDr.Item("Comments")
                ' The reader must be closed before mCmd runs another query on the same connection.
                ' Each lookup below closes its own reader for the same reason.
                mDr.Close()

                ' A blank book code skips the query and clears the label. A code with no matching
                ' Bookcode row also clears it.
                If Trim(TxtBookcode.Text).Length > 0 Then
                    mSql = "Select * From Bookcode Where Bookcode=?"
                    With mCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", TxtBookcode.Text)
                        mDr = .ExecuteReader
                    End With
                    mDr.Read()
                    If mDr.HasRows = True Then
                        ' The label joins the three description columns with single spaces between
                        ' them.
                        LabelBookdes.Text = mDr.Item("Bookdes1") & " " & mDr.Item("Bookdes2") & " " & mDr.Item("Bookdes3")
                    Else
                        LabelBookdes.Text = ""
                    End If
                    mDr.Close()
                Else
                    LabelBookdes.Text = ""
                End If

                If Trim(TxtProjectcode.Text).Length = 0 Then
                    LabelProjectdes.Text = ""
                Else
                    mSql = "Select * From Projectcode Where Projectcode=? "
                    With mCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", TxtProjectcode.Text)
                        mDr = .ExecuteReader
                    End With
                    mDr.Read()
                    If mDr.HasRows = True Then
                        LabelProjectdes.Text = mDr.Item("Projectdes")
                    Else
                        LabelProjectdes.Text = ""
                    End If
                    mDr.Close()
                End If

                ' Only the enablement of the amount boxes is updated here. Unlike ShowAccsubcode,
                ' the loaded amounts are not zeroed, so the saved values stay visible.
                If Trim(TxtAccsubcode.Text).Length > 0 Then
                    mSql = "Select * From Accsubcode Where Accsubcode=?"
                    With mCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("?", TxtAccsubcode.Text)
                        mDr = .ExecuteReader
                    End With
                    mDr.Read()
                    If mDr.HasRows = True Then
                        If mDr.Item("Acctype") = "1" Then
                            TxtPaymoney.Enabled = False
                            TxtRecvmoney.Enabled = True
                        ElseIf mDr.Item("Acctype") = "2" Then
                            TxtRecvmoney.Enabled = False
                            TxtPaymoney.Enabled = True
                        ElseIf mDr.Item("Acctype") = "3" Then
                            TxtRecvmoney.Enabled = True
                            TxtPaymoney.Enabled = True
                        End If
                    End If
                    mDr.Close()
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripSave_Click(sender As Object, e As EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub

    ''' <summary>
    ''' Chooses between insert and update by the mode in the title: "A" inserts, and any other mode
    ''' updates.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = False And mCanedit = False Then Return

        If ChkMode(Me.Text) = "A" Then
            Call AddData()
        Else
            Call EditData()
        End If
    End Sub

    ''' <summary>
    ''' Checks the required fields, asks for confirmation, and then does everything in one
    ''' transaction: optionally takes the next number, rejects duplicates, inserts the row and
    ''' writes the log. Nothing is committed unless every step succeeds.
    ''' </summary>
    Private Sub AddData()
        Dim myTrans As OleDb.OleDbTransaction
        Dim mCmd As New OleDb.OleDbCommand
        Dim mSql As String
        Dim mDr As OleDb.OleDbDataReader
        Dim mNewRunning As Integer
        Dim mYears As Integer

        If mCanadd = False Then Return

        If Trim$(TxtDocno.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Trim$(TxtAccsubcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Trim$(TxtAccmaincode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Trim$(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดธนาคาร/เงินสดโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        ' At least one amount must be non-zero. A record with both received and paid at 0 is
        ' rejected.
        If TxtRecvmoney.Value = 0.0 And TxtPaymoney.Value = 0.0 Then
            MessageBox.Show("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' Answering No ends the method before any connection is opened.
        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Starts a ReadCommitted transaction. Every command below is attached to it, and the
            ' catch rolls it back if any step fails.
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' A number is consumed only when the system uses auto-numbering and the user clicked
            ' the auto-run button for this record. A number typed by hand leaves the counter
            ' alone.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    mSql = "Select * From Docno"
                    With mCmd
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = myTrans
                        mDr = .ExecuteReader
                    End With
                    mDr.Read()
                    If mDr.HasRows = True Then
                        ' The number is built again inside the transaction, overwriting the
                        ' preview from Rundoc. For example, counter 41 gives the prefix plus
                        ' RunDigit(42), and 42 is written back below.
                        TxtDocno.Text = mDr.Item("Summarydocref") & RunDigit(mDr.Item("Summarydocrun") + 1)
                        mNewRunning = mDr.Item("Summarydocrun")
                        mNewRunning = mNewRunning + 1
                        mDr.Close()

                        ' This update has no Where clause, so it sets Summarydocrun on every Docno
                        ' row.
                        mSql = "Update Docno Set  Summarydocrun=" & mNewRunning & ""
                        With mCmd
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Transaction = myTrans
                            .ExecuteNonQuery()
                        End With
                    End If
                    mDr.Close()
                End If
            End If

            '------------------------------------------------------------------------------

            mSql = "Select * From Summarydata Where Docno=?"
            ' The duplicate check runs after any new number is assigned, so it tests the number
            ' that will actually be inserted.
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtDocno.Text)
                mDr = .ExecuteReader
            End With
            mDr.Read()
            ' On a duplicate, the connection is closed without a commit. The row is not inserted
            ' and the counter update is not committed.
            If mDr.HasRows = True Then
                MessageBox.Show("ข้อมูลซ้ำ โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mDr.Close()
                myConn.Close()
                Return
            End If
            mDr.Close()


            ' Converts the displayed year back for storage by subtracting 543 from values above
            ' 2500. For example, 2567 is stored as 2024, and 2500 is stored unchanged.
            mYears = TxtYears.Text
            If mYears > 2500 Then mYears = mYears - 543

            mSql = "Insert Into Summarydata (Docno,Years,Days,Accsubcode,Accsubdes,Accmaincode,Part1,Part2,"
            mSql = mSql & "Bookcode,Projectcode,Recvmoney,Paymoney,Comments)"
            ' The year, date and both amounts are written into the SQL text. The nine "?"
            ' placeholders are filled by position in the order added below: Docno first, then
            ' Accsubcode through Projectcode, then Comments last.
            mSql = mSql & " Values (?,"
            mSql = mSql & "" & mYears & ","
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "" & TxtRecvmoney.Value & ","
            mSql = mSql & "" & TxtPaymoney.Value & ","
            mSql = mSql & "?)"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtDocno.Text)
                .Parameters.AddWithValue("?", TxtAccsubcode.Text)
                .Parameters.AddWithValue("?", TxtAccsubdes.Text)
                .Parameters.AddWithValue("?", TxtAccmaincode.Text)
                .Parameters.AddWithValue("?", TxtPart1.Text)
                .Parameters.AddWithValue("?", TxtPart2.Text)
                .Parameters.AddWithValue("?", TxtBookcode.Text)
                .Parameters.AddWithValue("?", TxtProjectcode.Text)
                .Parameters.AddWithValue("?", TxtComments.Text)
                .ExecuteNonQuery()
            End With
            ' The log entry is written inside the same transaction, with action "A". If logging
            ' fails, the insert is rolled back as well.
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "A", myConn, myTrans)
            myTrans.Commit()

            ' Whether the form resets after a successful save depends on the global myClearText
            ' setting.
            If myClearText = "Y" Then Call ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTrans.Rollback()
            Catch excRoll As Exception
            End Try
        Finally
            myConn.Close()
        End Try

    End Sub


    ''' <summary>
    ''' Updates the existing row for the current document number inside one transaction. It uses the
    ''' same field checks as AddData, but never takes a new number. It first confirms that the row
    ''' still exists.
    ''' </summary>
    Private Sub EditData()
        Dim myTrans As OleDb.OleDbTransaction
        Dim mCmd As New OleDb.OleDbCommand
        Dim mSql As String
        Dim mDr As OleDb.OleDbDataReader
        Dim mYears As Integer

        If mCanedit = False Then Return

        If Trim$(TxtDocno.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Trim$(TxtAccsubcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Trim$(TxtAccmaincode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If Trim$(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดธนาคาร/เงินสดโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        If TxtRecvmoney.Value = 0.0 And TxtPaymoney.Value = 0.0 Then
            MessageBox.Show("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If MessageBox.Show("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

        Try
            ' Shows the wait cursor while the database work runs. The cursor is not reset in this
            ' method.
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '-------------------------------------------------------
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '-------------------------------------------------------

            '-------------------------------------------------------
            mSql = "Select * From Summarydata  Where Docno=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtDocno.Text)
                mDr = .ExecuteReader
            End With
            ' If the document is gone, the method returns without committing. Finally still resets
            ' the mode and closes the connection.
            mDr.Read()
            If mDr.HasRows = False Then
                mDr.Close()
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการแก้ไข โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return
            End If
            mDr.Close()
            '-------------------------------------------------------

            mYears = TxtYears.Text
            If mYears > 2500 Then mYears = mYears - 543

            '-------------------------------------------------------
            mSql = "Update  Summarydata Set "
            ' The year and date are written as quoted text and the amounts as plain numbers. The
            ' nine "?" placeholders follow below in order, ending with Docno for the Where clause.
            mSql = mSql & "Years='" & mYears & "',"
            mSql = mSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "Accsubcode=?,"
            mSql = mSql & "Accsubdes=?,"
            mSql = mSql & "Accmaincode=?,"
            mSql = mSql & "Part1=?,"
            mSql = mSql & "Part2=?,"
            mSql = mSql & "Bookcode=?,"
            mSql = mSql & "Projectcode=?,"
            mSql = mSql & "Recvmoney=" & TxtRecvmoney.Value & ","
            mSql = mSql & "Paymoney=" & TxtPaymoney.Value & ","
            mSql = mSql & "Comments=? "
            mSql = mSql & " Where Docno=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtAccsubcode.Text)
                .Parameters.AddWithValue("?", TxtAccsubdes.Text)
                .Parameters.AddWithValue("?", TxtAccmaincode.Text)
                .Parameters.AddWithValue("?", TxtPart1.Text)
                .Parameters.AddWithValue("?", TxtPart2.Text)
                .Parameters.AddWithValue("?", TxtBookcode.Text)
                .Parameters.AddWithValue("?", TxtProjectcode.Text)
                .Parameters.AddWithValue("?", TxtComments.Text)
                .Parameters.AddWithValue("?", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Logs the change with action "E" in the same transaction as the update.
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "E", myConn, myTrans)
            myTrans.Commit()

            If myClearText = "Y" Then Call ClearText()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTrans.Rollback()
            Catch excRoll As Exception
            End Try
        Finally
            ' Runs after every outcome, success or failure. The form always returns to Add mode
            ' even if the fields were not cleared, so saving again would attempt an insert.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Leaving the sub-account box with text in it looks up the code and fills its details.
    ''' </summary>
    Private Sub TxtAccsubcode_Leave(sender As Object, e As EventArgs) Handles TxtAccsubcode.Leave
        If TxtAccsubcode.Text.Length > 0 Then Call ShowAccsubcode(TxtAccsubcode.Text)
    End Sub
    Private Sub BtnSeekaccsub_Click(sender As Object, e As EventArgs) Handles BtnSeekaccsub.Click
        Dim mOpen As New Frm_seekaccsubcode
        mOpen.Location = New Point(159, 101)
        mOpen.ShowDialog(Me)
        Call ShowAccsubcode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Fills the sub-account code, description and main code from the matching row. It then sets
    ''' which amount boxes are enabled from Acctype and zeroes both amounts. A code with no match
    ''' leaves the typed text and the other fields unchanged.
    ''' </summary>
    Private Sub ShowAccsubcode(ByVal SeekCode As String)
        Dim mCmd As New OleDb.OleDbCommand
        Dim mDr As OleDb.OleDbDataReader
        Dim mSql As String


        Try
            If SeekCode.Length = 0 Then Return
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Accsubcode Where Accsubcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("?", SeekCode)
                mDr = .ExecuteReader
            End With
            mDr.Read()
            If mDr.HasRows = True Then
                TxtAccsubcode.Text = mDr.Item("Accsubcode")
                TxtAccsubdes.Text = mDr.Item("Accsubdes")
                TxtAccmaincode.Text = mDr.Item("Accmaincode")
                ' Same Acctype rule as ShowAccsort. Changing the account always zeroes any amount
                ' already entered, as long as Acctype is "1", "2" or "3".
                If mDr.Item("Acctype") = "1" Then
                    TxtPaymoney.Enabled = False
                    TxtRecvmoney.Enabled = True
                    TxtPaymoney.Value = 0.0
                    TxtRecvmoney.Value = 0.0
                ElseIf mDr.Item("Acctype") = "2" Then
                    TxtRecvmoney.Enabled = False
                    TxtPaymoney.Enabled = True
                    TxtPaymoney.Value = 0.0
                    TxtRecvmoney.Value = 0.0

                ElseIf mDr.Item("Acctype") = "3" Then
                    TxtRecvmoney.Enabled = True
                    TxtPaymoney.Enabled = True
                    TxtPaymoney.Value = 0.0
                    TxtRecvmoney.Value = 0.0

                End If
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the book box with text in it validates the code.
    ''' </summary>
    Private Sub TxtBookcode_Leave(sender As Object, e As EventArgs) Handles TxtBookcode.Leave
        If TxtBookcode.Text.Length > 0 Then Call ShowBookcode(TxtBookcode.Text)
    End Sub
    Private Sub BtnSeekBook_Click(sender As Object, e As EventArgs) Handles BtnSeekBook.Click
        Dim mOpen As New Frm_seekbookcode
        mOpen.Location = New Point(159, 101)
        mOpen.ShowDialog(Me)
        Call ShowBookcode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Replaces the typed code with the stored code and shows the joined description. A code with
    ''' no match clears both the code and the label, which leaves the field blank, so AddData and
    ''' EditData then reject the save.
    ''' </summary>
    Private Sub ShowBookcode(ByVal SeekCode As String)
        Dim mCmd As New OleDb.OleDbCommand
        Dim mDr As OleDb.OleDbDataReader
        Dim mSql As String

        Try
            If SeekCode.Length = 0 Then Return
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Bookcode Where Bookcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("?", SeekCode)
                mDr = .ExecuteReader
            End With
            mDr.Read()
            If mDr.HasRows = True Then
                TxtBookcode.Text = mDr.Item("Bookcode")
                LabelBookdes.Text = mDr.Item("Bookdes1") & " " & mDr.Item("Bookdes2") & " " & mDr.Item("Bookdes3")
            Else
                TxtBookcode.Text = ""
                LabelBookdes.Text = ""
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the project box with text in it validates the code.
    ''' </summary>
    Private Sub TxtProjectcode_Leave(sender As Object, e As EventArgs) Handles TxtProjectcode.Leave
        If TxtProjectcode.Text.Length > 0 Then Call ShowProjectcode(TxtProjectcode.Text)
    End Sub
    Private Sub BtnSeekProject_Click(sender As Object, e As EventArgs) Handles BtnSeekProject.Click
        Dim mOpen As New Frm_seekprojectcode
        mOpen.Location = New Point(159, 101)
        mOpen.ShowDialog(Me)
        Call ShowProjectcode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Works like ShowBookcode. A match fills the code and description, and a miss clears both. The
    ''' project code is optional when saving, so a cleared value is still accepted.
    ''' </summary>
    Private Sub ShowProjectcode(ByVal SeekCode As String)
        Dim mCmd As New OleDb.OleDbCommand
        Dim mDr As OleDb.OleDbDataReader
        Dim mSql As String

        Try
            If SeekCode.Length = 0 Then Return
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            mSql = "Select * From Projectcode Where Projectcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("?", SeekCode)
                mDr = .ExecuteReader
            End With
            mDr.Read()
            If mDr.HasRows = True Then
                TxtProjectcode.Text = mDr.Item("Projectcode")
                LabelProjectdes.Text = mDr.Item("Projectdes")
            Else
                TxtProjectcode.Text = ""
                LabelProjectdes.Text = ""
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Closes the form with no prompt about unsaved changes.
    ''' </summary>
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripDel_Click(sender As Object, e As EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub

    ''' <summary>
    ''' Deletes by document number inside a transaction and logs the delete, then always clears the
    ''' form, whatever myClearText says. The delete has no existence check: a number with no row
    ''' still runs, is logged with "D", and clears the form.
    ''' </summary>
    Private Sub DeleteData()
        Dim myTrans As OleDb.OleDbTransaction
        Dim mCmd As New OleDb.OleDbCommand
        Dim mSql As String

        If mCandelete = False Then Return

        ' Only an empty box is rejected. A box holding only spaces passes this check, unlike the
        ' trimmed checks in AddData and EditData.
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        If MessageBox.Show("ต้องการลบข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Return

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            '--------------------------------------------------
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '--------------------------------------------------

            '------------------------------------------------------------
            mSql = "Delete From Summarydata "
            mSql = mSql & "Where Docno=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtDocno.Text)
                .ExecuteNonQuery()
            End With
            ' Action "D" is logged in the delete's own transaction, so the log and the delete are
            ' committed or rolled back together.
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "D", myConn, myTrans)
            myTrans.Commit()

            Call ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                myTrans.Rollback()
            Catch excRoll As Exception
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        Call PrintData()
    End Sub

    ''' <summary>
    ''' Prints every Summarydata row for the year in the year box, not only the current document.
    ''' Printing is logged with "P" only after the report has been shown.
    ''' </summary>
    Private Sub PrintData()
        Dim myTrans As OleDb.OleDbTransaction
        Dim mAdapter As OleDb.OleDbDataAdapter
        Dim mDataSet As DataSet
        Dim mSql As String
        Dim mReportName As String
        Dim ReportMain As New Stimulsoft.Report.StiReport
        Dim mYears As Integer

        If mCanprint = False Then Return

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Converts the year the same way as saving. For example, 2567 selects rows with Years
            ' 2024.
            mYears = TxtYears.Text
            If mYears > 2500 Then mYears = mYears - 543

            mSql = "Select * From View_summarydata Where Years=" & mYears & ""
            mSql = mSql & " Order By Docno,Days "
            mAdapter = New OleDb.OleDbDataAdapter(mSql, myConn)
            mDataSet = New DataSet
            mAdapter.Fill(mDataSet, "View_summarydata")

            ' An empty year shows a warning and returns before any report loads, so nothing is
            ' logged.
            If mDataSet.Tables("View_summarydata").Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Return
            Else
                mReportName = myReportPath & "\Rep_summarydata.mrt"
                ReportMain.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
                ReportMain.Load(mReportName)
                ' Compile comes before the two report variables are assigned, which is the order
                ' this report object is set up in.
                ReportMain.Compile()
                ReportMain("Companyname") = myCompanyName
                ReportMain("Printname") = myUserName
                ReportMain.RegData(mDataSet)
                ReportMain.Show()
            End If

            ' The print log gets its own short transaction, because no other write happens in this
            ' method.
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "P", myConn, myTrans)
            myTrans.Commit()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        Call DesignReport()
    End Sub

    ''' <summary>
    ''' Opens the report designer for the same report file, loaded with every Summarydata row and no
    ''' year filter. The opening is logged with action "S".
    ''' </summary>
    Private Sub DesignReport()
        Dim myTrans As OleDb.OleDbTransaction
        Dim mAdapter As OleDb.OleDbDataAdapter
        Dim mDataSet As DataSet
        Dim mSql As String
        Dim mReportName As String
        Dim ReportMain As New Stimulsoft.Report.StiReport

        If mCandesign = False Then Return
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' No empty-result check is made here, so the designer opens even when the view has no
            ' rows.
            mSql = "Select * From View_summarydata "
            mSql = mSql & " Order By Docno,Days "
            mAdapter = New OleDb.OleDbDataAdapter(mSql, myConn)
            mDataSet = New DataSet
            mAdapter.Fill(mDataSet, "View_summarydata")

            mReportName = myReportPath & "\Rep_summarydata.mrt"
            ReportMain.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            ReportMain.Load(mReportName)
            ReportMain.RegData(mDataSet)
            ReportMain.Design()

            ' The log entry is written after the Design call, so it is recorded only if opening
            ' the designer did not raise an error.
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "S", myConn, myTrans)
            myTrans.Commit()

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
End Class
