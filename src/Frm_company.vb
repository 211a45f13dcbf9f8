' Edits the company settings in a form that loads the single stored record and writes it back. On
' load, CheckPermission reads the current user's rights for this form and may disable saving or
' close the form, and then ShowCompany fills the controls from the Company table. AddData saves
' every field in one transaction, then copies the values into the program-wide company variables.
' Each database method closes and reopens the shared connection myConn from myStrConn before it
' works, and closes it again afterwards.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports Infragistics.Win.UltraWinEditors
Imports DevExpress
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraGrid.Columns
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.XtraCharts.Native
Imports DevExpress.XtraCharts
Imports DevExpress.Utils
Imports DevComponents.DotNetBar.Rendering

Public Class Frm_company

    ''' <summary>
    ''' Both flags start as True, so a user with no Permission row for this form can open it and
    ''' save.
    ''' </summary>
    Dim mCanopen As Boolean = True
    Dim mCanadd As Boolean = True

    Private Sub Frm_company_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        CheckPermission()
        ShowCompany()

    End Sub


    ''' <summary>
    ''' Enter and Down move focus forward, Up moves it back with Shift+Tab, F2 saves through the
    ''' same path as the toolbar button, and F9 closes the form.
    ''' </summary>
    Private Sub Frm_company_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F2 Then
            AddData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' The carriage return is marked handled, so the Enter that KeyDown already turned into a Tab
    ''' does nothing further.
    ''' </summary>
    Private Sub Frm_company_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Looks up the row for the current user code and the fixed form name "Frm_company". If no row
    ''' matches, both flags keep their defaults. Any error closes the form.
    ''' </summary>
    Private Sub CheckPermission()
        Dim cmd As New OleDbCommand

        Dim mFormname As String = "Frm_company"
        Dim sSQL As String
        Dim dr As OleDbDataReader

        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            sSQL = "Select * From Permission Where Personcode=? "
            sSQL = sSQL + "And Formname=?"
            With cmd
                .CommandType = CommandType.Text
                .CommandText = sSQL
                .Connection = myConn
                .Parameters.AddWithValue("@Personcode", myUserCode & "")
                .Parameters.AddWithValue("@Formname", mFormname)
                dr = .ExecuteReader
            End With

            ' Read moves to the first row, and HasRows then tells whether that row exists before
            ' the two flags are read from it.
            dr.Read()

            If dr.HasRows = True Then

                mCanopen = dr("Canopen")
                mCanadd = dr("Canadd")

                ' Turning off the toolbar button does not block F2, so AddData checks mCanadd
                ' again itself.
                If mCanadd = False Then ToolStripAdd.Enabled = False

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

    Private Sub ToolStripAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripAdd.Click
        AddData()
    End Sub
    ''' <summary>
    ''' Asks for confirmation, then updates the Company table in a ReadCommitted transaction. After
    ''' commit it refreshes the program-wide variables. The form closes only after a successful
    ''' save.
    ''' </summary>
    Private Sub AddData()
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim trans As OleDbTransaction = Nothing
        If mCanadd = False Then Exit Sub
        If MessageBox.Show("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", "Message", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            trans = myConn.BeginTransaction(IsolationLevel.ReadCommitted)

            ' OleDb binds each ? by position, not by name, so the AddWithValue calls below must
            ' keep the same order as the placeholders. Beginaccday, Runningdigit and Logclear are
            ' written straight into the text, so they have no parameter.
            sSQL = "Update Company Set "
            sSQL = sSQL & "Companyname=?,"
            sSQL = sSQL & "Companyaddr1=?,"
            sSQL = sSQL & "Companyaddr2=?,"
            sSQL = sSQL & "Companytel=?,"
            sSQL = sSQL & "Companyfax=?,"
            sSQL = sSQL & "Companymail=?,"
            sSQL = sSQL & "Companyweb=?,"
            sSQL = sSQL & "Companytax=?,"
            sSQL = sSQL & "Companyreg=?,"
            sSQL = sSQL & "Beginaccday='" & CheckDate(TxtBeginaccday.DateTime) & "',"
            sSQL = sSQL & "Runningdoc=?,"
            ' Only the first character of the combo text is used as the digit count, so "4 ..."
            ' stores 4. A non-digit first character makes CInt throw, and the Catch block rolls
            ' the change back.
            sSQL = sSQL & "Runningdigit=" & CInt(Mid(ComboRunningdigit.Text, 1, 1)) & ","
            sSQL = sSQL & "ClearText=?,"
            sSQL = sSQL & "Formcolor=?,"
            sSQL = sSQL & "Seekauto=?,"
            sSQL = sSQL & "Logclear=" & TxtLogclear.Value & ""

            With cmd
                .CommandType = CommandType.Text
                .CommandText = sSQL
                .Connection = myConn
                .Transaction = trans
                .Parameters.AddWithValue("@Companyname", TxtCompanyname.Text)
                .Parameters.AddWithValue("@Companyaddr1", TxtCompanyaddr1.Text)
                .Parameters.AddWithValue("@Companyaddr2", TxtCompanyaddr2.Text)
                .Parameters.AddWithValue("@Companytel", TxtCompanytel.Text)
                .Parameters.AddWithValue("@Companyfax", TxtCompanyfax.Text)
                .Parameters.AddWithValue("@Companymail", TxtCompanymail.Text)
                .Parameters.AddWithValue("@Companyweb", TxtCompanyweb.Text)
                .Parameters.AddWithValue("@Companytax", TxtCompanytax.Text)
                .Parameters.AddWithValue("@Companyreg", TxtCompanyreg.Text)
                ' Runningdoc, ClearText, Formcolor and Seekauto store just the leading character
                ' of their combo text as a code.
                .Parameters.AddWithValue("@Runningdoc", Mid(ComboRunningdoc.Text, 1, 1))
                .Parameters.AddWithValue("@ClearText", Mid(ComboClearText.Text, 1, 1))
                .Parameters.AddWithValue("@Formcolor", Mid(ComboFormcolor.Text, 1, 1))
                .Parameters.AddWithValue("@Seekauto", Mid(ComboSeekauto.Text, 1, 1))
                .ExecuteNonQuery()
            End With


            ' The public variables are changed only after Commit succeeds, so a failed save leaves
            ' them as they were.
            trans.Commit()
            ' Update Public Variable
            myCompanyName = TxtCompanyname.Text
            myCompanyAddr1 = TxtCompanyaddr1.Text
            myCompanyAddr2 = TxtCompanyaddr2.Text
            myCompanyTel = TxtCompanytel.Text
            myCompanyFax = TxtCompanyfax.Text
            myCompanyMail = TxtCompanymail.Text
            myCompanyWeb = TxtCompanyweb.Text
            myCompanyTax = TxtCompanytax.Text
            myCompanyReg = TxtCompanyreg.Text
            myBeginaccday = TxtBeginaccday.DateTime

            myRunDoc = Mid(ComboRunningdoc.Text, 1, 1)
            myRunDigit = Mid(ComboRunningdigit.Text, 1, 1)
            myClearText = Mid(ComboClearText.Text, 1, 1)
            ' Formcolor and Seekauto keep the full combo text here, while the table got only the
            ' first character.
            myFormcolor = ComboFormcolor.Text
            mySeekauto = ComboSeekauto.Text
            myLogclear = TxtLogclear.Text

            ' A year above 2500 is taken as Buddhist era and has 543 taken away, so 2560 becomes
            ' 2017. Smaller years are kept as they are.
            myBeginaccyear = Year(TxtBeginaccday.DateTime)
            If myBeginaccyear > 2500 Then
                myBeginaccyear = myBeginaccyear - 543
            End If


        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            ' The rollback has its own Try because trans is still Nothing when the failure
            ' happened before BeginTransaction. Any error from the rollback is ignored.
            Try
                trans.Rollback()
            Catch
            End Try
            Exit Sub
        Finally
            ' Finally still runs after the Exit Sub in the Catch block, so the connection is
            ' closed on both paths.
            myConn.Close()
        End Try

        ' The form closes after a successful save; after a failed one it stays open for a retry.
        Me.Close()

    End Sub

    ''' <summary>
    ''' Fills the controls from the first row of Company. If the table is empty, the controls are
    ''' left unchanged.
    ''' </summary>
    Private Sub ShowCompany()
        Dim cmd As New OleDbCommand
        Dim sSQL As String
        Dim dr As OleDbDataReader

        Try

            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With


            sSQL = "Select * From Company "
            With cmd
                .CommandType = CommandType.Text
                .CommandText = sSQL
                .Connection = myConn
                dr = .ExecuteReader
            End With

            dr.Read()

            If dr.HasRows = True Then

                TxtCompanyname.Text = dr("Companyname")
                TxtCompanyaddr1.Text = dr("Companyaddr1")
                TxtCompanyaddr2.Text = dr("Companyaddr2")
                TxtCompanytel.Text = dr("Companytel")
                TxtCompanyfax.Text = dr("Companyfax")
                TxtCompanymail.Text = dr("Companymail")
                TxtCompanyweb.Text = dr("Companyweb")
                TxtCompanytax.Text = dr("Companytax")
                TxtCompanyreg.Text = dr("Companyreg")
                ' A null start date shows today's date, so the date editor never receives DBNull.
                If IsDBNull(dr("Beginaccday")) = True Then
                    TxtBeginaccday.DateTime = Now.Date
                Else
                    TxtBeginaccday.DateTime = dr("Beginaccday")
                End If

                ComboRunningdoc.Text = dr("Runningdoc")
                ComboRunningdigit.Text = dr("Runningdigit")
                ComboClearText.Text = dr("ClearText")
                ' Stored codes "1", "2" and "3" select items 0 to 2. Any other value leaves the
                ' current selection alone. Changing the index fires
                ' ComboFormcolor_SelectedIndexChanged, which recolors the main ribbon as the
                ' record loads.
                If dr("Formcolor") = "1" Then
                    ComboFormcolor.SelectedIndex = 0
                End If
                If dr("Formcolor") = "2" Then
                    ComboFormcolor.SelectedIndex = 1
                End If
                If dr("Formcolor") = "3" Then
                    ComboFormcolor.SelectedIndex = 2
                End If
                ComboSeekauto.Text = dr("Seekauto")
                TxtLogclear.Value = dr("Logclear")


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

    ''' <summary>
    ''' Applies the chosen color scheme to the main form's ribbon at once, before any save, based on
    ''' the leading character "1", "2" or "3". Other characters leave the ribbon unchanged.
    ''' </summary>
    Private Sub ComboFormcolor_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboFormcolor.SelectedIndexChanged
        If Mid(ComboFormcolor.Text, 1, 1) = "1" Then
            My.Forms.Frm_main.MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black

        ElseIf Mid(ComboFormcolor.Text, 1, 1) = "2" Then
            My.Forms.Frm_main.MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver

        ElseIf Mid(ComboFormcolor.Text, 1, 1) = "3" Then
            My.Forms.Frm_main.MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue

        End If
    End Sub

End Class
