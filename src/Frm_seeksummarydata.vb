' A search dialog over the Summarydata table. The user picks one criterion with the radio buttons:
' a date range, or a partial text match on one of six columns. Matching rows appear in the grid
' ordered by Days then Docno. Loading resets the inputs and searches at once when the shared
' mySeekauto is "Y". Double-clicking a row stores its Docno in the shared myFormParameterStrA and
' closes the form, so the caller reads that variable after the dialog ends.
Imports System.Data.OleDb
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraEditors.Controls
Public Class Frm_seeksummarydata
    Private Sub Frm_seeksummarydata_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Blanked first so that closing without double-clicking a row leaves the caller an empty
        ' string rather than an earlier pick.
        myFormParameterStrA = ""
        Call ClearText()
        ' Only the exact value "Y" starts a search on load; any other value waits for F7 or the
        ' seek button.
        Select Case mySeekauto
            Case "Y"
                Call SeekData()
        End Select
    End Sub
    ''' <summary>
    ''' Enter and Down move focus forward as if Tab were pressed, and Up moves it back with
    ''' Shift+Tab; F4, F7 and F9 repeat the clear, seek and exit actions.
    ''' </summary>
    Private Sub Frm_seeksummarydata_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Enter
                SendKeys.SendWait("{Tab}")
            Case Keys.Down
                SendKeys.SendWait("{Tab}")
            Case Keys.Up
                SendKeys.SendWait("+{Tab}")
            Case Keys.F4
                Call ClearText()
            Case Keys.F7
                Call SeekData()
            Case Keys.F9
                Close()
        End Select
    End Sub
    Private Sub Frm_seeksummarydata_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyDown has already turned Enter into a Tab, so the Enter character itself is marked
        ' handled and goes no further.
        If e.KeyChar = Chr(13) Then e.Handled = True
    End Sub
    '----------------------------- ทำความสะอาด -----------------------------
    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Me.Close()
    End Sub
    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        Call ClearText()
    End Sub
    ''' <summary>
    ''' Restores date-range mode with both dates set to today and the text box hidden.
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

        ' Checking RadioButton1 also raises its CheckedChanged, which repeats these visibility
        ' settings. The lines above are still needed when RadioButton1 was already checked and no
        ' event fires.
        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub
    '----------------------------- ค้น -----------------------------
    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        Call SeekData()
    End Sub
    ''' <summary>
    ''' The seven If blocks are not exclusive in syntax, but the radio buttons leave only one
    ''' checked, so exactly one query is built. useSeekText records whether that query has a
    ''' placeholder to fill.
    ''' </summary>
    Private Sub SeekData()
        Dim cmd As String
        Dim useSeekText As Boolean = False
        If RadioButton1.Checked = True Then
            ' The dates are written into the SQL text through SeekDate rather than passed as
            ' parameters, and Between includes both end dates.
            cmd = "Select * From Summarydata Where Days  Between " & SeekDate(TxtBeginday.DateTime) & " "
            cmd = cmd & " And  " & SeekDate(TxtEndday.DateTime) & " Order By Days,Docno"
            useSeekText = False
        End If
        If RadioButton2.Checked = True Then
            ' The ? is a positional OLE DB placeholder, so the name "@Seek" given later is only a
            ' label, and binding goes by order.
            cmd = "Select * From Summarydata Where  Docno Like ?  "
            cmd = cmd & " Order By Days,Docno"
            useSeekText = True
        End If
        If RadioButton3.Checked = True Then
            cmd = "Select * From Summarydata Where  Accsubdes Like ?  "
            cmd = cmd & " Order By Days,Docno"
            useSeekText = True
        End If
        If RadioButton4.Checked = True Then
            cmd = "Select * From Summarydata Where  Accsubcode Like ?  "
            cmd = cmd & " Order By Days,Docno"
            useSeekText = True
        End If
        If RadioButton5.Checked = True Then
            cmd = "Select * From Summarydata Where  Accmaincode Like ?  "
            cmd = cmd & " Order By Days,Docno"
            useSeekText = True
        End If
        If RadioButton6.Checked = True Then
            cmd = "Select * From Summarydata Where  Bookcode Like ?  "
            cmd = cmd & " Order By Days,Docno"
            useSeekText = True
        End If
        If RadioButton7.Checked = True Then
            cmd = "Select * From Summarydata Where  Projectcode Like ?  "
            cmd = cmd & " Order By Days,Docno"
            useSeekText = True
        End If
        Try
            With myConn
                ' Closes the shared connection first if it is open, so it can be reset to
                ' myStrConn and reopened cleanly.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim da As OleDbDataAdapter = New OleDbDataAdapter(cmd, myConn)
            ' Wraps the text in % so it matches anywhere in the column: "12" finds "A123". An
            ' empty box gives "%%", which matches every non-null value.
            If useSeekText Then da.SelectCommand.Parameters.AddWithValue("@Seek", "%" & TxtSeek.Text & "%")
            Dim ds As DataSet = New DataSet

            ' "Openhead" is just the key for the table inside this DataSet, and the next line
            ' reads it back by the same name.
            da.Fill(ds, "Openhead")
            GridControl.DataSource = ds.Tables("Openhead")
            myConn.Close()
        Catch ex As Exception
            ' On failure the grid keeps its previous rows, and the connection is still closed.
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub
    Private Sub GridView_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Docno")
        Me.Close()
    End Sub

    ''' <summary>
    ''' None of the seven handlers tests Checked, so each runs both when its button is checked and
    ''' when it is cleared. The layout shown is set by whichever handler runs last. RadioButton1
    ''' shows the date pickers, and the other six show the text box.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton1.CheckedChanged
        Label01.Visible = True
        Label02.Visible = True
        TxtBeginday.Visible = True
        TxtEndday.Visible = True
        TxtSeek.Visible = False
    End Sub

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

    Private Sub RadioButton7_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RadioButton7.CheckedChanged
        Label01.Visible = False
        Label02.Visible = False
        TxtBeginday.Visible = False
        TxtEndday.Visible = False
        TxtSeek.Visible = True
    End Sub
End Class
