''' <summary>
''' Maintains single cash and bank entries in the Maindata table, keyed by document number, with
''' their date, sub and main account, book code, project code, receive and pay amounts. At load, a
''' per-user Permission row sets the flags that gate the toolbar and every save, delete, print and
''' design routine. The Add or Edit mode lives in the form caption: SetMode writes it, ChkMode reads
''' it back, and SaveData uses it to choose between insert and update. Lookups run from Leave events
''' and from seek dialogs that hand their pick back through myFormParameterStrA. Every database
''' routine reopens the shared myConn connection and closes it when done. Printing turns one day's
''' entries into running totals and feeds them to a Stimulsoft report.
''' </summary>
Public Class Frm_maindata
    ''' <summary>
    ''' These flags start True and are only overwritten when a Permission row matches this user and
    ''' form, so a user with no row keeps full access to every action.
    ''' </summary>
    Dim mCanopen As Boolean = True
    Dim mCanadd As Boolean = True
    Dim mCanedit As Boolean = True
    Dim mCandelete As Boolean = True
    Dim mCanprint As Boolean = True
    ''' <summary>
    ''' Set to "Y" only by the autorun button and reset to "N" by ClearText. AddData draws a fresh
    ''' number from the Docno counter only when this flag and the global myRunDoc are both "Y".
    ''' </summary>
    Dim mChkrundoc As String = "N"
    Dim mCandesign As Boolean = True
    ''' <summary>
    ''' Holds the caption as designed, so SetMode always starts from the bare title rather than
    ''' stacking mode labels onto an already modified caption.
    ''' </summary>
    Dim mFormtext As String = ""

#Region "FormLoad"
    Private Sub Frm_maindata_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ToolTip.SetToolTip(BtnSeek, "ค้นหาข้อมูล")
        ToolTip.SetToolTip(BtnAutorun, "Running")
        ToolTip.SetToolTip(BtnSeekaccsub, "ค้นหารหัสบัญชีย่อย")
        ToolTip.SetToolTip(BtnSeekBook, "ค้นหารหัสสมุดธนาคาร/เงินสด")
        ToolTip.SetToolTip(BtnSeekProject, "ค้นหารหัสโครงการ")

        ' This must be captured before ClearText runs, because ClearText replaces Me.Text with the
        ' mode-tagged caption built from this value.
        mFormtext = Me.Text

        Call CheckPermission()     'ตรวจสอบ Permission การใช้งาน
        Call ClearText()           'เคลียร์ข้อความ

    End Sub
#End Region

