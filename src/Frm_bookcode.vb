' Maintains the Bookcode table of an OLE DB database from one form with a code box, three
' description boxes, toolbar buttons and function keys. The form title carries the add/edit mode:
' ClearText stamps it Add, ShowBookcode stamps it Edit once a code is found, and SaveData reads it
' back through ChkMode to choose an INSERT or an UPDATE. Flags loaded on Load from the Permission
' table gate the add, edit, delete, print and design paths. Each database method reopens the
' shared myConn from myStrConn, uses its own transaction when writing, and closes the connection
' before returning.
Imports Stimulsoft.Report
Imports System.Data.OleDb

Public Class Frm_bookcode

    ''' <summary>
    ''' The permission flags start True, so a user with no matching Permission row keeps every
    ''' action; CheckPermission overwrites them only when a row exists.
    ''' </summary>
    Dim mCanopen As Boolean = True
    Dim mCanadd As Boolean = True
    Dim mCanedit As Boolean = True
    Dim mCandelete As Boolean = True
    Dim mCanprint As Boolean = True
    Dim mCandesign As Boolean = True
    Dim mFormtext As String = ""

    Private Sub Frm_bookcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnSeek, "ค้นหาข้อมูล")
        ' The plain title is captured before CheckPermission and ClearText run. SetMode always
        ' builds the mode title from this copy, not from the current title.
        mFormtext = Me.Text
        ' CheckPermission may call Me.Close while Load is still running; ClearText still runs
        ' afterwards and sets the Add-mode title.
        CheckPermission()
        ClearText()
    End Sub

    ''' <summary>
    ''' Reads the Permission row for the current user (myUserCode) and this form's Name. It copies
    ''' the six Boolean columns into the flags and disables the matching toolbar buttons.
    ''' </summary>
    Private Sub CheckPermission()
        Dim mCmd As New OleDbCommand
        Dim mFormname As String = Me.Name
        Dim mSql As String
        Dim mRsPermiss As OleDbDataReader
        Try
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
                ' OLE DB binds ? markers by position, so the user code must be added before the
                ' form name.
                .Parameters.AddWithValue("?", myUserCode)
                .Parameters.AddWithValue("?", mFormname)
                mRsPermiss = .ExecuteReader()
            End With

            ' Read moves to the first row, so when several rows match only the first one sets the
            ' flags.
            mRsPermiss.Read()
            If mRsPermiss.HasRows Then
                mCanopen = mRsPermiss.Item("Canopen")
                mCanadd = mRsPermiss.Item("Canadd")
                mCanedit = mRsPermiss.Item("Canedit")
                mCandelete = mRsPermiss.Item("Candelete")
                mCanprint = mRsPermiss.Item("Canprint")
                mCandesign = mRsPermiss.Item("Candesign")

                ' Save stays enabled if either add or edit is allowed, because SaveData decides
                ' later which one runs.
                If Not mCanadd And Not mCanedit Then ToolStripSave.Enabled = False
                If Not mCandelete Then ToolStripDel.Enabled = False
                If Not mCanprint Then ToolStripPrint.Enabled = False
                If Not mCandesign Then ToolStripDesign.Enabled = False
                ' A row with Canopen = False closes the form even while Load is still running.
                If Not mCanopen Then Me.Close()
            End If
            myConn.Close()
        Catch ex As Exception
            ' Any failure here, such as a missing column, closes the form rather than leaving it
            ' open with the default all-True flags.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try
    End Sub

    Private Sub Frm_bookcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        ' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab (the
        ' + prefix in SendKeys), so the boxes can be walked from the keyboard.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        Else
            ' The function keys mirror the toolbar: F2 save, F3 delete, F4 clear, F5 print, F6
            ' design, F9 close. A disabled button does not block its key, so each called method
            ' repeats its own permission check.
            If e.KeyCode = Keys.F2 Then SaveData()
            If e.KeyCode = Keys.F3 Then DeleteData()
            If e.KeyCode = Keys.F4 Then ClearText()
            If e.KeyCode = Keys.F5 Then PrintData()
            If e.KeyCode = Keys.F6 Then DesignReport()
            If e.KeyCode = Keys.F9 Then Me.Close()
            ' F12 replaces the title with SwitchMode's result; because the title carries the mode,
            ' this changes which path SaveData takes.
            If e.KeyCode = Keys.F12 Then Me.Text = SwitchMode(Me.Text)
        End If
    End Sub

    Private Sub Frm_bookcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marking Enter as handled keeps the character from reaching the focused control after
        ' KeyDown has already turned it into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form to add mode: empties all four boxes, rebuilds the title from mFormtext with
    ''' Add, and puts focus back in the code box. It runs on F4 and Clear, after a successful
    ''' delete, and after saves when myClearText is "Y".
    ''' </summary>
    Private Sub ClearText()
        TxtBookcode.Text = ""
        TxtBookdes1.Text = ""
        TxtBookdes2.Text = ""
        TxtBookdes3.Text = ""
        Me.Text = SetMode(mFormtext, "Add")
        TxtBookcode.Focus()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub

    Private Sub SaveData()
        ' Returns silently when neither add nor edit is allowed. The chosen method repeats its
        ' narrower check, so for a user with edit only, a save in add mode does nothing.
        If Not mCanadd And Not mCanedit Then Exit Sub
        ' ChkMode reads the mode back from the title; "A" sends the record to AddData and any
        ' other result to EditData.
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub

    Private Sub AddData()
        Dim mTrans As OleDbTransaction

        If Not mCanadd Then Exit Sub

        Dim mCmd As New OleDbCommand
        Dim mSql As String

        If Not mCanadd Then Exit Sub

        Dim mRsCheck As OleDbDataReader

        ' An empty code is refused before any connection is opened; empty descriptions are allowed
        ' and stored as empty strings.
        If TxtBookcode.Text.Length() = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            ' The existence check and the insert share one ReadCommitted transaction on the same
            ' connection.
            mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * From Bookcode Where Bookcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = mTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", Me.TxtBookcode.Text)
                mRsCheck = .ExecuteReader()
            End With
            ' Example: saving code B01 when a B01 row already exists shows the duplicate warning
            ' and exits. The transaction is never committed, and closing the connection rolls it
            ' back.
            mRsCheck.Read()
            If mRsCheck.HasRows Then
                MessageBox.Show("ข้อมูลซ้ำ โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mRsCheck.Close()
                myConn.Close()
                Exit Sub
            Else
                mRsCheck.Close()
            End If

            ' The four positional ? markers are filled in the listed column order: code first,
            ' then the three descriptions.
            mSql = "Insert Into Bookcode (Bookcode,Bookdes1,Bookdes2,Bookdes3)"
            mSql = mSql & " Values (?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?)"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = mTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtBookcode.Text)
                .Parameters.AddWithValue("?", TxtBookdes1.Text)
                .Parameters.AddWithValue("?", TxtBookdes2.Text)
                .Parameters.AddWithValue("?", TxtBookdes3.Text)
                .ExecuteNonQuery()
            End With
            mTrans.Commit()

            ' Fields are cleared after a save only when the global myClearText is "Y"; otherwise
            ' the entered values and the Add title remain.
            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                ' The rollback has its own Try, so a failure there cannot replace the first error,
                ' which has already been shown.
                mTrans.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub EditData()
        Dim mTrans As OleDbTransaction

        If Not mCanedit Then Exit Sub

        Dim mCmd As New OleDbCommand
        Dim mSql As String

        If Not mCanedit Then Exit Sub

        Dim mRsCheck As OleDbDataReader

        If TxtBookcode.Text.Length() = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            mSql = "Select * From Bookcode Where Bookcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = mTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", Me.TxtBookcode.Text)
                mRsCheck = .ExecuteReader()
            End With
            mRsCheck.Read()

            ' The record must already exist; a missing code is refused here rather than falling
            ' back to an insert.
            If Not mRsCheck.HasRows Then
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการแก้ไข โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mRsCheck.Close()
                myConn.Close()
                Exit Sub
            Else
                mRsCheck.Close()
            End If

            ' Bookcode sits in the WHERE clause after the three SET values, so it is the fourth
            ' parameter added, not the first.
            mSql = "Update Bookcode Set "
            mSql = mSql & "Bookdes1=?,"
            mSql = mSql & "Bookdes2=?,"
            mSql = mSql & "Bookdes3=? "
            mSql = mSql & "Where Bookcode=?"

            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = mTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("?", TxtBookdes1.Text)
                .Parameters.AddWithValue("?", TxtBookdes2.Text)
                .Parameters.AddWithValue("?", TxtBookdes3.Text)
                .Parameters.AddWithValue("?", TxtBookcode.Text)
                .ExecuteNonQuery()
            End With
            mTrans.Commit()

            If myClearText = "Y" Then ClearText()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                mTrans.Rollback()
            Catch
            End Try
        Finally
            ' The title returns to Add mode after success, failure or a missing record. When
            ' myClearText is not "Y" the fields stay filled, so a second F2 on them goes to
            ' AddData and meets its duplicate check.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    Private Sub TxtBookcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBookcode.Leave
        ' Leaving a non-empty code box looks the code up. A match switches to Edit mode and fills
        ' the descriptions; no match leaves the typed code and the current mode as they are.
        If TxtBookcode.Text.Length > 0 Then ShowBookcode(TxtBookcode.Text)
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim mFrm As New Frm_seekbookcode
        mFrm.Location = New Point(159, 101)
        ' ShowDialog blocks until the lookup form closes; the code is then read from the global
        ' myFormParameterStrA, and an empty value makes ShowBookcode return without touching the
        ' database.
        mFrm.ShowDialog(Me)
        ShowBookcode(myFormParameterStrA)
    End Sub

    Private Sub ShowBookcode(ByVal SeekCode As String)
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim mRs As OleDbDataReader

        Try
            ' This check sits inside the Try but before the connection is opened, so an empty code
            ' neither opens myConn nor changes the form.
            If SeekCode.Length = 0 Then Exit Sub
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
                .Parameters.AddWithValue("?", SeekCode)
                mRs = .ExecuteReader()
            End With

            mRs.Read()
            If mRs.HasRows Then
                ' The title switches to Edit before the boxes are filled, and the code box is
                ' rewritten with the stored value.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtBookcode.Text = mRs.Item("Bookcode")
                TxtBookdes1.Text = mRs.Item("Bookdes1")
                TxtBookdes2.Text = mRs.Item("Bookdes2")
                TxtBookdes3.Text = mRs.Item("Bookdes3")
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub

    Private Sub DeleteData()
        Dim mTrans As OleDbTransaction

        If Not mCandelete Then Exit Sub

        Dim mCmd As New OleDbCommand
        Dim mSql As String

        If Not mCandelete Then Exit Sub
        If TxtBookcode.Text.Length() = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("ต้องการลบข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' Only the Bookcode key selects the row and no existence check runs first, so deleting
            ' a code that is not in the table still commits and clears the form.
            mSql = "Delete From Bookcode "
            mSql = mSql & "Where Bookcode=?"

            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = mTrans
                .Parameters.AddWithValue("?", Me.TxtBookcode.Text)
                .ExecuteNonQuery()
            End With
            mTrans.Commit()
            ' ClearText runs only after a successful commit, so a failed delete leaves the fields
            ' in place for another try.
            ClearText()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                mTrans.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub

    Private Sub PrintData()
        If Not mCanprint Then Exit Sub
        Dim mDta As OleDbDataAdapter
        Dim mDs As DataSet
        Dim mSql As String
        Dim mRpt As New StiReport

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The whole table, ordered by code, is loaded into a DataSet table named Bookcode,
            ' which RegData then hands to the report.
            mSql = "Select * From Bookcode Order By Bookcode"
            mDta = New OleDbDataAdapter(mSql, myConn)
            mDs = New DataSet
            mDta.Fill(mDs, "Bookcode")

            ' An empty table stops with a warning before the report file is read or compiled.
            If mDs.Tables("Bookcode").Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If

            Dim RepFile As String = myReportPath & "\Rep_bookcode.mrt"

            mRpt.ScriptLanguage = StiReportLanguageType.VB
            mRpt.Load(RepFile)
            ' The report is compiled before Companyname and Printname are set through its indexer,
            ' then given the data and shown as a preview.
            mRpt.Compile()
            mRpt("Companyname") = myCompanyName
            mRpt("Printname") = myUserName
            mRpt.RegData(mDs)
            mRpt.Show()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            ' The wait cursor set at the start is reset here on every path, including the
            ' empty-table exit.
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        DesignReport()
    End Sub

    Private Sub DesignReport()
        If Not mCandesign Then Exit Sub
        Dim mDta As OleDbDataAdapter
        Dim mDs As DataSet
        Dim mSql As String
        Dim mRpt As New StiReport

        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' Unlike PrintData, an empty table is not rejected and the report is not compiled; the
            ' designer opens Rep_bookcode.mrt with the current rows registered.
            mSql = "Select * From Bookcode Order By Bookcode"
            mDta = New OleDbDataAdapter(mSql, myConn)
            mDs = New DataSet
            mDta.Fill(mDs, "Bookcode")

            Dim RepFile As String = myReportPath & "\Rep_bookcode.mrt"

            mRpt.ScriptLanguage = StiReportLanguageType.VB
            mRpt.Load(RepFile)
            mRpt.RegData(mDs)
            mRpt.Design()

            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub
End Class
