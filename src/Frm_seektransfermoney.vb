' Runs a search popup over the Transfermoney table and returns the picked document number to its
' caller through the shared myFormParameterStrA. The user chooses one of eight radio-button modes:
' a date range, or a text match on document number, description, sub or main account code, source
' or destination book code, or project code. SeekData builds the query for the checked mode, fills
' the grid from the shared myConn connection, and a double-click on a row hands back its Docno and
' closes the form. The radio handlers only switch between the date pickers and the single search
' box.
Imports System.Windows.Forms
Imports DevExpress.XtraGrid
Imports DevExpress.XtraGrid.Views
Imports Stimulsoft.Report


Public Class Frm_seektransfermoney
    Private Sub Frm_seektransfermoney_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The return value is emptied first, so closing the form without double-clicking a row
        ' leaves the caller an empty string.
        myFormParameterStrA = ""
        '----------------เคลียร์ค่าก่อน--------------------------
        ClearText()
        ' When mySeekauto is "Y", the form searches at once with the defaults that ClearText just
        ' set, which gives today's rows in date mode.
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    Private Sub Frm_seektransfermoney_KeyDown(ByVal sender As Object, _
                                  ByVal e As System.Windows.Forms.KeyEventArgs) _
                                  Handles MyBase.KeyDown
        ' Enter and the down arrow move focus forward with a simulated Tab, and the up arrow moves
        ' it back with Shift+Tab.
        If e.KeyCode = Keys.Enter Then
            System.Windows.Forms.SendKeys.SendWait("{Tab}")
            '-----------------ปุ้มแป้นลูกศรลง------------------------
        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")
            '-----------------ปุ้มแป้นลูกศรขึ้น------------------------
        ElseIf e.KeyCode = Keys.Up Then
            SendKeys.SendWait("+{Tab}")
        ElseIf e.KeyCode = Keys.F4 Then
            ClearText()
        ElseIf e.KeyCode = Keys.F7 Then
            SeekData()
        ElseIf e.KeyCode = Keys.F9 Then
            Me.Close()
        End If
    End Sub

    Private Sub Frm_seektransfermoney_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' The carriage return is marked handled so that Enter does no more than the focus move
        ' made in KeyDown.
        If e.KeyChar = ControlChars.Cr Then
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    ''' <summary>
    ''' Resets the form to date-range mode with both dates set to today. The visibility lines are
    ''' set directly because checking RadioButton1 raises no CheckedChanged event when it is already
    ''' checked.
    ''' </summary>
    Private Sub ClearText()
        TxtSeek.Text = ""
        Label01.Visible = True
        Label02.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtSeek.Visible = False
        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        Dim SqlStr As String
        If RadioButton1.Checked = True Then
            ' Date mode puts the SeekDate text for both dates straight into the SQL and has no ?
            ' placeholder. Because of that, the parameter below is added only when this mode is
            ' off.
            SqlStr = "Select * From Transfermoney Where Days " & " Between " & SeekDate(TxtBeginday.DateTime) & " "
            SqlStr = SqlStr & " And  " & SeekDate(TxtEndday.DateTime) & " Order By Days,Docno"
        End If

        '---------จากเลขที่เอกสาร-----------------
        If RadioButton2.Checked = True Then
            ' Each text mode uses one positional OleDb ? placeholder, which is filled by the
            ' single parameter added after the connection opens.
            SqlStr = "Select * From Transfermoney Where  Docno Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If

        '---------จากรายละเอียด-----------------
        If RadioButton3.Checked = True Then
            SqlStr = "Select * From Transfermoney Where  Accsubdes Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If

        '---------จากรหัสบัญชีย่อย-----------------
        If RadioButton4.Checked = True Then
            SqlStr = "Select * From Transfermoney Where  Accsubcode Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If

        '---------จากรหัสบัญชีหลัก-----------------
        If RadioButton5.Checked = True Then
            SqlStr = "Select * From Transfermoney Where  Accmaincode Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If

        If RadioButton6.Checked = True Then
            SqlStr = "Select * From Transfermoney Where  Bookcodesrc Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If
        If RadioButton7.Checked = True Then
            SqlStr = "Select * From Transfermoney Where  Bookcodedes Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If
        If RadioButton8.Checked = True Then
            SqlStr = "Select * From Transfermoney Where  Projectcode Like ?  "
            SqlStr = SqlStr & " Order By Days,Docno"
        End If
        Try
            ' The shared connection is closed if it is still open and then reopened with
            ' myStrConn, so the query always runs on a freshly opened connection.
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim Da As New OleDb.OleDbDataAdapter(SqlStr, myConn)
            If RadioButton1.Checked = False Then
                ' The search text is wrapped in % signs to make a contains-match. For example,
                ' "015" becomes "%015%" and matches "DOC0150", while an empty box becomes "%%" and
                ' matches every non-null value.
                Da.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
            End If
            Dim Ds As New DataSet
            ' Rows are loaded into a table named "Openhead" and bound to the grid, sorted by Days
            ' and then by Docno.
            Da.Fill(Ds, "Openhead")
            GridControl.DataSource = Ds.Tables("Openhead")
            myConn.Close()

        Catch ex As Exception
            ' On any failure the error text is shown and the connection is closed, and the grid
            ' keeps whatever it showed before.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' The focused row's Docno is passed back through the shared variable before closing, and
        ' the caller reads it from there.
        myFormParameterStrA = CStr(GridView.GetFocusedRowCellValue("Docno"))
        Me.Close()
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when a button is checked and when it is unchecked. This handler
    ''' brings back the two date pickers and their labels and hides the search box.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Label01.Visible = True
        Label02.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = False
    End Sub

    ''' <summary>
    ''' This handler and those for buttons 3 to 8 all do the same thing: they hide the date controls
    ''' and show the single search box whose text feeds the ? parameter.
    ''' </summary>
    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton2.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton3.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton4.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton5_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton5.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton6_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton6.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton7_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton7.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub

    Private Sub RadioButton8_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles RadioButton8.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub
End Class