#Region "CheckPermission"
    ''' <summary>
    ''' Reads the Permission row for the current user code and this form's Name, copies its six
    ''' flags into the fields, and disables the matching toolbar items. The form closes when Canopen
    ''' is False or when the query throws.
    ''' </summary>
    Private Sub CheckPermission()
        Dim cmd As New OleDb.OleDbCommand
        Dim FormName As String = Me.Name
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        Try

            With myConn
                ' Each routine closes and reopens the shared connection, so it starts from a known
                ' state whatever an earlier routine left behind.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlStr = "Select * From Permission Where Personcode='" & myUserCode & "' "
            SqlStr = SqlStr & "And Formname='" & FormName & "'"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                rd = .ExecuteReader
            End With

            ' Only the first matching row is read. If the user and form pair has duplicate rows,
            ' the later ones are ignored.
            rd.Read()
            If rd.HasRows Then
                mCanopen = rd.Item("Canopen")
                mCanadd = rd.Item("Canadd")
                mCanedit = rd.Item("Canedit")
                mCandelete = rd.Item("Candelete")
                mCanprint = rd.Item("Canprint")
                mCandesign = rd.Item("Candesign")

                ' One Save button serves both insert and update, so it is disabled only when both
                ' adding and editing are denied. SaveData repeats the same test for the F2 key.
                If mCanadd = False And mCanedit = False Then ToolStripSave.Enabled = False
                If mCandelete = False Then ToolStripDel.Enabled = False
                If mCanprint = False Then ToolStripPrint.Enabled = False
                If mCandesign = False Then ToolStripDesign.Enabled = False

                ' Because this runs from the Load handler, a user without open rights sees the
                ' form close before it is ever used.
                If mCanopen = False Then Me.Close()
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                         "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
            Me.Close()
        End Try

    End Sub
#End Region

#Region "Frm_maindata_KeyDown"
    ''' <summary>
    ''' Enter and Down send Tab to move forward through the controls, and Up sends Shift+Tab to move
    ''' back. The F-keys call the same routines as the toolbar. Those routines check their
    ''' permission flags themselves, so the shortcuts still respect permissions even though they
    ''' bypass the disabled toolbar items.
    ''' </summary>
    Private Sub Frm_maindata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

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
            ' The caption is passed through SwitchMode. ChkMode reads the mode from the caption,
            ' so this decides whether the next save inserts or updates.
            Me.Text = SwitchMode(Me.Text)
        End If

    End Sub
#End Region

#Region "Frm_maindata_KeyPress"
    Private Sub Frm_maindata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Marking the carriage return as handled stops it from reaching the focused control. Focus
        ' movement for Enter is done in KeyDown.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub
#End Region

#Region "ToolStripClear_Click"
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
#End Region

#Region "ClearText"
    ''' <summary>
    ''' Returns the form to a blank Add state and clears the autorun flag. Both money boxes are
    ''' re-enabled here because a previously loaded account type may have disabled one of them.
    ''' </summary>
    Private Sub ClearText()

        TxtDocno.Text = ""
        TxtDays.DateTime = Now()

        TxtAccsubcode.Text = ""
        TxtAccsubdes.Text = ""
        TxtAccmaincode.Text = ""

        TxtPart1.Text = ""
        TxtPart2.Text = ""
        TxtBookcode.Text = ""
        TxtProjectcode.Text = ""
        ' With both amounts at zero, AddData and EditData refuse to save, so a cleared form cannot
        ' be stored until an amount is entered.
        TxtRecvmoney.Value = 0
        TxtPaymoney.Value = 0
        TxtRefdoc.Text = ""
        TxtComments.Text = ""
        LabelBookdes.Text = ""
        LabelProjectdes.Text = ""


        TxtRecvmoney.Enabled = True      'จำนวนเงินรับ
        TxtPaymoney.Enabled = True      'จำนวนเงินจ่าย

        Me.Text = SetMode(mFormtext, "Add") 'เพิ่มข้อมูล
        mChkrundoc = "N"
        ' Focus goes back to the document number, the first field of a new entry.
        TxtDocno.Focus()

    End Sub
#End Region

#Region "BtnAutorun_Click"
    Private Sub BtnAutorun_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnAutorun.Click

        Me.Text = SetMode(mFormtext, "Add")        'เพิ่มข้อมูล
        mChkrundoc = "Y"
        Call Rundoc()

    End Sub
#End Region

#Region "Rundoc"
    ''' <summary>
    ''' Shows a preview of the next document number without advancing the counter. The counter is
    ''' only incremented by AddData when the entry is saved. When the global myRunDoc is "N",
    ''' nothing happens.
    ''' </summary>
    Private Sub Rundoc()
        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        Try
            If myRunDoc = "N" Then
                Exit Sub
            End If

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlStr = "Select * From Docno"
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                rd = .ExecuteReader()
            End With

            rd.Read()
            If rd.HasRows Then
                ' The number is the Maindocref prefix followed by RunDigit of the counter plus
                ' one. For example, a counter of 41 previews the prefix followed by RunDigit(42).
                TxtDocno.Text = rd!Maindocref & RunDigit(rd!Maindocrun + 1)
                myConn.Close()
            End If

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "TxtDocno_Leave"
    Private Sub TxtDocno_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtDocno.Leave
        ' Any non-empty number triggers a load. If no row matches, the fields and the current mode
        ' are left as they are, so the typed number can be saved as a new entry.
        If TxtDocno.Text.Length > 0 Then
            Call ShowMaindata(TxtDocno.Text)
        End If
    End Sub
#End Region

#Region "BtnSeek_Click"
    ''' <summary>
    ''' The seek dialog is modal. After it closes, whatever it left in myFormParameterStrA is
    ''' loaded, and an empty value makes ShowMaindata return without doing anything.
    ''' </summary>
    Private Sub BtnSeek_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Dim f As New Frm_seekmaindata
        f.Location = New Point(159, 101)
        f.ShowDialog(Me)
        Call ShowMaindata(myFormParameterStrA)
    End Sub
#End Region

