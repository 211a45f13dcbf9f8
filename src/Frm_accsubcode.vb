' Maintains the Accsubcode table one record at a time. The user types or looks up a sub-account
' code, and the form loads that record and switches its title into Edit mode; Save then updates
' it, and otherwise Save inserts a new row. Every database method resets and reopens the shared
' myConn with myStrConn and closes it when done, so no method depends on the connection state
' another method left behind. Permission flags are read once at load and gate each action, and the
' form title carries the add/edit mode that SaveData reads back through ChkMode.
Imports System.Data.OleDb
Public Class Frm_accsubcode

    ''' <summary>
    ''' Every permission starts as granted until CheckPermission finds a row for the current user.
    ''' </summary>
    Dim mCanopen As Boolean = True
    Dim mCanadd As Boolean = True
    Dim mCanedit As Boolean = True
    Dim mCandelete As Boolean = True
    Dim mCanprint As Boolean = True
    Dim mCandesign As Boolean = True
    ''' <summary>
    ''' Captured in Load before any mode is applied. ClearText and EditData pass it to SetMode, so
    ''' the mode title is always rebuilt from this base text rather than from a title that already
    ''' carries a mode.
    ''' </summary>
    Dim mFormtext As String = ""

    Private Sub Frm_accsubcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnSeekaccsub, "ค้นหาข้อมูล")
        ' Order matters here. mFormtext must be set before ClearText builds the title from it, and
        ' CheckPermission runs first so that toolbar buttons are disabled before the user can act.
        mFormtext = Text
        CheckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Looks up the Permission row for the current user code and this form's Name. If a row
    ''' matches, its values override the six flags and disable the matching toolbar buttons. With no
    ''' row, every flag stays True and nothing is disabled. Any error shows a message and closes the
    ''' form.
    ''' </summary>
    Private Sub CheckPermission()
        Dim mCmd As New OleDbCommand
        Dim mFormName As String
        Dim mSql As String
        Dim myReadp As OleDbDataReader
        mFormName = Me.Name()
        Try
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '
            mSql = "Select * From Permission Where Personcode=? "
            mSql = mSql & "And Formname=?"
            ' OLE DB binds ? markers by position, not by name, so the two parameters below must be
            ' added in this order: user code first, then form name.
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' Concatenating an empty string turns a Nothing user code into an empty string, so
                ' the parameter value is always a string.
                .Parameters.AddWithValue("@Personcode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", mFormName & "")
                myReadp = .ExecuteReader
            End With
            ' Only the first row is read. HasRows reports whether the query matched anything at
            ' all.
            myReadp.Read()
            If (myReadp.HasRows) Then
                mCanopen = myReadp("Canopen")
                mCanadd = myReadp("Canadd")
                mCanedit = myReadp("Canedit")
                mCandelete = myReadp("Candelete")
                mCanprint = myReadp("Canprint")
                mCandesign = myReadp("Candesign")
                ' Save serves both insert and update, so its button is disabled only when both
                ' rights are missing. A user with one of the two rights keeps the button, and
                ' AddData or EditData then checks its own flag.
                If mCanadd = False And mCanedit = False Then
                    ToolStripSave.Enabled = False
                End If
                If mCandelete = False Then
                    ToolStripDel.Enabled = False
                End If
                If mCanprint = False Then
                    ToolStripPrint.Enabled = False
                End If
                If mCandesign = False Then
                    ToolStripDesign.Enabled = False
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

    ''' <summary>
    ''' The function keys mirror the toolbar: F2 saves, F3 deletes, F4 clears, F5 prints, F6
    ''' designs, F9 closes, and F12 toggles the title mode through SwitchMode. Enter and Down send
    ''' Tab to move focus forward. Up sends "+{Tab}", which SendKeys reads as Shift+Tab, to move
    ''' focus back.
    ''' </summary>
    Private Sub Frm_accsubcode_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            PrintData()
        ElseIf e.KeyCode = Keys.F6 Then
            DesignReport()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' Toggling the mode by hand changes which path SaveData takes, because ChkMode reads
            ' the mode back from Me.Text.
            Me.Text = SwitchMode(Me.Text)
        End If
    End Sub

    Private Sub Frm_accsubcode_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marks the Enter character as handled so it is not processed further after KeyDown has
        ' already turned Enter into a Tab.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Resets the form to a blank add state. Both combos return to their first item, the title is
    ''' rebuilt in Add mode, and focus goes to the main-account code box.
    ''' </summary>
    Private Sub ClearText()
        TxtAccsubcode.Text = ""
        TxtAccsubdes.Text = ""
        TxtAccmaincode.Text = ""
        TxtAccmaindes.Text = ""
        ' Setting SelectedIndex to 0 requires each combo to hold at least one item.
        ComboAcctype.SelectedIndex = 0
        ComboAccsort.SelectedIndex = 0
        Me.Text = SetMode(mFormtext, "Add")
        TxtAccmaincode.Focus()
    End Sub

    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Dispatches on the mode stored in the title. "A" from ChkMode means insert; any other value
    ''' means update. The early exit matches the Save button being disabled when neither right is
    ''' granted.
    ''' </summary>
    Private Sub SaveData()
        If Me.mCanadd = False And Me.mCanedit = False Then Exit Sub
        If ChkMode(Me.Text) = "A" Then
            AddData()
        Else
            EditData()
        End If
    End Sub
    ''' <summary>
    ''' Validates that both codes are filled in and asks for confirmation. Then, inside one
    ''' ReadCommitted transaction, it checks that the sub-account code is not already present before
    ''' inserting it. A duplicate code shows a message and returns without inserting.
    ''' </summary>
    Private Sub AddData()
        Dim myTrans As OleDbTransaction
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim myRead As OleDbDataReader
        If Me.mCanadd = False Then Exit Sub
        If Me.mCanadd = False Then Exit Sub
        If TxtAccsubcode.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If TxtAccmaincode.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------------
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '
            mSql = "Select * From Accsubcode Where Accsubcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                ' The same command object is reused for the insert below, which is why its
                ' parameter list is cleared there.
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                myRead = .ExecuteReader
            End With
            ' A matching row means the code already exists. Either way, the reader is closed
            ' before the same command runs the insert.
            myRead.Read()
            If (myRead.HasRows) Then
                MessageBox.Show("ข้อมูลซ้ำ โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myRead.Close()
                myConn.Close()
                Exit Sub
            End If
            myRead.Close()
            '-----------------------------------------
            mSql = "Insert Into Accsubcode (Accsubcode,Accsubdes,Accmaincode,Accmaindes,Acctype,Accsort)"
            ' The six ? markers bind in the order the parameters are added below, which matches
            ' the column list.
            mSql = mSql & " Values (?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?)"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                ' Without Clear, the lookup's Accsubcode parameter would stay first and shift
                ' every value one position, giving seven parameters for six markers.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Accmaindes", TxtAccmaindes.Text)
                ' Only the first character of each combo's text is stored. For example, an item
                ' whose text begins with "2" saves Acctype as "2".
                .Parameters.AddWithValue("@Acctype", Mid(ComboAcctype.Text, 1, 1))
                .Parameters.AddWithValue("@Accsort", Mid(ComboAccsort.Text, 1, 1))
                .ExecuteNonQuery()
            End With
            myTrans.Commit()
            ' myClearText decides whether the form resets after a successful save. Any value other
            ' than "Y" keeps the entered data on screen.
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                ' Rollback runs in its own Try, so a failure during rollback does not raise a
                ' second error after the message has already been shown.
                myTrans.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Follows the same flow as AddData, except that the lookup must find the existing row before
    ''' the update runs. A missing code shows a message and updates nothing.
    ''' </summary>
    Private Sub EditData()
        Dim myTrans As OleDbTransaction
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim myRead As OleDbDataReader
        If Me.mCanedit = False Then Exit Sub
        If Me.mCanedit = False Then Exit Sub
        If TxtAccsubcode.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If TxtAccmaincode.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------------
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '
            mSql = "Select * From Accsubcode Where Accsubcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                myRead = .ExecuteReader
            End With
            myRead.Read()
            If (Not myRead.HasRows) Then
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการแก้ไข โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myRead.Close()
                myConn.Close()
                Exit Sub
            End If
            myRead.Close()
            '-----------------------------------------
            mSql = "Update Accsubcode Set "
            ' The key column is never updated. It only selects the row, so a changed sub-account
            ' code is treated as a different record.
            mSql = mSql & "Accsubdes=?,"
            mSql = mSql & "Accmaincode=?,"
            mSql = mSql & "Accmaindes=?,"
            mSql = mSql & "Acctype=?,"
            mSql = mSql & "Accsort=? "
            mSql = mSql & "Where Accsubcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.Clear()
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Accmaindes", TxtAccmaindes.Text)
                .Parameters.AddWithValue("@Acctype", Mid(ComboAcctype.Text, 1, 1))
                .Parameters.AddWithValue("@Accsort", Mid(ComboAccsort.Text, 1, 1))
                ' This parameter is added last because it binds to the final ? in the Where
                ' clause. Adding it first would shift every value by one: the code would be
                ' written into Accsubdes, and the Where clause would match on the Accsort value.
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .ExecuteNonQuery()
            End With
            myTrans.Commit()
            If myClearText = "Y" Then ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTrans.Rollback()
            Catch
            End Try
        Finally
            ' Runs on every outcome once the Try is entered, including the not-found exit. The
            ' title therefore returns to Add mode even when myClearText keeps the fields filled,
            ' and saving the same data again then goes to AddData, whose duplicate check stops it.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Leaving the code box with text in it loads that record, which switches the form to Edit mode
    ''' if the record exists.
    ''' </summary>
    Private Sub TxtAccsubcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAccsubcode.Leave
        If Me.TxtAccsubcode.Text.Length > 0 Then ShowAccsubcode(Me.TxtAccsubcode.Text)
    End Sub
    ''' <summary>
    ''' Opens the lookup dialog modally, then loads whatever code is in myFormParameterStrA. An
    ''' empty value makes ShowAccsubcode return without querying.
    ''' </summary>
    Private Sub BtnSeekaccsub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekaccsub.Click
        Dim myForm As New Frm_seekaccsubcode
        myForm.Location = New Point(159, 101)
        myForm.ShowDialog(Me)
        ShowAccsubcode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Loads one sub-account by code into the fields and sets the title to Edit mode. When no row
    ''' matches, the fields and the mode are left as they were, so typing a new code keeps Add mode.
    ''' </summary>
    Private Sub ShowAccsubcode(ByVal SeekCode As String)
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim myRead As OleDbDataReader
        Try
            ' Returning here inside the Try happens before the connection is opened, so no
            ' database work is done for an empty code.
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '
            mSql = "Select * From Accsubcode Where Accsubcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Accsubcode", SeekCode)
                myRead = .ExecuteReader
            End With
            myRead.Read()
            If myRead.HasRows Then
                Me.Text = SetMode(mFormtext, "Edit")
                Me.TxtAccsubcode.Text = myRead("Accsubcode")
                Me.TxtAccsubdes.Text = myRead("Accsubdes")
                Me.TxtAccmaincode.Text = myRead("Accmaincode")
                Me.TxtAccmaindes.Text = myRead("Accmaindes")
                ' The stored Acctype is the first character of the combo item text, so the index
                ' is that digit minus one: a stored "3" selects index 2. This round trip holds
                ' while item i begins with the digit i+1. A non-numeric value makes CInt throw,
                ' and the error is reported by the Catch.
                Me.ComboAcctype.SelectedIndex = CInt(myRead("Acctype")) - 1
                ' Accsort is restored by assigning its stored character to Text, not by setting an
                ' index.
                Me.ComboAccsort.Text = myRead("Accsort")
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Uses the same lookup pattern for the main account. It fills only the main code and
    ''' description and leaves the form mode unchanged.
    ''' </summary>
    Private Sub TxtAccmaincode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAccmaincode.Leave
        If Me.TxtAccmaincode.Text.Length > 0 Then ShowAccmaincode(Me.TxtAccmaincode.Text)
    End Sub
    Private Sub BtnSeekaccmain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekaccmain.Click
        Dim myForm As New Frm_seekaccmaincode
        myForm.Location = New Point(159, 101)
        myForm.ShowDialog(Me)
        ShowAccmaincode(myFormParameterStrA)
    End Sub
    Private Sub ShowAccmaincode(ByVal SeekCode As String)
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim myRead As OleDbDataReader
        Try
            If SeekCode.Length = 0 Then Exit Sub
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '
            mSql = "Select * From Accmaincode Where Accmaincode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Accmaincode", SeekCode)
                myRead = .ExecuteReader
            End With
            myRead.Read()
            If myRead.HasRows Then
                Me.TxtAccmaincode.Text = myRead("Accmaincode")
                Me.TxtAccmaindes.Text = myRead("Accmaindes")
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Deletes the row matching the typed code inside a transaction after confirmation. No
    ''' existence check is made, so a code with no row deletes nothing and the form is still
    ''' cleared.
    ''' </summary>
    Private Sub DeleteData()
        Dim myTrans As OleDbTransaction
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        If Me.mCandelete = False Then Exit Sub
        If Me.mCandelete = False Then Exit Sub
        If TxtAccsubcode.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If MessageBox.Show("ต้องการลบข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            '--------------------------
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '
            mSql = "Delete From Accsubcode "
            mSql = mSql & "Where Accsubcode=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = myTrans
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .ExecuteNonQuery()
            End With
            myTrans.Commit()
            ' Unlike saving, a delete always resets the form, whatever myClearText holds.
            ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Try
                myTrans.Rollback()
            Catch
            End Try
        Finally
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub
    ''' <summary>
    ''' Loads all sub-accounts, ordered by main code and then sub code, into a DataSet table named
    ''' Accsubcode. It registers that table with the report file and shows a preview with the
    ''' company and user names set as report values.
    ''' </summary>
    Private Sub PrintData()
        Dim mCmd As OleDbDataAdapter
        Dim mDs As DataSet
        Dim myReportname As String
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim mSql As String
        If Me.mCanprint = False Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Accsubcode Order By Accmaincode,Accsubcode"
            mCmd = New OleDbDataAdapter(mSql, myConn)
            mDs = New DataSet
            mCmd.Fill(mDs, "Accsubcode")
            ' An empty table stops here with a message, so no report is opened.
            If mDs.Tables("Accsubcode").Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                myConn.Close()
                Exit Sub
            End If
            myReportname = myReportPath & "\Rep_accsubcode.mrt"
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(myReportname)
            ' Compile runs before Companyname and Printname are assigned through the report's
            ' indexer.
            myReport.Compile()
            myReport("Companyname") = myCompanyName
            myReport("Printname") = myUserName
            myReport.RegData(mDs)
            myReport.Show()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        DesignReport()
    End Sub
    ''' <summary>
    ''' Opens the same report file in the designer with the data registered, so the fields are
    ''' available while the layout is edited. Unlike PrintData, it orders by sub code only, skips
    ''' the empty-data check, and neither compiles the report nor sets Companyname and Printname.
    ''' </summary>
    Private Sub DesignReport()
        Dim mCmd As OleDbDataAdapter
        Dim mDs As DataSet
        Dim myReportname As String
        Dim myReport As New Stimulsoft.Report.StiReport
        Dim mSql As String
        If Me.mCandesign = False Then Exit Sub
        Try
            Cursor.Current = Cursors.WaitCursor
            With myConn
                If (.State = ConnectionState.Open) Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            mSql = "Select * From Accsubcode Order By Accsubcode"
            mCmd = New OleDbDataAdapter(mSql, myConn)
            mDs = New DataSet
            mCmd.Fill(mDs, "Accsubcode")
            myReportname = myReportPath & "\Rep_accsubcode.mrt"
            myReport.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            myReport.Load(myReportname)
            myReport.RegData(mDs)
            myReport.Design()
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try
    End Sub

End Class
