Imports System.Data.OleDb

' Finds a project code by its description or by its code, and hands the code picked with a
' double-click back to the screen that opened it, in myFormParameterStrA.
Public Class Frm_seekprojectcode

    Private Sub Frm_seekprojectcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Cleared first so that closing without a double-click hands the caller an empty code.
        myFormParameterStrA = ""
        ' With mySeekauto set to "Y", the list fills at once from the empty search box, whose
        ' pattern "%%" matches every project.
        If mySeekauto = "Y" Then
            SeekData()
        End If
    End Sub

    Private Sub ToolStripExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripExit.Click
        Close()
    End Sub

    Private Sub ToolStripClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripClear.Click
        ClearText()
    End Sub

    Private Sub ClearText()
        TxtSeek.Text = ""
        ' After a clear, the search goes by description, since RadioButton1 selects the Projectdes
        ' query.
        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub

    Private Sub Frm_seekprojectcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' These keys let the screen be used from the keyboard alone. Enter and Down step forward
        ' by sending Tab, and Up steps back with Shift+Tab.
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
            Close()
        End If
    End Sub

    Private Sub Frm_seekprojectcode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' KeyDown has already turned Enter into a Tab. Marking the character handled keeps the
        ' controls from also acting on it.
        If e.KeyChar = Chr(13) Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        Dim StrSelect As String = Nothing
        ' If neither option is checked, StrSelect stays Nothing, the adapter has no command text,
        ' and Fill fails into the message below.
        If RadioButton1.Checked = True Then
            StrSelect = "Select * From Projectcode Where Projectdes Like ? Order By Projectcode"
        ElseIf RadioButton2.Checked = True Then
            StrSelect = "Select * From Projectcode Where Projectcode Like ? Order By Projectcode"
        End If
        Try
            With myConn
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim Adapter As OleDbDataAdapter = New OleDbDataAdapter(StrSelect, myConn)
            ' The single ? takes this value by position. The % on each side matches the text
            ' anywhere in the field, so "P2" finds both "P20" and "AP2".
            Adapter.SelectCommand.Parameters.AddWithValue("?", "%" & TxtSeek.Text & "%")
            Dim DS As DataSet = New DataSet
            Adapter.Fill(DS, "Projectcode")
            GridControl.DataSource = DS.Tables("Projectcode")
            ' Fill leaves a connection it found open as it was, so it is closed here. The grid
            ' keeps the filled table, which needs no connection.
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' The double-click has focused the clicked row. If no row is focused, the caller gets
        ' Nothing rather than the empty string set on load.
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Projectcode")
        Close()
    End Sub
End Class
