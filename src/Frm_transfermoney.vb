Imports System.Data.OleDb
Imports Stimulsoft.Report

''' <summary>
''' This form records a transfer between two books. Each transfer writes one row to Transfermoney
''' and two Maindata ledger rows linked to it through Refdoc, all in one transaction. Every method
''' closes and reopens the shared myConn, so none relies on a connection left open by another.
''' </summary>
Public Class Frm_transfermoney
    ''' <summary>
    ''' mCanopen is read only inside CheckPermission, where a False value closes the form while it
    ''' is still loading.
    ''' </summary>
    Dim mCanopen As Boolean = True
    ''' <summary>
    ''' mCanadd is checked by AddData itself and, together with mCanedit, by SaveData and the Save
    ''' button state, so denying add alone still leaves Save enabled for edits.
    ''' </summary>
    Dim mCanadd As Boolean = True
    ''' <summary>
    ''' mCanedit gates EditData the same way; with add allowed but edit denied, saving a loaded
    ''' transfer returns from EditData with no message.
    ''' </summary>
    Dim mCanedit As Boolean = True
    ''' <summary>
    ''' mCandelete is checked at the start of DeleteData, so F3 does nothing for a user without the
    ''' right even though the key handler calls DeleteData directly.
    ''' </summary>
    Dim mCandelete As Boolean = True
    ''' <summary>
    ''' mCanprint gates PrintData, which is reached from the toolstrip button or from F5.
    ''' </summary>
    Dim mCanprint As Boolean = True
    ''' <summary>
    ''' This is "Y" only after the R button. It tells AddData to draw a fresh transfer number inside
    ''' the save. ClearText resets it to "N", so a typed number is saved as typed.
    ''' </summary>
    Dim mChkrundoc As String = "N"
    ''' <summary>
    ''' mCandesign gates DesignReport, which is reached from the toolstrip button or from F6.
    ''' </summary>
    Dim mCandesign As Boolean = True
    ''' <summary>
    ''' This holds the title as designed. SetMode builds the mode-marked title from it each time, so
    ''' the mode text never accumulates.
    ''' </summary>
    Dim mFormtext As String = ""
    '
    Private Sub Frm_transfermoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Tooltips are assigned at load, one for each lookup button and one for the R button.
        ToolTip.SetToolTip(BtnSeek, "ค้นหาข้อมูล")
        ToolTip.SetToolTip(BtnAutorun, "Running")
        ToolTip.SetToolTip(BtnSeekaccsub, "ค้นหารหัสบัญชีย่อย")
        ToolTip.SetToolTip(BtnSeekBookcodesrc, "ค้นหารหัสสมุดต้นทาง")
        ToolTip.SetToolTip(BtnSeekBookcodedes, "ค้นหารหัสสมุดปลายทาง")
        ToolTip.SetToolTip(BtnSeekProject, "ค้นหารหัสโครงการ")
        '
        mFormtext = Me.Text
        '
        Call CheckPermission()
        ' ClearText runs after CheckPermission, so the form starts in Add mode with the default
        ' transfer account that ShowAccsort supplies.
        Call ClearText()
    End Sub
    ''' <summary>
    ''' This loads the current user's rights for this form, keyed by Me.Name. With no Permission
    ''' row, all flags keep their True defaults. Only the first matching row is read.
    ''' </summary>
    Private Sub CheckPermission()
        Dim Rs As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String
        Dim xForm As String = Me.Name

        ' Any failure here, including an unreachable database, lands in the Catch, which closes
        ' the form, so rights that cannot be read count as no access.
        Try
            ' The connection is closed first because an OLE DB connection's ConnectionString can
            ' only be assigned while it is closed.
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Permission Where Personcode=? "
            mSql = mSql & "And Formname=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' The two parameters bind by position to the two question marks: the user code
                ' first, then the form name taken from Me.Name.
                .Parameters.AddWithValue("@Personcode", myUserCode)
                .Parameters.AddWithValue("@Formname", xForm)
                Rs = .ExecuteReader

            End With

            With Rs
                ' Read is called before the HasRows test; with no rows Read just returns False and
                ' the field reads below are skipped.
                .Read()
                If .HasRows Then
                    ' Each column is converted to Boolean on assignment; a null column throws, and
                    ' the Catch then shows the warning and closes the form.
                    mCanopen = Rs("Canopen")
                    mCanadd = Rs("Canadd")
                    mCanedit = Rs("Canedit")
                    mCandelete = Rs("Candelete")
                    mCanprint = Rs("Canprint")
                    mCandesign = Rs("Candesign")
                    '
                    If Not mCanadd And Not mCanedit Then ToolStripSave.Enabled = False
                    If Not mCandelete Then ToolStripDel.Enabled = False
                    If Not mCanprint Then ToolStripPrint.Enabled = False
                    If Not mCandesign Then ToolStripDesign.Enabled = False
                    ' With no open right the form closes during Load; the toolstrip changes above
                    ' have already been applied by then.
                    If Not mCanopen Then Me.Close()
                End If

            End With
            myConn.Close()
        Catch ex As Exception
            ' The warning carries the exception text, and the form then closes just as it does for
            ' a denied open right.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' This works because KeyPreview is set, so the form sees keys before the focused control.
    ''' Enter and Down move to the next field, and Up moves back.
    ''' </summary>
    Private Sub Frm_transfermoney_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        '
        If e.KeyCode = Keys.Enter Then
            ' SendWait sends a Tab keystroke and waits for it to be processed, so focus moves to
            ' the next control in tab order and that control's Leave lookup fires.
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            ' Shift+Tab moves focus to the previous control in tab order, which also fires the
            ' Leave handler of the control being left.
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            ' F2, F3, F5 and F6 call the same methods as the toolstrip buttons, and each of those
            ' checks its own permission flag, so the keys obey the same rights as the buttons.
            Call SaveData()
        ElseIf e.KeyCode = Keys.F3 Then
            Call Me.DeleteData()
        ElseIf e.KeyCode = Keys.F4 Then
            Call Me.ClearText()
        ElseIf e.KeyCode = Keys.F5 Then
            Call Me.PrintData()
        ElseIf e.KeyCode = Keys.F6 Then
            Call Me.DesignReport()
        ElseIf e.KeyCode = Keys.F9 Then
            ' F9 closes the form the same way the exit button does, with no prompt to save.
            Me.Close()
        ElseIf e.KeyCode = Keys.F12 Then
            ' F12 replaces the title with SwitchMode's result; because SaveData decides between
            ' AddData and EditData from the title, this can change which one the next save runs.
            Me.Text = SwitchMode(Me.Text)
        End If
    End Sub
    Private Sub Frm_transfermoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into Tab. Marking the Enter character handled keeps it
        ' from also reaching the focused control.
        If e.KeyChar = Chr(Keys.Enter) Then e.Handled = True
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' This returns the form to a blank new transfer: codes and descriptions emptied, the date set
    ''' to now, the amount zero, the mode Add, and then the default account reloaded.
    ''' </summary>
    Private Sub ClearText()
        TxtDocno.Text = ""
        ' The date field takes the current date and time; both save paths pass it through
        ' CheckDate before it goes into the SQL text.
        TxtDays.DateTime = Date.Now
        TxtAccsubcode.Text = ""
        TxtAccsubdes.Text = ""
        TxtAccmaincode.Text = ""
        TxtPart1.Text = ""
        TxtPart2.Text = ""
        TxtBookcodesrc.Text = ""
        TxtBookcodedes.Text = ""
        TxtProjectcode.Text = ""
        ' AddData and EditData refuse a zero amount, so a cleared form cannot be saved until an
        ' amount is entered.
        TxtTransmoney.Value = 0
        TxtComments.Text = ""
        LabelBookdessrc.Text = ""
        LabelBookdesdes.Text = ""
        LabelProjectdes.Text = ""

        ' The mode must be set before ShowAccsort, which fills Part1 only in Add mode.
        Me.Text = SetMode(mFormtext, "Add")

        Call ShowAccsort()
        mChkrundoc = "N"        'generate run document
        ' Focus goes to the number field; leaving it with text in it runs the transfer lookup.
        TxtDocno.Focus()
    End Sub
    ''' <summary>
    ''' This reads the accounts flagged Accsort 'T' and takes the first row the reader returns; the
    ''' query has no Order By, so with several flagged accounts the choice follows the database's
    ''' row order.
    ''' </summary>
    Private Sub ShowAccsort()
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Accsubcode Where Accsort='T'"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                dr = .ExecuteReader

            End With

            With dr
                .Read()
                If .HasRows Then
                    ' The first account marked Accsort 'T' becomes the default for a new transfer.
                    ' With none, the account fields stay empty and saving is refused until they
                    ' are filled.
                    TxtAccsubcode.Text = dr("Accsubcode")
                    TxtAccsubdes.Text = dr("Accsubdes")
                    TxtAccmaincode.Text = dr("Accmaincode")
                    If ChkMode(Me.Text) = "A" Then
                        TxtPart1.Text = dr("Accsubdes")
                    End If

                End If

            End With

            ' On success the connection is closed here; after a failure the Catch closes it and
            ' the account fields stay as ClearText left them.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The R button forces Add mode even when a stored transfer is on screen, so the next save
    ''' inserts a new transfer that carries the current field values under a new number.
    ''' </summary>
    Private Sub BtnAutorun_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAutorun.Click
        Me.Text = SetMode(mFormtext, "Add")            'set mode ADD
        mChkrundoc = "Y"                'generate run document
        '
        Call Rundoc()
    End Sub
    ''' <summary>
    ''' This shows the next transfer number without reserving it; the counter moves only in AddData.
    ''' It does nothing when myRunDoc is "N".
    ''' </summary>
    Private Sub Rundoc()
        Dim Rs As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        ' myRunDoc is read but never set in this form; when it is "N", neither the preview here
        ' nor the draw in AddData takes place.
        If myRunDoc = "N" Then Exit Sub

        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()

            '
            mSql = "Select * From Docno"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' The Docno table holds the running counters; the first row read supplies both the
                ' transfer prefix and the transfer counter.
                Rs = .ExecuteReader

            End With


            With Rs
                .Read()
                If .HasRows Then
                    ' Example: with Transferdocrun 41, the field shows the Transferdocref prefix
                    ' followed by RunDigit(42).
                    TxtDocno.Text = Rs("Transferdocref") & RunDigit(Rs("Transferdocrun") + 1)
                    ' With no Docno row the number field is left as it was.
                    myConn.Close()
                End If

            End With
        Catch ex As Exception

            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' The length test is on the untrimmed text, so a number made only of spaces still runs a
    ''' lookup.
    ''' </summary>
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Leaving the number field loads a stored transfer and switches the form to Edit mode. An
        ' unknown number leaves the mode as it was.
        If TxtDocno.Text.Length > 0 Then Call ShowTransfermoney(TxtDocno.Text)
    End Sub
    ''' <summary>
    ''' This opens the transfer lookup as a modal dialog at a fixed screen position and then loads
    ''' whatever number the dialog leaves in myFormParameterStrA.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim Frm As New Frm_seektransfermoney

        Frm.Location = New Point(159, 101)
        ' ShowDialog blocks until the lookup closes, so myFormParameterStrA is read only after the
        ' choice has been made.
        Frm.ShowDialog(Me)
        ' The lookup dialog returns its choice in myFormParameterStrA. An empty value leaves the
        ' fields unchanged.
        Call Me.ShowTransfermoney(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' This loads a transfer and then its book and project descriptions on the same connection.
    ''' Each reader is closed before the next ExecuteReader, which a single connection requires.
    ''' </summary>
    Private Sub ShowTransfermoney(ByVal SeekCode As String)
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        Try
            ' The empty check comes before the connection is touched, so an empty code causes no
            ' close or open of myConn.
            If SeekCode.Length = 0 Then Exit Sub
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Transfermoney Where Docno=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                ' The number is matched exactly as given, and the stored Docno then replaces the
                ' field text.
                .Parameters.AddWithValue("@Docno", SeekCode)
                dr = .ExecuteReader

            End With


            With dr
                .Read()
                If .HasRows Then
                    ' From here the title says Edit, so the next F2 updates this transfer rather
                    ' than inserting a new one.
                    Me.Text = SetMode(mFormtext, "Edit")
                    TxtDocno.Text = dr("Docno")
                    ' Every field is overwritten from the stored row, including the account
                    ' description and main code, without reading Accsubcode again.
                    TxtDays.DateTime = dr("Days")
                    TxtAccsubcode.Text = dr("Accsubcode")
                    TxtAccsubdes.Text = dr("Accsubdes")
                    TxtAccmaincode.Text = dr("Accmaincode")
                    TxtPart1.Text = dr("Part1")
                    TxtPart2.Text = dr("Part2")
                    TxtBookcodesrc.Text = dr("Bookcodesrc")
                    TxtBookcodedes.Text = dr("Bookcodedes")
                    TxtProjectcode.Text = dr("Projectcode")
                    TxtTransmoney.Value = dr("Transmoney")
                    TxtComments.Text = dr("Comments")
                    dr.Close()
                    '
                    If Trim(TxtBookcodesrc.Text).Length > 0 Then
                        mSql = "Select * From Bookcode Where Bookcode=?"

                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            ' cm still holds the Docno parameter from the first query; clearing it
                            ' leaves the Bookcode value alone in the only placeholder.
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Bookcode", TxtBookcodesrc.Text)
                            dr = .ExecuteReader

                        End With


                        With dr
                            .Read()
                            If .HasRows Then
                                ' The three description parts are joined by single spaces, the
                                ' same format ShowBookcodesrc builds, so AddData and EditData
                                ' store one format whichever path filled the label.
                                LabelBookdessrc.Text = (dr("Bookdes1") & " " & dr("Bookdes2") & " " & dr("Bookdes3"))
                            Else
                                ' A code that is no longer in Bookcode keeps the code in the field
                                ' but blanks the label, whereas ShowBookcodesrc blanks both.
                                LabelBookdessrc.Text = ""
                            End If
                            dr.Close()
                        End With
                    Else
                        LabelBookdessrc.Text = ""
                    End If
                    '
                    If Trim(TxtBookcodedes.Text).Length > 0 Then
                        mSql = "Select * From Bookcode Where Bookcode=?"

                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Bookcode", TxtBookcodedes.Text)
                            dr = .ExecuteReader

                        End With

                        With dr
                            .Read()
                            If .HasRows Then
                                LabelBookdesdes.Text = (dr("Bookdes1") & " " & dr("Bookdes2") & " " & dr("Bookdes3"))
                            Else
                                LabelBookdesdes.Text = ""
                            End If
                            dr.Close()
                        End With
                    Else
                        LabelBookdesdes.Text = ""
                    End If
                    '
                    If Trim(TxtProjectcode.Text).Length > 0 Then
                        ' The project lookup follows the same pattern, with a single description
                        ' column.
                        mSql = "Select * From Projectcode Where Projectcode=?"

                        With cm
                            .CommandType = CommandType.Text
                            .CommandText = mSql
                            .Connection = myConn
                            .Parameters.Clear()
                            .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                            dr = .ExecuteReader

                        End With


                        With dr
                            .Read()
                            If .HasRows Then
                                LabelProjectdes.Text = (dr("Projectdes"))
                            Else
                                LabelProjectdes.Text = ""
                            End If
                            dr.Close()
                        End With
                    Else
                        LabelProjectdes.Text = ""
                    End If

                End If

            End With
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
    ''' <summary>
    ''' This dispatches a save by the mode stored in the title; the permission flags are checked
    ''' here and again inside AddData and EditData.
    ''' </summary>
    Private Sub SaveData()
        '
        If Not mCanadd And Not mCanedit Then Exit Sub
        ' The mode is kept in the form title. ClearText and EditData set Add, loading an existing
        ' number sets Edit, and ChkMode reads it back here.
        If ChkMode(Me.Text) = "A" Then
            Call AddData()
            Exit Sub
        Else
            ' Any mode result other than 'A' goes to EditData, which reports for itself when the
            ' number is not stored.
            Call EditData()
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' This inserts the transfer and its payment and receipt ledger rows. When mChkrundoc is "Y",
    ''' it also advances the transfer counter, and it always advances the ledger counter. It either
    ''' commits all of these or none.
    ''' </summary>
    Private Sub AddData()
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String
        Dim mDocno As String
        ' xRunno holds a counter read from Docno plus one; it is reused for the transfer counter
        ' and for both ledger counters.
        Dim xRunno As Integer
        ' Mytrans stays Nothing until BeginTransaction succeeds; if opening fails first, the
        ' Rollback in the Catch throws and its empty inner Catch absorbs that.
        Dim Mytrans As OleDbTransaction = Nothing
        '
        If Not mCanadd Then Exit Sub
        ' The fields are checked in a fixed order and only the first missing one is reported; the
        ' project code, the two Part fields and the comments are not required.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccsubcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccmaincode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtBookcodesrc.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดต้นทางโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtBookcodedes.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดปลายทางโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf TxtTransmoney.Value = 0 Then
            MessageBox.Show("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '
        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            Mytrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)


            ' A new number is drawn only when both the global myRunDoc and this form's mChkrundoc
            ' are "Y"; if either is "N", the typed number is saved as it is.
            If myRunDoc = "Y" Then

                ' Without the R button, the typed document number is used and Transferdocrun stays
                ' untouched.
                If mChkrundoc = "Y" Then
                    mSql = "Select * From Docno"

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        ' OLE DB requires every command on a connection with a pending local
                        ' transaction to carry that transaction, or execution throws, so each
                        ' reuse of cm sets it again.
                        .Transaction = Mytrans
                        dr = .ExecuteReader

                    End With


                    With dr
                        .Read()
                        If .HasRows Then
                            ' The transfer number is drawn again here, inside the transaction, and
                            ' replaces the preview from the R button, which reserved nothing. If
                            ' the save later rolls back, the text box keeps this number while the
                            ' stored counter does not move.
                            TxtDocno.Text = dr("Transferdocref") & RunDigit(dr("Transferdocrun") + 1)
                            ' Example: a stored Transferdocrun of 7 gives xRunno 8, the same
                            ' counter that was just used to build the number in the field, and
                            ' that 8 is written back below.
                            xRunno = dr("Transferdocrun")
                            xRunno = xRunno + 1
                            dr.Close()
                            'update 
                            mSql = "Update Docno" & " Set " & "Transferdocrun=" & xRunno & ""

                            With cm
                                .CommandType = CommandType.Text
                                .CommandText = mSql
                                .Connection = myConn
                                .Transaction = Mytrans
                                .ExecuteNonQuery()
                            End With
                        End If

                    End With
                    ' This close covers the case of no Docno row; when a row was found, the reader
                    ' was already closed before the update.
                    dr.Close()
                End If

            End If
            '
            mSql = "Select * From Transfermoney Where Docno=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                ' cm is reused for every statement. Clearing drops the previous statement's
                ' parameters, which would otherwise shift the positional binding.
                .Parameters.Clear()
                ' The check uses the field text, which holds the freshly drawn number when one was
                ' drawn above.
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                dr = .ExecuteReader

            End With


            With dr
                .Read()
                ' This duplicate check runs after the counter was already advanced. Leaving here
                ' commits nothing, so closing the connection rolls the increment back with the
                ' rest of the transaction.
                If .HasRows Then
                    MessageBox.Show("ข้อมูลซ้ำ โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    dr.Close()
                    myConn.Close()
                    Exit Sub
                End If
            End With
            ' The reader is closed before the insert so that cm can run the next statement on the
            ' same connection.
            dr.Close()
            '
            mSql = "Insert Into Transfermoney (Docno,Days,Accsubcode,Accsubdes,Accmaincode,Part1,Part2,"
            mSql = mSql & "Bookcodesrc,Bookdessrc,Bookcodedes,Bookdesdes,Projectcode,Transmoney,Comments)"
            mSql = mSql & " Values (?,"
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "" & CStr(TxtTransmoney.Value) & ","
            mSql = mSql & "?)"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.Clear()
                ' OLE DB binds each '?' by position, not by the parameter name, so these calls
                ' must follow the order of the placeholders. Days and Transmoney are written into
                ' the SQL text and have no parameter: 12 placeholders, 12 values.
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcodesrc", TxtBookcodesrc.Text)
                ' The description labels are stored with the row. A book description that was
                ' never looked up is saved as an empty text.
                .Parameters.AddWithValue("@Bookdessrc", LabelBookdessrc.Text)
                .Parameters.AddWithValue("@Bookcodedes", TxtBookcodedes.Text)
                .Parameters.AddWithValue("@Bookdesdes", LabelBookdesdes.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                ' After this insert the transfer row exists only inside the transaction until
                ' Commit.
                .ExecuteNonQuery()

            End With
            '
            mDocno = ""
            ' Docno is read again inside the same transaction, so it reflects the Transferdocrun
            ' update made above; only the Maindoc columns are used here.
            mSql = "Select * From Docno"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                ' Clearing drops the twelve transfer parameters, since this Select has no
                ' placeholders.
                .Parameters.Clear()
                dr = .ExecuteReader

            End With


            With dr
                .Read()
                If .HasRows Then
                    ' Each ledger row takes its own Maindocrun number, so one transfer uses two.
                    ' Example: Maindocrun 100 gives the payment row RunDigit(101) and the receipt
                    ' row RunDigit(102), and leaves the counter at 102. With no Docno row, mDocno
                    ' stays empty and the row is inserted with an empty Docno.
                    mDocno = dr("Maindocref") & RunDigit(dr("Maindocrun") + 1)
                    xRunno = dr("Maindocrun")
                    xRunno = xRunno + 1
                    dr.Close()
                    'update 
                    mSql = "Update Docno" & " Set " & "Maindocrun=" & xRunno & ""

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = Mytrans
                        .ExecuteNonQuery()
                    End With
                End If

            End With
            ' This closes the reader when no Docno row was found; otherwise it was closed before
            ' the update.
            dr.Close()
            '
            mSql = "Insert Into Maindata (Docno,Days,Accsubcode,Accsubdes,Accmaincode,Part1,Part2,"
            ' The first ledger row is the payment out of the source book, with Recvmoney 0.0 and
            ' the amount in Paymoney. EditData finds this row again only by Refdoc plus Recvmoney
            ' = 0, so the zero must stay on this side.
            mSql = mSql & "Bookcode,Projectcode,Recvmoney,Paymoney,Refdoc,Comments)"
            mSql = mSql & " Values (?,"
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "" & "0.0" & ","
            mSql = mSql & "" & CStr(TxtTransmoney.Value) & ","
            mSql = mSql & "?,"
            mSql = mSql & "?)"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                ' Ten values fill ten placeholders: Docno through Projectcode, then Refdoc and
                ' Comments, which follow the two literal money values.
                .Parameters.Clear()
                ' The ledger row takes its own Maindata number as Docno, while Refdoc carries the
                ' transfer number that EditData and DeleteData search on.
                .Parameters.AddWithValue("@Docno", mDocno)
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcode", TxtBookcodesrc.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .ExecuteNonQuery()

            End With
            '
            mDocno = ""
            ' This second read sees the Maindocrun value written just above, so the receipt row
            ' gets the next number; that relies on both reads running in this order inside one
            ' transaction.
            mSql = "Select * From Docno"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.Clear()
                dr = .ExecuteReader

            End With


            With dr
                .Read()
                If .HasRows Then
                    mDocno = dr("Maindocref") & RunDigit(dr("Maindocrun") + 1)
                    xRunno = dr("Maindocrun")
                    xRunno = xRunno + 1
                    dr.Close()
                    'update 
                    mSql = "Update Docno" & " Set " & "Maindocrun=" & xRunno & ""

                    With cm
                        .CommandType = CommandType.Text
                        .CommandText = mSql
                        .Connection = myConn
                        .Transaction = Mytrans
                        .ExecuteNonQuery()
                    End With
                End If

            End With
            dr.Close()
            '
            mSql = "Insert Into Maindata (Docno,Days,Accsubcode,Accsubdes,Accmaincode,Part1,Part2,"
            ' The second ledger row is the receipt into the destination book, with the amount in
            ' Recvmoney and Paymoney 0.0. EditData finds it by Refdoc plus Paymoney = 0.
            mSql = mSql & "Bookcode,Projectcode,Recvmoney,Paymoney,Refdoc,Comments)"
            mSql = mSql & " Values (?,"
            mSql = mSql & "'" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "?,"
            mSql = mSql & "" & CStr(TxtTransmoney.Value) & ","
            mSql = mSql & "" & "0.0" & ","
            mSql = mSql & "?,"
            mSql = mSql & "?)"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.Clear()
                ' These are the same ten placeholders as in the payment insert; only Bookcode
                ' differs, and here it takes the destination book.
                .Parameters.AddWithValue("@Docno", mDocno)
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcode", TxtBookcodedes.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .ExecuteNonQuery()

            End With
            '
            '
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "A", myConn, Mytrans)      'save log
            '
            Mytrans.Commit()

            ' ClearText runs only after Commit because its ShowAccsort closes and reopens the
            ' shared myConn.
            If myClearText = "Y" Then
                ' When the fields are kept instead, mChkrundoc keeps its value, so after the R
                ' button a second save draws yet another number and passes the duplicate check.
                Call ClearText()
            End If

        Catch ex As Exception
            ' Any failure, from opening through the log write, ends here, and the whole
            ' transaction is rolled back, counter updates included.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                Mytrans.Rollback()
            Catch

            End Try
        Finally
            ' The Finally close also runs after Commit and after the duplicate exit inside the
            ' Try.
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' This rewrites the transfer row and both ledger rows in one transaction. The ledger rows are
    ''' found by Refdoc and by which money column is zero.
    ''' </summary>
    Private Sub EditData()
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String
        Dim Mytrans As OleDbTransaction = Nothing

        '
        If Not mCanedit Then Exit Sub
        ' These are the same field checks as in AddData, in the same order, so both save paths
        ' accept the same input.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccsubcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccmaincode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtBookcodesrc.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดต้นทางโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtBookcodedes.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดปลายทางโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf TxtTransmoney.Value = 0 Then
            MessageBox.Show("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '
        If MessageBox.Show("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If

        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()


            ' All reads and updates below share this transaction, and the Commit near the end
            ' makes the three updates visible together.
            Mytrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            mSql = "Select * From Transfermoney  Where Docno=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                ' cm is new here, so this is its first and only parameter.
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                dr = .ExecuteReader

            End With

            With dr
                .Read()
                ' Only the transfer row is checked. The Maindata updates below run by Refdoc
                ' whether or not matching ledger rows exist.
                If Not .HasRows Then
                    dr.Close()
                    MessageBox.Show("ไม่พบข้อมูลที่ต้องการแก้ไข โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Leaving inside the Try still runs the Finally, which closes the connection
                    ' with the transaction never committed; nothing has been written at this
                    ' point.
                    Exit Sub
                End If
            End With
            dr.Close()

            'update
            mSql = "Update  Transfermoney Set "
            mSql = mSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "Accsubcode=?,"
            mSql = mSql & "Accsubdes=?,"
            mSql = mSql & "Accmaincode=?,"
            mSql = mSql & "Part1=?,"
            mSql = mSql & "Part2=?,"
            mSql = mSql & "Bookcodesrc=?,"
            mSql = mSql & "Bookdessrc=?,"
            mSql = mSql & "Bookcodedes=?,"
            mSql = mSql & "Bookdesdes=?,"
            mSql = mSql & "Projectcode=?,"
            ' Transmoney goes in as literal text; Docno appears only in the Where clause and not
            ' among the set columns, so an edit never changes a transfer's number.
            mSql = mSql & "Transmoney=" & CStr(TxtTransmoney.Value) & ","
            mSql = mSql & "Comments=? "
            mSql = mSql & " Where Docno=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.Clear()
                ' Twelve values fill twelve placeholders: the eleven set columns in statement
                ' order, then the Docno of the Where clause last.
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcodesrc", TxtBookcodesrc.Text)
                .Parameters.AddWithValue("@Bookdessrc", LabelBookdessrc.Text)
                .Parameters.AddWithValue("@Bookcodedes", TxtBookcodedes.Text)
                .Parameters.AddWithValue("@Bookdesdes", LabelBookdesdes.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()

            End With
            '
            'update
            mSql = "Update  Maindata Set "
            mSql = mSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "Accsubcode=?,"
            mSql = mSql & "Accsubdes=?,"
            mSql = mSql & "Accmaincode=?,"
            mSql = mSql & "Part1=?,"
            mSql = mSql & "Part2=?,"
            mSql = mSql & "Bookcode=?,"
            mSql = mSql & "Projectcode=?,"
            ' Paymoney takes the new amount while Recvmoney stays zero, so the row still matches
            ' the payment filter on the next edit.
            mSql = mSql & "Paymoney=" & CStr(TxtTransmoney.Value) & ","
            mSql = mSql & "Comments=? "
            ' This matches only the payment row of the transfer, which takes the source book. Its
            ' own Docno, assigned at insert, is left unchanged.
            mSql = mSql & " Where Refdoc=? And Recvmoney=" & CStr(0) & " "

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.Clear()
                ' Nine values: the eight set columns in order, then Refdoc for the Where clause.
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcode", TxtBookcodesrc.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()

            End With
            '
            mSql = "Update  Maindata Set "
            mSql = mSql & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            mSql = mSql & "Accsubcode=?,"
            mSql = mSql & "Accsubdes=?,"
            mSql = mSql & "Accmaincode=?,"
            mSql = mSql & "Part1=?,"
            mSql = mSql & "Part2=?,"
            mSql = mSql & "Bookcode=?,"
            mSql = mSql & "Projectcode=?,"
            ' Recvmoney takes the new amount and Paymoney stays zero, which keeps this row matched
            ' by the receipt filter.
            mSql = mSql & "Recvmoney=" & CStr(TxtTransmoney.Value) & ","
            mSql = mSql & "Comments=? "
            ' This matches only the receipt row, which takes the destination book. Its Docno is
            ' also left unchanged.
            mSql = mSql & " Where Refdoc=? And Paymoney=" & CStr(0) & " "

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.Clear()
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                ' The destination book goes to the receipt row, mirroring the insert in AddData.
                .Parameters.AddWithValue("@Bookcode", TxtBookcodedes.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()

            End With
            '
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "E", myConn, Mytrans)      'save log
            '
            Mytrans.Commit()

            ' With myClearText "Y" the fields are blanked after Commit; otherwise the edited
            ' values stay on screen.
            If myClearText = "Y" Then
                Call ClearText()
            End If

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                Mytrans.Rollback()
            Catch

            End Try
        Finally
            ' This runs on every exit from the Try, including the not-found case and failures, so
            ' the form returns to Add mode. If the fields are not cleared, a second F2 on the same
            ' values goes to AddData.
            Me.Text = SetMode(mFormtext, "Add")            'set mode ADD
            myConn.Close()
        End Try

    End Sub
    ''' <summary>
    ''' Leaving the account field looks the code up, and a match fills in the description and the
    ''' main code.
    ''' </summary>
    Private Sub TxtAccsubcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAccsubcode.Leave
        If TxtAccsubcode.Text.Length > 0 Then Call ShowAccsubcode(TxtAccsubcode.Text)
    End Sub
    Private Sub BtnSeekaccsub_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekaccsub.Click
        Dim Frm As New Frm_seekaccsubcode

        Frm.Location = New Point(159, 101)
        Frm.ShowDialog(Me)
        ' The same lookup runs after the account dialog closes, with the code the dialog left in
        ' myFormParameterStrA.
        Call Me.ShowAccsubcode(myFormParameterStrA)
    End Sub
    ''' <summary>
    ''' Unlike the book and project lookups, an unknown account code is left in the field as typed.
    ''' </summary>
    Private Sub ShowAccsubcode(ByVal SeekCode As String)
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        Try
            If SeekCode.Length = 0 Then Exit Sub
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Accsubcode Where Accsubcode=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Accsubcode", SeekCode)
                dr = .ExecuteReader

            End With

            With dr
                .Read()
                ' With no match, the description and main code keep their previous values, so they
                ' can belong to a different account than the code now in the field.
                If .HasRows Then
                    TxtAccsubcode.Text = dr("Accsubcode")
                    TxtAccsubdes.Text = dr("Accsubdes")
                    TxtAccmaincode.Text = dr("Accmaincode")

                End If

            End With
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Leaving the source book field checks the code against Bookcode.
    ''' </summary>
    Private Sub TxtBookcodesrc_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBookcodesrc.Leave
        If TxtBookcodesrc.Text.Length > 0 Then Call ShowBookcodesrc(TxtBookcodesrc.Text)
    End Sub
    ''' <summary>
    ''' Both book buttons open the same Frm_seekbookcode; the Show method called afterwards decides
    ''' which side the chosen code fills.
    ''' </summary>
    Private Sub BtnSeekBookcodesrc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBookcodesrc.Click
        Dim Frm As New Frm_seekbookcode

        Frm.Location = New Point(159, 101)
        Frm.ShowDialog(Me)
        Call Me.ShowBookcodesrc(myFormParameterStrA)
    End Sub
    Private Sub ShowBookcodesrc(ByVal SeekCode As String)
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        Try
            If SeekCode.Length = 0 Then Exit Sub
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Bookcode Where Bookcode=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Bookcode", SeekCode)
                dr = .ExecuteReader

            End With

            With dr
                .Read()
                ' A match writes the stored code back and builds the description label from its
                ' three parts.
                If .HasRows Then
                    TxtBookcodesrc.Text = dr("Bookcode")
                    LabelBookdessrc.Text = (dr("Bookdes1") & " " & dr("Bookdes2") & " " & dr("Bookdes3"))
                Else
                    ' An unknown code empties the field as well as the label, so AddData and
                    ' EditData then refuse to save until a valid source book is entered.
                    TxtBookcodesrc.Text = ""
                    LabelBookdessrc.Text = ""
                End If

            End With
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The project code is optional for saving; a lookup here only fills or clears its description.
    ''' </summary>
    Private Sub TxtProjectcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProjectcode.Leave
        If TxtProjectcode.Text.Length > 0 Then Call ShowProjectcode(TxtProjectcode.Text)
    End Sub
    Private Sub BtnSeekProject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekProject.Click
        Dim Frm As New Frm_seekprojectcode

        Frm.Location = New Point(159, 101)
        Frm.ShowDialog(Me)
        Call Me.ShowProjectcode(myFormParameterStrA)
    End Sub
    Private Sub ShowProjectcode(ByVal SeekCode As String)
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        Try
            If SeekCode.Length = 0 Then Exit Sub
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Projectcode Where Projectcode=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Projectcode", SeekCode)
                dr = .ExecuteReader

            End With

            With dr
                .Read()
                If .HasRows Then
                    TxtProjectcode.Text = dr("Projectcode")
                    LabelProjectdes.Text = dr("Projectdes")
                Else
                    ' An unknown project code is cleared rather than kept, and a save then stores
                    ' an empty Projectcode.
                    TxtProjectcode.Text = ""
                    LabelProjectdes.Text = ""
                End If

            End With
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub TxtBookcodedes_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBookcodedes.Leave
        If TxtBookcodedes.Text.Length > 0 Then Call ShowBookcodedes(TxtBookcodedes.Text)
    End Sub
    Private Sub BtnSeekBookcodedes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeekBookcodedes.Click
        Dim Frm As New Frm_seekbookcode

        Frm.Location = New Point(159, 101)
        Frm.ShowDialog(Me)
        Call Me.ShowBookcodedes(myFormParameterStrA)
    End Sub
    Private Sub ShowBookcodedes(ByVal SeekCode As String)
        Dim dr As OleDbDataReader
        Dim cm As New OleDbCommand
        Dim mSql As String

        Try
            If SeekCode.Length = 0 Then Exit Sub
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Bookcode Where Bookcode=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Parameters.AddWithValue("@Bookcode", SeekCode)
                dr = .ExecuteReader

            End With

            With dr
                .Read()
                If .HasRows Then
                    TxtBookcodedes.Text = dr("Bookcode")
                    LabelBookdesdes.Text = (dr("Bookdes1") & " " & dr("Bookdes2") & " " & dr("Bookdes3"))
                Else
                    ' As with the source book, an unknown destination code empties the field,
                    ' which blocks saving until it is filled again.
                    TxtBookcodedes.Text = ""
                    LabelBookdesdes.Text = ""
                End If

            End With
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' The exit button and F9 both close the form with no save prompt.
    ''' </summary>
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
    ''' <summary>
    ''' This deletes the transfer and all its ledger rows in one transaction, then clears the form.
    ''' </summary>
    Private Sub DeleteData()
        Dim cm As New OleDbCommand
        Dim mSql As String
        Dim Mytrans As OleDbTransaction = Nothing

        ' Without the delete right the method returns with no message.
        If Not mCandelete Then Exit Sub
        '
        If TxtDocno.Text.Length = 0 Then
            ' The empty test is on untrimmed text, unlike the Trim checks in AddData and EditData.
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        '
        If MessageBox.Show("ต้องการลบข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
            Exit Sub
        End If


        Try
            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            Mytrans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            'delete
            mSql = "Delete From Transfermoney "
            mSql = mSql & "Where Docno=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                ' The transfer row goes first, but both deletes commit together, so their order
                ' does not change the result.
                .ExecuteNonQuery()

            End With
            '
            'delete
            mSql = "Delete From Maindata "
            ' This removes every ledger row that carries this transfer as Refdoc, both sides at
            ' once. A number with no stored transfer deletes nothing but is still logged as "D".
            mSql = mSql & "Where Refdoc=?"

            With cm
                .CommandType = CommandType.Text
                .CommandText = mSql
                .Connection = myConn
                .Transaction = Mytrans
                ' Clearing replaces the Docno parameter with Refdoc; both carry the same number.
                .Parameters.Clear()
                .Parameters.AddWithValue("@Refdoc", TxtDocno.Text)
                .ExecuteNonQuery()

            End With
            '
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "D", myConn, Mytrans)      'save log
            '
            Mytrans.Commit()

            ' Unlike AddData and EditData, this clears the form after a delete whatever
            ' myClearText holds.
            Call ClearText()

        Catch ex As Exception
            ' On failure both deletes are rolled back and the fields stay on screen.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Try
                Mytrans.Rollback()
            Catch

            End Try
        Finally
            myConn.Close()
        End Try

    End Sub
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData()
    End Sub
    ''' <summary>
    ''' This prints every transfer dated on the chosen day, ordered by number, then logs a "P"
    ''' entry.
    ''' </summary>
    Private Sub PrintData()
        Dim mSql As String
        Dim mySelect As OleDbDataAdapter
        Dim mydataset As DataSet
        Dim r As StiReport
        Dim myReportfile As String

        If Not mCanprint Then Exit Sub
        ' The report object is created before the Try and loaded from its file on each print.
        r = New StiReport
        '
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Transfermoney Where Days=" & SeekDate(TxtDays.DateTime) & ""
            ' The report covers every transfer whose Days equals the chosen date, not only the one
            ' on screen; the date reaches the SQL text through SeekDate.
            mSql = mSql & " Order By Docno "

            mySelect = New OleDbDataAdapter(mSql, myConn)
            mydataset = New DataSet
            ' The DataSet table is named Transfermoney, and RegData below passes the whole DataSet
            ' to the report.
            mySelect.Fill(mydataset, "Transfermoney")
            '
            If mydataset.Tables("Transfermoney").Rows.Count = 0 Then
                System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If
            '
            myReportfile = myReportPath & "\" & "Rep_transfermoney.mrt"

            'show report
            With r
                .ScriptLanguage = StiReportLanguageType.VB
                ' The template file is read from myReportPath each time PrintData runs.
                .Load(myReportfile)
                ' Compile runs before the Item assignments, which set the company name and the
                ' name of the printing user for the report.
                .Compile()
                .Item("Companyname") = myCompanyName
                .Item("Printname") = myUserName
                .RegData(mydataset)
                ' The log entry is written after the preview is shown, and it records the number
                ' in the field even though the report covers the whole day.
                .Show()
            End With
            '
            Dim Mytrans As OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "P", myConn, Mytrans)      'save log
            '
            Mytrans.Commit()
            '
            myConn.Close()

        Catch ex As Exception
            ' A failure here shows a warning and attempts no rollback; the Finally closes the
            ' connection.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            myConn.Close()
        End Try
    End Sub
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call DesignReport()
    End Sub
    Private Sub DesignReport()
        Dim mSql As String
        Dim mySelect As OleDbDataAdapter
        Dim mydataset As DataSet
        Dim r As StiReport
        Dim myReportfile As String

        ' Without the design right the method returns silently.
        If Not mCandesign Then Exit Sub
        r = New StiReport
        '
        Try
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            If myConn.State = ConnectionState.Open Then myConn.Close()
            myConn.ConnectionString = myStrConn
            myConn.Open()
            '
            mSql = "Select * From Transfermoney "
            ' The designer gets every transfer, sorted by number, and there is no empty check as
            ' in PrintData, so it opens even when there are no rows.
            mSql = mSql & " Order By Docno "

            mySelect = New OleDbDataAdapter(mSql, myConn)
            mydataset = New DataSet
            mySelect.Fill(mydataset, "Transfermoney")
            '
            myReportfile = myReportPath & "\" & "Rep_transfermoney.mrt"

            'show report
            With r
                .ScriptLanguage = StiReportLanguageType.VB
                .Load(myReportfile)
                .RegData(mydataset)
                ' The template is loaded and given its data but not compiled before Design opens
                ' it.
                .Design()
            End With
            '
            Dim Mytrans As OleDbTransaction = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            '
            Call SaveLog(Me.Text, Me.Name, TxtDocno.Text, "S", myConn, Mytrans)      'save log
            '
            Mytrans.Commit()
            '
            myConn.Close()

        Catch ex As Exception
            ' The log entry uses action "S" with the current number field, and a failure anywhere
            ' in the method shows the same warning.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
            myConn.Close()
        End Try
    End Sub
End Class
