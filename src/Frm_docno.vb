' Lets a user view and edit the document reference prefixes and running numbers stored in the
' Docno table. On load, CheckPermission reads the user's Permission row for this form, which may
' disable adding or close the window, and ShowDocno then fills the text and numeric fields from
' Docno. AddData is reached through F2 or the Add button and writes all fields back inside one
' transaction. Every routine reuses the shared connection myConn: it closes it if open, reopens it
' from myStrConn and closes it again when done.
Imports System.Data.OleDb

Public Class Frm_docno
    ''' <summary>
    ''' Both flags start True, so a user with no matching Permission row may open the form and add.
    ''' </summary>
    Private mCanopen As Boolean = True
    Private mCanadd As Boolean = True
    Private Sub Frm_docno_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Permission is checked before the fields are filled from Docno.
        CheckPermission()
        Call ShowDocno()
    End Sub
    Private Sub Frm_docno_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        ' Enter and Down move focus to the next control, Up moves back by sending Shift+Tab, F2
        ' saves and F9 closes.
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Windows.Forms.Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Windows.Forms.Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Windows.Forms.Keys.F2 Then
            Call AddData()
        ElseIf e.KeyCode = Windows.Forms.Keys.F9 Then
            Me.Close()
        End If

    End Sub
    Private Sub Frm_docno_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Swallows the Enter character after KeyDown has already turned it into a Tab, so the
        ' focused control doesn't also receive it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
    Private Sub CheckPermission()
        Dim mCmd As New OleDbCommand
        Dim strForm As String = "Frm_docno"
        Dim strSQL As String
        Dim mDr As OleDbDataReader
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OleDb binds the ? placeholders by position, not by name, so the parameters must be
            ' added in Personcode then Formname order.
            strSQL = "Select * From Permission Where Personcode=? "
            strSQL = strSQL & "And Formname=?"
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                ' Concatenating an empty string turns a Nothing user code into an empty string.
                .Parameters.AddWithValue("@Personcode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", strForm)
                mDr = .ExecuteReader
            End With
            ' Only the first matching row is read; with no row, both flags keep their True
            ' defaults.
            mDr.Read()
            If mDr.HasRows Then
                mCanopen = CBool(mDr("Canopen"))
                mCanadd = CBool(mDr("Canadd"))

                If mCanadd = False Then
                    ToolStripAdd.Enabled = False
                End If

                If mCanopen = False Then
                    Me.Close()
                End If

            End If

            myConn.Close()

        Catch ex As Exception
            ' Any failure, including a Canopen or Canadd field holding DBNull, shows the warning
            ' and closes the form.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try
    End Sub

    Private Sub ToolStripAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripAdd.Click
        Call AddData()
    End Sub
    Private Sub AddData()
        Dim myTrans As OleDbTransaction = Nothing
        Dim mCmd As New OleDbCommand
        Dim strSQL As String

        ' The F2 key reaches this path without checking whether ToolStripAdd is enabled, so the
        ' flag is tested here too.
        If mCanadd = False Then Exit Sub

        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            myTrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)   'BEGIN TRANSACTION
            ' With no Where clause, the update writes these values to every row of Docno.
            strSQL = "Update Docno Set "
            strSQL = strSQL & "Maindocref=?,"
            ' Run numbers go into the SQL text as literals, for example a Maindocrun value of 15
            ' gives "Maindocrun=15,". The four reference strings go through ? parameters.
            strSQL = strSQL & "Maindocrun=" & CStr(TxtMaindocrun.Value) & ","
            strSQL = strSQL & "Summarydocref=?,"
            strSQL = strSQL & "Summarydocrun=" & CStr(TxtSummarydocrun.Value) & ","
            strSQL = strSQL & "Transferdocref=?,"
            strSQL = strSQL & "Transferdocrun=" & CStr(TxtTransferdocrun.Value) & ","
            strSQL = strSQL & "Personcoderef=?,"
            strSQL = strSQL & "Personcoderun=" & CStr(TxtPersoncoderun.Value) & ""

            With mCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                .Transaction = myTrans
                ' These are added in the same order as the ? marks in the statement, because OleDb
                ' matches them by position.
                .Parameters.AddWithValue("@Maindocref", TxtMaindocref.Text)
                .Parameters.AddWithValue("@Summarydocref", TxtSummarydocref.Text)
                .Parameters.AddWithValue("@Transferdocref", TxtTransferdocref.Text)
                .Parameters.AddWithValue("@Personcoderef", TxtPersoncoderef.Text)
                .ExecuteNonQuery()
            End With

            myTrans.Commit()  'COMMIT TRANSACTION

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' myTrans is still Nothing if opening the connection failed, so the inner Try swallows
            ' the failing Rollback call.
            Try : myTrans.Rollback() : Catch : End Try
            ' Exit Sub still runs the Finally block, which closes the connection.
            Exit Sub

        Finally
            myConn.Close()
        End Try
        ' The window closes after a successful save; after a failed one it stays open for a retry.
        Me.Close()
    End Sub
    Private Sub ShowDocno()
        Dim mCmd As New OleDbCommand
        Dim strSQL As String
        Dim mDr As OleDbDataReader

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            strSQL = "Select * From Docno "
            With mCmd
                .CommandType = CommandType.Text
                .CommandText = strSQL
                .Connection = myConn
                mDr = .ExecuteReader
            End With
            ' Only the first row of Docno is shown.
            mDr.Read()
            If mDr.HasRows Then
                ' A DBNull field makes CStr or CDec throw, which leaves the later fields unchanged
                ' while the Catch shows a warning and the form stays open.
                TxtMaindocref.Text = CStr(mDr("Maindocref"))
                TxtMaindocrun.Value = CDec(mDr("Maindocrun"))
                TxtSummarydocref.Text = CStr(mDr("Summarydocref"))
                TxtSummarydocrun.Value = CDec(mDr("Summarydocrun"))
                TxtTransferdocref.Text = CStr(mDr("Transferdocref"))
                TxtTransferdocrun.Value = CDec(mDr("Transferdocrun"))
                TxtPersoncoderef.Text = CStr(mDr("Personcoderef"))
                TxtPersoncoderun.Value = CDec(mDr("Personcoderun"))

            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
End Class
