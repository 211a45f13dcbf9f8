' Maintains the Projectcode table, which holds a code and its description, through one Windows
' form that can load a code, add, edit or delete it, and print or design a Stimulsoft report of
' all rows. Each database action resets the shared connection myConn from myStrConn, runs
' parameterised OleDb commands, and closes it again. Add, edit and delete also wrap their commands
' in a ReadCommitted transaction. Whether a save inserts or updates depends on a mode carried in
' the form's title: SetMode writes it from the title saved at load, and ChkMode reads it back.
' Permission flags read once at load disable toolbar buttons and are checked again inside each
' action method, so the keyboard shortcuts obey the same rights as the buttons.
Imports System.Data.OleDb
Imports Stimulsoft.Report
Public Class Frm_projectcode
    ''' <summary>
    ''' Rights default to True, so if the Permission table has no row for this user and form, every
    ''' action stays allowed.
    ''' </summary>
    Private mCanopen As Boolean = True
    Private mCanadd As Boolean = True
    Private mCanedit As Boolean = True
    Private mCandelete As Boolean = True
    Private mCanprint As Boolean = True
    Private mCandesign As Boolean = True
    ''' <summary>
    ''' Holds the title as designed, captured at load. ClearText, ShowProjectcode and EditData pass
    ''' this to SetMode instead of the current Text.
    ''' </summary>
    Private mFormtext As String = ""
    ''' <summary>
    ''' mFormtext must be captured before CheckPermission and ClearText run, because ClearText
    ''' rewrites Text through SetMode.
    ''' </summary>
    Private Sub Frm_projectcode_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ToolTip.SetToolTip(BtnSeek, "ค้นหาข้อมูล")
        mFormtext = Text
        CheckPermission()
        ClearText()
    End Sub
    ''' <summary>
    ''' Looks up this user's rights for this form, keyed by myUserCode and the form's Name, so
    ''' renaming the form changes which Permission row applies.
    ''' </summary>
    Private Sub CheckPermission()
        Dim mCmd As New OleDbCommand
        Dim mFormName As String
        Dim mReadData As OleDbDataReader
        Dim mSql As String
        mFormName = Me.Name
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
                .Parameters.Clear()
                .Parameters.AddWithValue("@Personcode", myUserCode)
                .Parameters.AddWithValue("@Formname", mFormName)
                mReadData = .ExecuteReader
            End With

            ' Read is called before HasRows is tested. When no row matches, the flags keep their
            ' True defaults and no button is disabled.
            mReadData.Read()
            If mReadData.HasRows Then
                mCanopen = mReadData("Canopen")
                mCanadd = mReadData("Canadd")
                mCanedit = mReadData("Canedit")
                mCandelete = mReadData("Candelete")
                mCanprint = mReadData("Canprint")
                mCandesign = mReadData("Candesign")
                ' Save stays enabled if either add or edit is allowed, because SaveData chooses
                ' between them later from the mode.
                If mCanadd = False And mCanedit = False Then ToolStripSave.Enabled = False
                If mCandelete = False Then ToolStripDel.Enabled = False
                If mCanprint = False Then ToolStripPrint.Enabled = False
                If mCandesign = False Then ToolStripDesign.Enabled = False
                ' Me.Close does not end this method, so the rest of Load, including ClearText,
                ' still runs.
                If mCanopen = False Then Me.Close()
            End If

            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
            Me.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward and Up moves it back by sending Tab or Shift+Tab. The
    ''' function keys call the same methods as the toolbar, so the permission checks inside those
    ''' methods still apply.
    ''' </summary>
    Private Sub Frm_projectcode_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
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
            ' F12 passes the current title through SwitchMode, letting the user change mode by
            ' hand. SaveData then follows whatever mode the title shows.
            Text = SwitchMode(Text)
        End If
    End Sub 'Key Down
    ''' <summary>
    ''' KeyDown has already turned Enter into a Tab, and marking the Enter character handled here
    ''' stops it from also reaching the focused control.
    ''' </summary>
    Private Sub Frm_projectcode_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(sender As Object, e As EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    ''' <summary>
    ''' Empties both fields and puts the form into Add mode, so the next save inserts. Focus returns
    ''' to the code box.
    ''' </summary>
    Private Sub ClearText()
        TxtProjectcode.Text = ""
        TxtProjectdes.Text = ""
        Text = SetMode(mFormtext, "Add")
        TxtProjectcode.Focus()
    End Sub

    Private Sub ToolStripSave_Click(sender As Object, e As EventArgs) Handles ToolStripSave.Click
        SaveData()
    End Sub
    ''' <summary>
    ''' Routes a save by the mode held in the title: A means insert, and any other value means
    ''' update.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = False And mCanedit = False Then Exit Sub
        If ChkMode(Text) = "A" Then
            AddData()
        Else 'Edit data
            EditData()
        End If

    End Sub
    ''' <summary>
    ''' Inserts a new code after the user confirms. Empty codes and codes already in the table are
    ''' refused with a message.
    ''' </summary>
    Private Sub AddData()
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim mReadData As OleDbDataReader
        Dim mTrans As OleDbTransaction
        If mCanadd = False Then Exit Sub
        With mCmd
            If mCanadd = False Then
                Exit Sub
            End If
            If TxtProjectcode.Text.Length = 0 Then
                MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                ' The duplicate check and the insert run on one command object in one transaction.
                ' Its Parameters are cleared before each use because OleDb placeholders are
                ' positional.
                mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                mSql = "Select * From Projectcode Where Projectcode=?"
                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = mTrans
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                    mReadData = .ExecuteReader
                End With

                mReadData.Read()
                ' A returned row means the code is already taken. Exit Sub inside Try still runs
                ' the Finally block below.
                If mReadData.HasRows Then
                    MessageBox.Show("ข้อมูลซ้ำ โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mReadData.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mReadData.Close()
                mSql = "Insert Into Projectcode (Projectcode,Projectdes)"
                mSql = mSql & " Values (?,"
                mSql = mSql & "?)"

                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = mTrans
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                    .Parameters.AddWithValue("@Projectdes", TxtProjectdes.Text)
                    .ExecuteNonQuery()
                End With
                mTrans.Commit()
                ' When myClearText is Y the form resets to Add mode. Otherwise both fields keep
                ' what was just saved.
                If myClearText = "Y" Then ClearText()
            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                ' mTrans is still Nothing if Open or BeginTransaction failed, so Rollback would
                ' throw. The inner Try swallows that, so only the first error is shown.
                Try
                    mTrans.Rollback()
                Catch
                End Try
            Finally
                myConn.Close()
            End Try

        End With
    End Sub
    ''' <summary>
    ''' Updates the description of an existing code. The code itself is only used in the Where
    ''' clause, so it cannot be changed here.
    ''' </summary>
    Private Sub EditData()
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim mReadData As OleDbDataReader
        Dim mTrans As OleDbTransaction

        If mCanedit = False Then Exit Sub
        With mCmd
            If mCanedit = False Then
                Exit Sub
            End If
            If TxtProjectcode.Text.Length = 0 Then
                MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MessageBox.Show("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                mSql = "Select * From Projectcode Where Projectcode=?"
                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = mTrans
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                    mReadData = .ExecuteReader
                End With

                mReadData.Read()
                ' A code in Edit mode that is not in the table is reported, and nothing is
                ' written.
                If mReadData.HasRows = False Then
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการแก้ไข โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    mReadData.Close()
                    myConn.Close()
                    Exit Sub
                End If
                mReadData.Close()
                mSql = "Update Projectcode Set "
                mSql = mSql & "Projectdes=? "
                mSql = mSql & "Where Projectcode=?"

                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = mTrans
                    .Parameters.Clear()
                    ' OleDb binds ? placeholders by position, not by name, so Projectdes must be
                    ' added before Projectcode to match the Set and Where order.
                    .Parameters.AddWithValue("@Projectdes", TxtProjectdes.Text)
                    .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                    .ExecuteNonQuery()
                End With

                mTrans.Commit()
                If myClearText = "Y" Then ClearText()
            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    mTrans.Rollback()
                Catch
                End Try
            Finally
                ' The title goes back to Add mode even when the fields are kept. For example,
                ' after editing P01 with myClearText not Y, the box still shows P01, and a second
                ' F2 goes to AddData and reports P01 as a duplicate.
                Text = SetMode(mFormtext, "Add")
                myConn.Close()
            End Try

        End With
    End Sub
    ''' <summary>
    ''' Leaving the code box with text looks the code up. A match loads the record and switches to
    ''' Edit; no match leaves the mode and the description unchanged.
    ''' </summary>
    Private Sub TxtProjectcode_Leave(sender As Object, e As EventArgs) Handles TxtProjectcode.Leave
        If TxtProjectcode.Text.Length > 0 Then
            ShowProjectcode(TxtProjectcode.Text)
        End If
    End Sub
    ''' <summary>
    ''' Opens the search form modally, then loads whatever code is left in myFormParameterStrA. An
    ''' empty value makes ShowProjectcode return without querying.
    ''' </summary>
    Private Sub BtnSeek_Click(sender As Object, e As EventArgs) Handles BtnSeek.Click
        Dim FrmSeek As New Frm_seekprojectcode
        FrmSeek.Location = New Point(159, 101)
        FrmSeek.ShowDialog(Me)
        ShowProjectcode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Fills both boxes and switches to Edit mode only when the code exists. Otherwise the form is
    ''' left as it was.
    ''' </summary>
    Private Sub ShowProjectcode(ByVal SeekCode As String)
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim mReadData As OleDbDataReader
        Try
            If SeekCode.Length = 0 Then Exit Sub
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
                .Parameters.AddWithValue("@Projectcode", SeekCode)
                mReadData = .ExecuteReader
            End With

            mReadData.Read()
            ' SetMode runs before the boxes are filled, so the title already shows Edit when the
            ' values appear.
            If mReadData.HasRows Then
                Text = SetMode(mFormtext, "Edit")
                TxtProjectcode.Text = mReadData("Projectcode")
                TxtProjectdes.Text = mReadData("Projectdes")
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripExit_Click(sender As Object, e As EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripDel_Click(sender As Object, e As EventArgs) Handles ToolStripDel.Click
        DeleteData()
    End Sub
    ''' <summary>
    ''' Deletes the code in the box after confirmation, without first checking that it exists. An
    ''' unknown code removes no rows, yet the transaction still commits and the form is cleared.
    ''' </summary>
    Private Sub DeleteData()
        Dim mCmd As New OleDbCommand
        Dim mSql As String
        Dim mTrans As OleDbTransaction

        If mCandelete = False Then Exit Sub
        With mCmd
            If mCandelete = False Then
                Exit Sub
            End If
            If TxtProjectcode.Text.Length = 0 Then
                MessageBox.Show("ไม่มีการป้อนรหัสโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If MessageBox.Show("ต้องการลบข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
            Try
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                mTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
                mSql = "Delete From Projectcode "
                mSql = mSql & "Where Projectcode=?"
                With mCmd
                    .CommandType = CommandType.Text
                    .CommandText = mSql
                    .Connection = myConn
                    .Transaction = mTrans
                    .Parameters.Clear()
                    .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                    .ExecuteNonQuery()
                End With

                mTrans.Commit()
                ' Unlike a save, a delete always clears the form, whatever myClearText holds.
                ClearText()
            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Try
                    mTrans.Rollback()
                Catch
                End Try
            Finally
                myConn.Close()
            End Try

        End With
    End Sub

    Private Sub ToolStripPrint_Click(sender As Object, e As EventArgs) Handles ToolStripPrint.Click
        PrintData()
    End Sub
    ''' <summary>
    ''' Shows every Projectcode row, ordered by code, through the Rep_projectcode.mrt template found
    ''' under myReportPath.
    ''' </summary>
    Private Sub PrintData()
        Dim mCmd As OleDbDataAdapter
        Dim mSql As String
        Dim mDs As DataSet
        Dim mRptFile As String
        Dim mReport As New StiReport
        If mCanprint = False Then Exit Sub
        With mReport
            Try
                Cursor.Current = Cursors.WaitCursor
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With

                mSql = "Select * From Projectcode Order By Projectcode"
                mCmd = New OleDbDataAdapter(mSql, myConn)
                mDs = New DataSet
                mCmd.Fill(mDs, "Projectcode")
                ' An empty table stops here with a message. The Finally block still resets the
                ' cursor and closes the connection.
                If mDs.Tables("Projectcode").Rows.Count = 0 Then
                    Cursor.Current = Cursors.Default
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    myConn.Close()
                    Exit Sub
                End If
                mRptFile = myReportPath & "\Rep_projectcode.mrt"
                .ScriptLanguage = StiReportLanguageType.VB
                .Load(mRptFile)
                ' Compile runs before the Item assignments, so Companyname and Printname are set
                ' on the compiled report.
                .Compile()
                .Item("Companyname") = myCompanyName
                .Item("Printname") = myUserName
                ' Fill named the DataSet table Projectcode, and RegData hands the DataSet to the
                ' report with that table name.
                .RegData(mDs)
                .Show()
                myConn.Close()
            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Cursor.Current = Cursors.Default
                myConn.Close()
            End Try
        End With

    End Sub
    Private Sub ToolStripDesign_Click(sender As Object, e As EventArgs) Handles ToolStripDesign.Click
        DesignReport()
    End Sub
    ''' <summary>
    ''' Opens the report designer on the same template and data. Unlike PrintData, it runs even when
    ''' there are no rows, does not compile, and does not set Companyname or Printname.
    ''' </summary>
    Private Sub DesignReport()
        Dim mCmd As OleDbDataAdapter
        Dim mSql As String
        Dim mDs As DataSet
        Dim mRptFile As String
        Dim mReport As New StiReport

        If mCandesign = False Then Exit Sub
        With mReport
            Try
                Cursor.Current = Cursors.WaitCursor
                With myConn
                    If .State = ConnectionState.Open Then .Close()
                    .ConnectionString = myStrConn
                    .Open()
                End With
                mSql = "Select * From Projectcode Order By Projectcode"
                mCmd = New OleDbDataAdapter(mSql, myConn)
                mDs = New DataSet
                mCmd.Fill(mDs, "Projectcode")
                mRptFile = myReportPath & "\Rep_projectcode.mrt"
                .ScriptLanguage = StiReportLanguageType.VB
                .Load(mRptFile)
                .RegData(mDs)
                .Design()
                myConn.Close()
            Catch ex As Exception
                MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Finally
                Cursor.Current = Cursors.Default
                myConn.Close()
            End Try
        End With

    End Sub
End Class
