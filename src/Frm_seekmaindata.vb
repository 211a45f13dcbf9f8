' A search dialog that looks up rows in the Maindata table and hands the chosen document number
' back to its caller. The user picks one of seven criteria with radio buttons: a date range or a
' partial text match on one column. SeekData builds the query, fills the grid through the shared
' connection myConn, and shows errors in a message box. Load clears myFormParameterStrA, and a
' double-click on a grid row sets it to that row's Docno before closing, so the caller reads it
' after the form closes. Keys Enter/Down/Up move focus, F4 resets, F7 searches and F9 closes.
Imports DevExpress.XtraGrid.Views
Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.OleDb


Public Class Frm_seekmaindata

    Private Sub Frm_seekmaindata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Reset first so that closing without picking a row leaves the caller an empty result.
        myFormParameterStrA = ""

        ClearText()

        ' When the shared flag mySeekauto is "Y", the grid fills at once with the default search,
        ' which is today's date range after ClearText.
        If mySeekauto = "Y" Then
            SeekData()
        End If

    End Sub

    Private Sub Frm_seekmaindata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown


        ' Enter and Down both simulate Tab and Up simulates Shift+Tab, so the arrow keys and Enter
        ' move between the input fields.
        If e.KeyCode = Keys.Enter Then
            SendKeys.SendWait("{Tab}")

        ElseIf e.KeyCode = Keys.Down Then
            SendKeys.SendWait("{Tab}")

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

    Private Sub Frm_seekmaindata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Marks Enter handled so its character does not reach the focused control; KeyDown has
        ' already turned it into a Tab.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If

    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub
    Private Sub ClearText()

        TxtSeek.Text = ""


        Label01.Visible = True
        Label02.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        ' Both dates default to now, so an immediate search returns only the current day's rows.
        TxtBeginday.DateTime = Date.Now
        TxtEndday.DateTime = Date.Now
        TxtSeek.Visible = False
        ' Visibility is also set explicitly above, because CheckedChanged does not fire when
        ' RadioButton1 is already checked.
        RadioButton1.Checked = True
        RadioButton1.Focus()

    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()

        Dim mycommand As OleDbDataAdapter
        Dim myds As DataSet
        Dim mySql As String

        ' Only the date branch puts values straight into the SQL text, through SeekDate. Each text
        ' branch instead uses a single "?" placeholder that is filled further down. Every branch
        ' orders by Days, then Docno.
        If RadioButton1.Checked = True Then
            mySql = "Select * From Maindata Where Days  Between " & SeekDate(TxtBeginday.DateTime) & " "
            mySql = mySql & " And  " & SeekDate(TxtEndday.DateTime) & " Order By Days,Docno"
        End If

        If RadioButton2.Checked = True Then
            mySql = "Select * From Maindata Where  Docno Like ?  "
            mySql = mySql & " Order By Days,Docno"
        End If

        If RadioButton3.Checked = True Then
            mySql = "Select * From Maindata Where  Accsubdes Like ?  "
            mySql = mySql & " Order By Days,Docno"
        End If

        If RadioButton4.Checked = True Then
            mySql = "Select * From Maindata Where  Accsubcode Like ?  "
            mySql = mySql & " Order By Days,Docno"
        End If


        If RadioButton5.Checked = True Then
            mySql = "Select * From Maindata Where  Accmaincode Like ?  "
            mySql = mySql & " Order By Days,Docno"
        End If
        If RadioButton6.Checked = True Then
            mySql = "Select * From Maindata Where  Bookcode Like ?  "
            mySql = mySql & " Order By Days,Docno"
        End If
        If RadioButton7.Checked = True Then
            mySql = "Select * From Maindata Where  Projectcode Like ?  "
            mySql = mySql & " Order By Days,Docno"
        End If

        Try

            With myConn

                ' The connection string can only be changed while the connection is closed, so any
                ' open state is closed before it is reassigned.
                If .State = ConnectionState.Open Then
                    .Close()
                End If

                .ConnectionString = myStrConn
                .Open()

            End With

            mycommand = New OleDbDataAdapter(mySql, myConn)
            ' OleDb binds parameters by position, so the name "@seek" is ignored and the value
            ' fills the one "?" in the query. For example, TxtSeek "IV01" becomes "%IV01%", which
            ' matches any value containing IV01. An empty box gives "%%", which matches every
            ' non-null value.
            If RadioButton1.Checked = False Then
                mycommand.SelectCommand.Parameters.AddWithValue("@seek", "%" & TxtSeek.Text & "%")
            End If
            myds = New DataSet
            ' The table is named "Openhead" in the DataSet and looked up by that name on the next
            ' line to bind the grid.
            mycommand.Fill(myds, "Openhead")
            GridControl.DataSource = myds.Tables("Openhead")
            myConn.Close()


        Catch ex As Exception
            ' Any failure, whether connecting, building the adapter or filling, is shown with the
            ' exception text, and the connection is closed on this path as well.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()

        End Try

    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As EventArgs) Handles GridView.DoubleClick

        ' Docno must be a column of the bound table. The value is left in the shared variable for
        ' the caller.
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()

    End Sub

    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged

        Label01.Visible = True
        Label02.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = False

    End Sub

    Private Sub RadioButton2_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles _
                                  RadioButton2.CheckedChanged

        ' Every text criterion, from RadioButton2 through RadioButton7, hides the date pickers and
        ' shows the single search box.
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

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub
End Class