#Region "ShowMaindata"
    ''' <summary>
    ''' Loads one Maindata row by document number and switches the form to Edit. It then looks up
    ''' the book and project descriptions, blanking any code no longer present in its table, and
    ''' applies the account type's rules for which money boxes can be edited. All lookups share one
    ''' command and connection, so each reader is closed before the next query runs.
    ''' </summary>
    Private Sub ShowMaindata(ByVal SeekCode As String)

        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        Try
            If SeekCode.Length = 0 Then Exit Sub

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' OLE DB matches ? placeholders by position and ignores the @ names, so the order of
            ' the AddWithValue calls is what binds each value.
            SqlStr = "Select * From Maindata Where Docno=?"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", SeekCode)
                rd = .ExecuteReader
            End With

            rd.Read()
            If rd.HasRows Then
                ' Edit is set before the fields are filled, so a later save routes to EditData and
                ' updates this row instead of inserting a new one.
                Me.Text = SetMode(mFormtext, "Edit")
                TxtDocno.Text = rd!Docno
                TxtDays.DateTime = rd!Days

                TxtAccsubcode.Text = rd!Accsubcode
                TxtAccsubdes.Text = rd!Accsubdes
                TxtAccmaincode.Text = rd!Accmaincode

                TxtPart1.Text = rd.Item("Part1")
                TxtPart2.Text = rd.Item("Part2")
                TxtBookcode.Text = rd.Item("Bookcode")
                TxtProjectcode.Text = rd.Item("Projectcode")
                TxtRecvmoney.Value = rd!Recvmoney
                TxtPaymoney.Value = rd!Paymoney       'จำนวนเงินจ่าย
                TxtRefdoc.Text = rd.Item("Refdoc")
                TxtComments.Text = rd.Item("Comments")
                ' The first reader must be closed before the command runs the book, project and
                ' account lookups on the same connection.
                rd.Close()

                'แสดงชื่อสมุด
                If Trim(TxtBookcode.Text).Length > 0 Then
                    SqlStr = "Select * From Bookcode Where Bookcode=?"
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Bookcode", TxtBookcode.Text)
                        rd = .ExecuteReader
                    End With
                    rd.Read()
                    If rd.HasRows Then
                        ' The book description joins its three description columns with single
                        ' spaces.
                        LabelBookdes.Text = rd!Bookdes1 & " " & rd!Bookdes2 & " " & rd!Bookdes3
                    Else
                        ' A book code missing from Bookcode is blanked here, which means AddData
                        ' and EditData will refuse to save until a valid code is chosen.
                        TxtBookcode.Text = ""
                        LabelBookdes.Text = ""
                    End If
                    rd.Close()
                Else
                    LabelBookdes.Text = ""
                End If

                'แสดงชื่อโปรเจค
                If Trim(TxtProjectcode.Text).Length > 0 Then
                    SqlStr = "Select * From Projectcode Where Projectcode=? "
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                        rd = .ExecuteReader
                    End With
                    rd.Read()
                    If rd.HasRows Then
                        LabelProjectdes.Text = rd!Projectdes
                    Else
                        TxtProjectcode.Text = ""
                        LabelProjectdes.Text = ""
                    End If
                    rd.Close()
                Else
                    LabelProjectdes.Text = ""
                End If

                'แสดงข้อมูลรหัสบัญชี ,Acctype
                If Trim(TxtAccsubcode.Text).Length > 0 Then
                    SqlStr = "Select * From Accsubcode Where Accsubcode=?"
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myConn
                        .Parameters.Clear()
                        .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                        rd = .ExecuteReader
                    End With
                    rd.Read()
                    If rd.HasRows Then

                        ' Acctype "1" allows only a receive amount, "2" allows only a pay amount,
                        ' and "3" allows both. Any other value leaves the boxes as they were.
                        ' Unlike ShowAccsubcode, the stored amounts are not reset here, so the
                        ' loaded values stay visible.
                        If rd.Item("Acctype") = "1" Then
                            TxtPaymoney.Enabled = False
                            TxtRecvmoney.Enabled = True
                        ElseIf rd.Item("Acctype") = "2" Then
                            TxtRecvmoney.Enabled = False
                            TxtPaymoney.Enabled = True
                        ElseIf rd.Item("Acctype") = "3" Then
                            TxtRecvmoney.Enabled = True
                            TxtPaymoney.Enabled = True
                        End If

                    End If
                    rd.Close()
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "ToolStripSave_Click"
    Private Sub ToolStripSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSave.Click
        Call SaveData()
    End Sub
#End Region

#Region "SaveData"
    ''' <summary>
    ''' Chooses between insert and update from the caption mode: "A" inserts, and any other mode,
    ''' including one set with F12, updates.
    ''' </summary>
    Private Sub SaveData()
        If mCanadd = False And mCanedit = False Then Exit Sub
        If ChkMode(Me.Text) = "A" Then  '--- เพิ่มข้อมูล
            Call AddData()
        Else
            Call EditData()
        End If

    End Sub
#End Region

