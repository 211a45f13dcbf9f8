' A lookup dialog that searches the Accsubcode table by description or by code and hands the
' chosen code back through the shared variable myFormParameterStrA. On load that variable is
' cleared, and a search runs at once when mySeekauto is "Y". Each search reopens the shared
' connection myConn with myStrConn and closes it afterwards. Enter and Down move focus forward, Up
' moves it back, F4 clears, F7 searches and F9 closes.
Imports DevExpress.XtraGrid.Views.Base
Imports System.Data.OleDb

Public Class Frm_seekaccsubcode

    Private Sub Frm_seekaccsubcode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Starts empty so a caller reading the value after the dialog closes gets a code only if a
        ' row was double-clicked.
        myFormParameterStrA = ""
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
        RadioButton1.Checked = True
        RadioButton1.Focus()
    End Sub

    Private Sub Frm_seekaccsubcode_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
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

    Private Sub Frm_seekaccsubcode_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Enter was already turned into a Tab in KeyDown, so its character is swallowed here.
            e.Handled = True
        End If
    End Sub

    Private Sub BtnSeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSeek.Click
        SeekData()
    End Sub

    Private Sub SeekData()
        Dim StrSelect As String = Nothing
        If RadioButton1.Checked = True Then
            StrSelect = "Select * From Accsubcode Where Accsubdes Like ? Order By Accsubcode"
        ElseIf RadioButton2.Checked = True Then
            StrSelect = "Select * From Accsubcode Where Accsubcode Like ? Order By Accsubcode"
        End If
        Try
            With myConn
                ' The connection string is set while the connection is closed, so an open
                ' connection is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With
            Dim Adapter As OleDbDataAdapter = New OleDbDataAdapter(StrSelect, myConn)
            ' OleDb binds the single "?" by position; the % wildcards make this a contains-match,
            ' so "12" matches "A120", and an empty box matches every row.
            Adapter.SelectCommand.Parameters.AddWithValue("?", "%" & TxtSeek.Text & "%")
            Dim DS As DataSet = New DataSet
            Adapter.Fill(DS, "Accsubcode")
            GridControl.DataSource = DS.Tables("Accsubcode")
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            myConn.Close()
        End Try
    End Sub

    Private Sub GridView_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GridView.DoubleClick
        ' The focused row's code becomes the result before the dialog closes.
        myFormParameterStrA = GridView.GetFocusedRowCellValue("Accsubcode")
        Close()
    End Sub
End Class