#Region "AddData"
    ''' <summary>
    ''' Validates the fields and asks for confirmation. Then, in one transaction, it optionally
    ''' allocates the next running number, rejects a duplicate document number, inserts the row and
    ''' writes the "A" log entry, so a failure at any step rolls back the counter increment as well.
    ''' </summary>
    Private Sub AddData()
        Dim tran As OleDb.OleDbTransaction
        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader
        Dim LastDocrun As Integer

        If mCanadd = False Then Exit Sub

        cmd = New OleDb.OleDbCommand

        If mCanadd = False Then Exit Sub
        ' The checks run in order and stop at the first failure. Text fields are trimmed, so a
        ' value of only spaces counts as empty.
        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccsubcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccmaincode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดธนาคาร/เงินสดโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf TxtRecvmoney.Value = 0 And TxtPaymoney.Value = 0 Then
            MessageBox.Show("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            tran = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' When either flag is not "Y", the number typed by the user is used unchanged.
            If myRunDoc = "Y" Then
                If mChkrundoc = "Y" Then
                    SqlStr = "Select * From Docno"
                    With cmd
                        .CommandType = CommandType.Text
                        .CommandText = SqlStr
                        .Connection = myConn
                        .Transaction = tran
                        rd = .ExecuteReader()
                    End With

                    rd.Read()
                    If rd.HasRows Then
                        ' The number is rebuilt from the counter read inside the transaction and
                        ' overwrites the previewed one. For example, a stored counter of 42 gives
                        ' the prefix plus RunDigit(43), and the counter is then written back as
                        ' 43.
                        TxtDocno.Text = rd!Maindocref & RunDigit(rd!Maindocrun + 1)
                        LastDocrun = rd!Maindocrun
                        LastDocrun = LastDocrun + 1
                        rd.Close()
                        ' This update has no Where clause, so it sets Maindocrun on every Docno
                        ' row. The code treats that table as holding a single counter row.
                        SqlStr = "Update Docno Set Maindocrun=" & LastDocrun & ""

                        With cmd
                            .CommandType = CommandType.Text
                            .CommandText = SqlStr
                            .Connection = myConn
                            .Transaction = tran
                            .ExecuteNonQuery()
                        End With

                    End If
                    rd.Close()
                End If
            End If

            ' The duplicate check runs inside the same transaction. On a duplicate, the connection
            ' is closed without Commit, so the counter update made above is not kept.
            SqlStr = "Select * From Maindata Where Docno=?"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Transaction = tran
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                rd = .ExecuteReader
            End With

            rd.Read()
            If rd.HasRows Then
                MessageBox.Show("ข้อมูลซ้ำ โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                rd.Close()
                myConn.Close()
                Exit Sub
            End If
            rd.Close()

            ' Days and the two amounts are written directly into the SQL text. The other ten
            ' columns use ? placeholders, bound below in the same order they appear.
            SqlStr = "Insert Into Maindata (Docno,Days,Accsubcode,Accsubdes,Accmaincode,Part1,Part2,"
            SqlStr = SqlStr & "Bookcode,Projectcode,Recvmoney,Paymoney,Refdoc,Comments)"
            SqlStr = SqlStr & " Values (?,"
            SqlStr = SqlStr & "'" & CheckDate(TxtDays.DateTime) & "',"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "" & TxtRecvmoney.Value & ","        'จำนวนเงินรับ
            SqlStr = SqlStr & "" & TxtPaymoney.Value & ","          'จำนวนเงินจ่าย
            SqlStr = SqlStr & "?,"
            SqlStr = SqlStr & "?)"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Transaction = tran
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcode", TxtBookcode.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Refdoc", TxtRefdoc.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .ExecuteNonQuery()
            End With

            ' The log row is written on the same connection and transaction, so the insert and its
            ' "A" log entry commit together or not at all.
            Call SaveLog(Me.Text, Me.Name, Me.TxtDocno.Text, "A", myConn, tran)
            tran.Commit()
            ' The global myClearText decides whether the form resets after a save. Otherwise the
            ' saved values stay on screen in Add mode.
            If myClearText = "Y" Then Call ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                                    "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            ' The rollback has its own Try because the exception may come from before
            ' BeginTransaction, for example from Open, when there is no transaction to roll back.
            Try
                tran.Rollback()
            Catch
            End Try

        Finally
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "EditData"
    ''' <summary>
    ''' Applies the same validation as AddData and asks for confirmation. It then confirms the row
    ''' still exists, updates every column except Docno, and logs "E" in one transaction. Its
    ''' Finally puts the form back into Add mode.
    ''' </summary>
    Private Sub EditData()

        Dim tran As OleDb.OleDbTransaction
        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        If mCanedit = False Then Exit Sub

        cmd = New OleDb.OleDbCommand

        If mCanedit = False Then Exit Sub

        If Trim(TxtDocno.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccsubcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีย่อยโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtAccmaincode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสบัญชีหลักโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf Trim(TxtBookcode.Text).Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนรหัสสมุดธนาคาร/เงินสดโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        ElseIf TxtRecvmoney.Value = 0 And TxtPaymoney.Value = 0 Then
            MessageBox.Show("ไม่มีการป้อนจำนวนเงินโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("ต้องการแก้ไขข้อมูลนี้หรือไม่ ?", "Message", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            tran = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            SqlStr = "Select * From Maindata  Where Docno=?"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Transaction = tran
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                rd = .ExecuteReader
            End With

            rd.Read()
            ' A missing row can occur when the number was typed after loading, when the row was
            ' deleted elsewhere, or when F12 switched the mode without a load. Exiting here still
            ' runs Finally, which sets Add mode and closes the connection.
            If Not rd.HasRows Then
                rd.Close()
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการแก้ไข โปรดตรวจสอบ !", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub
            End If
            rd.Close()

            ' This statement has ten placeholders: nine for the edited columns followed by the
            ' Docno in the Where clause. The parameters below must keep that same order.
            SqlStr = "Update  Maindata Set "
            SqlStr = SqlStr & "Days='" & CheckDate(TxtDays.DateTime) & "',"
            SqlStr = SqlStr & "Accsubcode=?,"
            SqlStr = SqlStr & "Accsubdes=?,"
            SqlStr = SqlStr & "Accmaincode=?,"

            SqlStr = SqlStr & "Part1=?,"
            SqlStr = SqlStr & "Part2=?,"
            SqlStr = SqlStr & "Bookcode=?,"
            SqlStr = SqlStr & "Projectcode=?,"
            SqlStr = SqlStr & "Recvmoney=" & TxtRecvmoney.Value & ","        'จำนวนเงินรับ
            SqlStr = SqlStr & "Paymoney=" & TxtPaymoney.Value & ","          'จำนวนเงินจ่าย
            SqlStr = SqlStr & "Refdoc=?,"
            SqlStr = SqlStr & "Comments=? "
            SqlStr = SqlStr & " Where Docno=?"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Transaction = tran
                .Parameters.Clear()
                .Parameters.AddWithValue("@Accsubcode", TxtAccsubcode.Text)
                .Parameters.AddWithValue("@Accsubdes", TxtAccsubdes.Text)
                .Parameters.AddWithValue("@Accmaincode", TxtAccmaincode.Text)
                .Parameters.AddWithValue("@Part1", TxtPart1.Text)
                .Parameters.AddWithValue("@Part2", TxtPart2.Text)
                .Parameters.AddWithValue("@Bookcode", TxtBookcode.Text)
                .Parameters.AddWithValue("@Projectcode", TxtProjectcode.Text)
                .Parameters.AddWithValue("@Refdoc", TxtRefdoc.Text)
                .Parameters.AddWithValue("@Comments", TxtComments.Text)
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            Call SaveLog(Me.Text, Me.Name, Me.TxtDocno.Text, "E", myConn, tran)
            tran.Commit()
            If myClearText = "Y" Then Call ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                tran.Rollback()
            Catch
            End Try

        Finally
            ' Every attempt that reaches the Try ends in Add mode, even a failed one. Saving again
            ' without reloading the entry would therefore go to AddData, which reports the
            ' existing row as a duplicate.
            Me.Text = SetMode(mFormtext, "Add")
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "TxtAccsubcode_Leave"
    Private Sub TxtAccsubcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtAccsubcode.Leave
        If TxtAccsubcode.Text.Length > 0 Then
            Call ShowAccsubcode(TxtAccsubcode.Text)
        End If
    End Sub
#End Region

#Region "BtnSeekaccsub_Click"
    Private Sub BtnSeekaccsub_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekaccsub.Click
        Dim f As New Frm_seekaccsubcode
        f.Location = New Point(159, 101)
        f.ShowDialog(Me)
        Call ShowAccsubcode(myFormParameterStrA)
    End Sub
#End Region

#Region "ShowAccsubcode"
    ''' <summary>
    ''' Fills the sub account code, its description and its main code from Accsubcode. Then it sets
    ''' the money boxes by account type. In Add mode, the description is also copied into Part1 and
    ''' both amounts reset to zero. In other modes, the amount on each side that stays enabled is
    ''' kept. If the code is not found, the fields are left untouched.
    ''' </summary>
    Private Sub ShowAccsubcode(ByVal SeekCode As String)

        Dim cmd As New OleDb.OleDbCommand
        Dim temp_Recv As Decimal = 0
        Dim temp_Paym As Decimal = 0
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        Try

            If SeekCode.Length = 0 Then Exit Sub

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlStr = "Select * From Accsubcode Where Accsubcode=?"
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Accsubcode", SeekCode)
                rd = .ExecuteReader
            End With

            rd.Read()
            If rd.HasRows Then
                TxtAccsubcode.Text = rd!Accsubcode
                TxtAccsubdes.Text = rd!Accsubdes
                TxtAccmaincode.Text = rd!Accmaincode

                ' Both amounts are saved before the branches overwrite them, so Edit mode can
                ' restore them. For example, with receive 500, pay 200 and an account type of "1",
                ' the result is receive 500 and pay 0.
                temp_Paym = TxtPaymoney.Value
                temp_Recv = TxtRecvmoney.Value

                ' Add mode also puts the account description into Part1 as a default text, which
                ' Edit mode leaves alone so the stored text is not overwritten.
                If ChkMode(Me.Text) = "A" Then   'เพิ่มรายการ
                    TxtPart1.Text = rd!Accsubdes
                    If rd.Item("Acctype") = "1" Then
                        TxtPaymoney.Enabled = False
                        TxtRecvmoney.Enabled = True
                        TxtPaymoney.Value = 0
                        TxtRecvmoney.Value = 0
                    ElseIf rd.Item("Acctype") = "2" Then
                        TxtRecvmoney.Enabled = False
                        TxtPaymoney.Enabled = True
                        TxtPaymoney.Value = 0
                        TxtRecvmoney.Value = 0
                    ElseIf rd.Item("Acctype") = "3" Then
                        TxtRecvmoney.Enabled = True
                        TxtPaymoney.Enabled = True
                        TxtPaymoney.Value = 0
                        TxtRecvmoney.Value = 0
                    End If
                Else
                    If rd.Item("Acctype") = "1" Then
                        TxtPaymoney.Enabled = False
                        TxtRecvmoney.Enabled = True
                        TxtPaymoney.Value = 0
                        TxtRecvmoney.Value = temp_Recv
                    ElseIf rd.Item("Acctype") = "2" Then
                        TxtRecvmoney.Enabled = False
                        TxtPaymoney.Enabled = True
                        TxtPaymoney.Value = temp_Paym
                        TxtRecvmoney.Value = 0
                    ElseIf rd.Item("Acctype") = "3" Then
                        TxtRecvmoney.Enabled = True
                        TxtPaymoney.Enabled = True
                        TxtPaymoney.Value = temp_Paym
                        TxtRecvmoney.Value = temp_Recv
                    End If
                End If

            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "TxtBookcode_Leave"
    Private Sub TxtBookcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtBookcode.Leave
        If TxtBookcode.Text.Length > 0 Then
            Call ShowBookcode(TxtBookcode.Text)
        End If
    End Sub
#End Region

#Region "BtnSeekBook_Click"
    Private Sub BtnSeekBook_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekBook.Click
        Dim f As New Frm_seekbookcode
        f.Location = New Point(159, 101)
        f.ShowDialog(Me)
        Call ShowBookcode(myFormParameterStrA)
    End Sub
#End Region

#Region "ShowBookcode"
    ''' <summary>
    ''' Replaces the typed code with the stored one and shows the joined description. A code that is
    ''' not found is blanked together with its label, so an invalid book code never stays in the
    ''' field.
    ''' </summary>
    Private Sub ShowBookcode(ByVal SeekCode As String)

        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        Try
            If SeekCode.Length = 0 Then Exit Sub

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlStr = "Select * From Bookcode Where Bookcode=?"
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Bookcode", SeekCode)
                rd = .ExecuteReader
            End With

            rd.Read()
            If rd.HasRows Then
                TxtBookcode.Text = rd!Bookcode
                LabelBookdes.Text = rd!Bookdes1 & " " & rd!Bookdes2 & " " & rd!Bookdes3
            Else
                TxtBookcode.Text = ""
                LabelBookdes.Text = ""
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "TxtProjectcode_Leave"
    Private Sub TxtProjectcode_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles TxtProjectcode.Leave
        If TxtProjectcode.Text.Length > 0 Then
            Call ShowProjectcode(TxtProjectcode.Text)
        End If
    End Sub
#End Region

#Region "BtnSeekProject_Click"
    Private Sub BtnSeekProject_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BtnSeekProject.Click
        Dim f As New Frm_seekprojectcode
        f.Location = New Point(159, 101)
        f.ShowDialog(Me)
        Call ShowProjectcode(myFormParameterStrA)
    End Sub
#End Region

#Region "ShowProjectcode"
    ''' <summary>
    ''' Works like ShowBookcode but for projects: a found code shows its description, and an unknown
    ''' code and its label are both cleared.
    ''' </summary>
    Private Sub ShowProjectcode(ByVal SeekCode As String)

        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader

        Try
            If SeekCode.Length = 0 Then Exit Sub

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlStr = "Select * From Projectcode Where Projectcode=?"
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Parameters.Clear()
                .Parameters.AddWithValue("@Projectcode", SeekCode)
                rd = .ExecuteReader
            End With

            rd.Read()
            If rd.HasRows Then
                TxtProjectcode.Text = rd!Projectcode
                LabelProjectdes.Text = rd!Projectdes
            Else
                TxtProjectcode.Text = ""
                LabelProjectdes.Text = ""
            End If
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "ToolStripExit_Click"
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
#End Region

#Region "ToolStripDel_Click"
    Private Sub ToolStripDel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDel.Click
        Call DeleteData()
    End Sub
#End Region

#Region "DeleteData"
    ''' <summary>
    ''' Deletes the row for the current document number and writes a "D" log entry in one
    ''' transaction, then clears the form. There is no existence check, so an unknown number still
    ''' runs the delete, which removes no rows, and is still logged.
    ''' </summary>
    Private Sub DeleteData()

        Dim tran As OleDb.OleDbTransaction
        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String

        If mCandelete = False Then Exit Sub

        cmd = New OleDb.OleDbCommand

        If mCandelete = False Then Exit Sub

        ' Unlike the save routines, this check does not trim, so a number made only of spaces gets
        ' past it.
        If TxtDocno.Text.Length = 0 Then
            MessageBox.Show("ไม่มีการป้อนเลขที่เอกสารโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        If MessageBox.Show("ต้องการลบข้อมูลนี้หรือไม่ ?", "Message", _
            MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
            Exit Sub
        End If

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            tran = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            SqlStr = "Delete From Maindata "
            SqlStr = SqlStr & "Where Docno=?"

            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                .Transaction = tran
                .Parameters.Clear()
                .Parameters.AddWithValue("@Docno", TxtDocno.Text)
                .ExecuteNonQuery()
            End With

            Call SaveLog(Me.Text, Me.Name, Me.TxtDocno.Text, "D", myConn, tran)
            tran.Commit()
            Call ClearText()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Try
                tran.Rollback()
            Catch
            End Try

        Finally
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "ToolStripPrint_Click"
    Private Sub ToolStripPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripPrint.Click
        Call PrintData()
    End Sub
#End Region

#Region "PrintData"
    ''' <summary>
    ''' Builds the report for the day in TxtDays. It starts from the yearly opening total in
    ''' Summarydata, adds all Maindata movement from myBeginaccday up to the day before, and then
    ''' adds running totals for each entry of the chosen day. The rows go into a DataSet registered
    ''' with the Stimulsoft report under the name Maindata.
    ''' </summary>
    Private Sub PrintData()

        Dim tran As OleDb.OleDbTransaction
        Dim cmd As New OleDb.OleDbCommand
        Dim SqlStr As String
        Dim rd As OleDb.OleDbDataReader
        Dim ReportPath As String
        Dim da As OleDb.OleDbDataAdapter
        Dim ds As DataSet
        Dim dt As DataTable
        Dim tablename As String
        Dim BeginYear As Integer
        Dim BalanceAmount As Decimal      'ยอดยกไป
        Dim SumBeginAmount As Decimal     'ยอดยกมา
        Dim SumMovAmount As Decimal       'ยอดเคลื่อนไหว
        Dim TotalBalance As Decimal = 0   'ยอดรวม
        Dim RecvAmount As Decimal = 0     'รวมยอดรับ
        Dim PayAmount As Decimal = 0      'รวมยอดจ่าย
        Dim BeginDay As Date              'เริ่มต้น
        Dim EndDay As Date                'สิ้นสุด
        Dim i As Integer
        Dim dr As DataRow
        Dim report As New Stimulsoft.Report.StiReport

        If mCanprint = False Then Exit Sub

        cmd = New OleDb.OleDbCommand
        If Year(Now) > 2500 Then
            BeginYear = Year(Now) - 543
        Else
            BeginYear = Year(Now)
        End If

        SumMovAmount = 0
        SumBeginAmount = 0
        BalanceAmount = 0
        RecvAmount = 0
        PayAmount = 0

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            ' The 'Blank' filter is meant to return no rows, so Fill only creates the column
            ' layout. The money columns are aliased as Balance, Forward, Recv and Pay to get
            ' numeric columns for the computed values filled in below.
            SqlStr = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,Bookdes1,Bookdes2,Bookdes3,"
            SqlStr = SqlStr & " Recvmoney,Paymoney,Recvmoney As Balance, Paymoney As Forward, Paymoney As Recv, Paymoney As Pay "
            SqlStr = SqlStr & " From View_maindata  Where Docno='Blank' "
            SqlStr = SqlStr & " Order By Docno "

            da = New OleDb.OleDbDataAdapter(SqlStr, myConn)
            ds = New DataSet
            da.Fill(ds, "Maindata")
            dt = ds.Tables("Maindata")

            'คำนวณหายอดยกไป , ยอดยกไป = ยอดยกมา+(ยอดคงเหลือจากวันเริ่มต้น-วันก่อนวันที่เลือก)
            'หายอดยกมา ของต้นปี
            SqlStr = "Select Sum(Recvmoney - Paymoney) As ChkSum  From Summarydata  Where Years=" & myBeginaccyear & ""

            ' The opening total is the sum of receive minus pay over all Summarydata rows for the
            ' year in myBeginaccyear.
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                rd = .ExecuteReader
            End With
            rd.Read()
            If rd.HasRows Then
                ' SUM returns NULL when no rows match, and that case is treated as a total of
                ' zero.
                If Not IsDBNull(rd!ChkSum) Then
                    SumBeginAmount = rd!ChkSum
                Else
                    SumBeginAmount = 0
                End If
            End If
            rd.Close()

            'ยอดคงเหลือจากวันเริ่มต้น-วันก่อนวันที่เลือก
            BeginDay = myBeginaccday
            ' The range stops the day before the chosen day, so that day's own entries appear only
            ' as report rows and are not counted in the amount brought forward. For example, a
            ' chosen day of the 15th sums entries up to the 14th.
            EndDay = DateAdd(DateInterval.Day, -1, TxtDays.DateTime)
            i = 0

            SqlStr = "Select  Sum(Recvmoney - Paymoney) As Summain  From  Maindata "
            SqlStr = SqlStr & " Where  Days  Between " & SeekDate(BeginDay) & " And " & SeekDate(EndDay) & " "
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                rd = .ExecuteReader
            End With
            rd.Read()
            If rd.HasRows Then
                If Not IsDBNull(rd!Summain) Then
                    SumMovAmount = rd!Summain
                Else
                    SumMovAmount = 0
                End If
            End If
            rd.Close()
            ' The amount brought forward is the opening total plus the movement. For example, an
            ' opening total of 10000 and a movement of -2500 give 7500.
            BalanceAmount = SumBeginAmount + SumMovAmount
            TotalBalance = 0

            'ดึงข้อมูลค่าใช้จ่ายประจำวัน
            SqlStr = "Select  *  From  View_maindata  Where Days=" & SeekDate(TxtDays.DateTime) & ""
            SqlStr = SqlStr & " Order By Docno "
            With cmd
                .CommandType = CommandType.Text
                .CommandText = SqlStr
                .Connection = myConn
                rd = .ExecuteReader()
            End With

            ' Forward is the same on every row. Recv and Pay accumulate through the day in Docno
            ' order, and Balance equals Forward plus the accumulated receive minus the accumulated
            ' pay. For example, with Forward at 7500, a receive of 1000 followed by a pay of 300
            ' gives balances of 8500 and then 8200.
            While rd.Read

                dr = dt.NewRow()

                dr("Docno") = rd!Docno
                dr("Days") = rd!Days
                dr("Accsubcode") = rd!Accsubcode
                dr("Accsubdes") = rd!Accsubdes

                dr("Part1") = rd!Part1
                dr("Part2") = rd!Part2
                dr("Bookcode") = rd!Bookcode
                dr("Bookdes1") = rd!Bookdes1
                dr("Bookdes2") = rd!Bookdes2
                dr("Bookdes3") = rd!Bookdes3
                dr("Recvmoney") = rd!Recvmoney
                dr("Paymoney") = rd!Paymoney
                dr("Forward") = BalanceAmount
                RecvAmount = RecvAmount + rd!Recvmoney     'รวมยอดรับ
                PayAmount = PayAmount + rd!Paymoney        'รวมยอดจ่าย

                '--- สรุปผลยอดแต่ละรายการ -------------------------------------------------------------------------

                dr("Recv") = RecvAmount
                dr("Pay") = PayAmount

                TotalBalance = BalanceAmount + (RecvAmount - PayAmount)
                dr("Balance") = TotalBalance

                dt.Rows.Add(dr)

            End While
            rd.Close()
            tablename = "Maindata"
            ' When the day has no entries, no report is shown and no print log is written.
            If ds.Tables("Maindata").Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                MessageBox.Show("ไม่พบข้อมูลที่ต้องการรายงานโปรดตรวจสอบ ! ", "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                myConn.Close()
                Exit Sub
            End If

            ReportPath = myReportPath & "\Rep_maindata.mrt"

            report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            report.Load(ReportPath)

            ' The report is compiled before its Companyname and Printname variables are assigned,
            ' so the values are set on the compiled report.
            report.Compile()
            report("Companyname") = myCompanyName
            report("Printname") = myUserName

            report.RegData(ds)
            report.Show()

            '--- บันทึก Log การพิมพ์ ---------------------------------------------------------------
            tran = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The "P" log entry is written only after the preview has been shown, in its own short
            ' transaction. It records the current document number, even though the report covers
            ' the whole day.
            Call SaveLog(Me.Text, Me.Name, Me.TxtDocno.Text, "P", myConn, tran)
            tran.Commit()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
#End Region

#Region "ToolStripDesign_Click"
    Private Sub ToolStripDesign_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripDesign.Click
        Call DesignReport()
    End Sub
#End Region

#Region "DesignReport"
    ''' <summary>
    ''' Opens the Stimulsoft designer on the same report file. It registers the empty Maindata
    ''' layout so the designer can see the field names. After Design returns, an "S" log entry is
    ''' written.
    ''' </summary>
    Private Sub DesignReport()

        Dim ds As DataSet
        Dim da As OleDb.OleDbDataAdapter
        Dim ReportPath As String
        Dim report As New Stimulsoft.Report.StiReport
        Dim SqlStr As String
        Dim tran As OleDb.OleDbTransaction

        If mCandesign = False Then Exit Sub

        Try
            Cursor.Current = Cursors.WaitCursor

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            SqlStr = "Select  Docno,Days,Accsubcode,Accsubdes,Part1,Part2,Bookcode,Bookdes1,Bookdes2,Bookdes3,"
            SqlStr = SqlStr & " Recvmoney,Paymoney,Recvmoney As Balance, Paymoney As Forward, Paymoney As Recv, Paymoney As Pay "
            ' This is the same empty-schema query PrintData uses, so a report designed here binds
            ' to the columns PrintData fills.
            SqlStr = SqlStr & " From View_maindata  Where Docno='Blank' "
            SqlStr = SqlStr & " Order By Docno "

            da = New OleDb.OleDbDataAdapter(SqlStr, myConn)
            ds = New DataSet
            da.Fill(ds, "Maindata")

            ReportPath = myReportPath & "\Rep_maindata.mrt"

            report.ScriptLanguage = Stimulsoft.Report.StiReportLanguageType.VB
            report.Load(ReportPath)

            report.RegData(ds)
            report.Design()


            '--- บันทึก Log การออกแบบรายงาน -------------------------------------------------------
            tran = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
            Call SaveLog(Me.Text, Me.Name, Me.TxtDocno.Text, "S", myConn, tran)
            tran.Commit()
            myConn.Close()

        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, _
                            "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            Cursor.Current = Cursors.Default
            myConn.Close()
        End Try

    End Sub
#End Region


End Class
