Imports System.Data.OleDb

Public Class Frm_main

    Private Sub Frm_main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This part of the program has no sign-in: the person running it is the user.
        myStrConn = Environment.GetEnvironmentVariable("DRALARIO_DB") & ""
        ' Both user values take the Windows account name. SaveLog writes myUserCode as the
        ' Personcode of each log row, so log rows carry that account name.
        myUserCode = Environment.UserName
        myUserName = Environment.UserName
        ' The Reports folder sits beside the program's assembly file. Path.Combine adds no
        ' trailing separator, so a file name joined to myReportPath needs its own.
        myReportPath = IO.Path.Combine(IO.Path.GetDirectoryName(GetType(Frm_main).Assembly.Location), "Reports")
        ' This must run after myStrConn is set, because ShowCompany opens myConn with it.
        ShowCompany()
    End Sub

    ' Reads the Company row into the shared values, with the same conversions Frm_company makes
    ' after a save, and colours the ribbon with the stored colour.
    Private Sub ShowCompany()
        Dim cmd As New OleDbCommand
        Dim dr As OleDbDataReader

        Try
            With myConn
                ' myConn is shared by every screen and may have been left open. An OleDbConnection
                ' refuses a new ConnectionString while it is open, so it is closed first.
                If .State = ConnectionState.Open Then .Close()
                .ConnectionString = myStrConn
                .Open()
            End With

            With cmd
                .CommandType = CommandType.Text
                .CommandText = "Select * From Company "
                .Connection = myConn
                dr = .ExecuteReader
            End With

            ' Only the first row of Company is read. On an empty table Read returns False and
            ' HasRows is False, so every shared value keeps what it had before.
            dr.Read()
            If dr.HasRows = True Then
                ' These columns are assigned straight to Strings. A NULL in any of them raises an
                ' InvalidCastException, the Catch shows it, and that value and every one after it
                ' keep their earlier contents.
                myCompanyName = dr("Companyname")
                myCompanyAddr1 = dr("Companyaddr1")
                myCompanyAddr2 = dr("Companyaddr2")
                myCompanyTel = dr("Companytel")
                myCompanyFax = dr("Companyfax")
                myCompanyMail = dr("Companymail")
                myCompanyWeb = dr("Companyweb")
                myCompanyTax = dr("Companytax")
                myCompanyReg = dr("Companyreg")
                If IsDBNull(dr("Beginaccday")) = True Then
                    myBeginaccday = Now.Date
                Else
                    myBeginaccday = dr("Beginaccday")
                End If
                ' Only the first character of each flag is kept, so a stored "Yes" becomes "Y".
                ' For Runningdigit this means RunDigit can pad to at most nine digits.
                myRunDoc = Mid(dr("Runningdoc"), 1, 1)
                myRunDigit = Mid(dr("Runningdigit"), 1, 1)
                myClearText = Mid(dr("ClearText"), 1, 1)
                myFormcolor = dr("Formcolor")
                mySeekauto = dr("Seekauto")
                myLogclear = dr("Logclear")

                ' A year above 2500 is taken as counted 543 higher and is brought back to the
                ' Christian year kept in myBeginaccyear, so 2560 becomes 2017. myBeginaccday
                ' itself is left unchanged.
                myBeginaccyear = Year(myBeginaccday)
                If myBeginaccyear > 2500 Then
                    myBeginaccyear = myBeginaccyear - 543
                End If
            End If
            myConn.Close()
        Catch ex As Exception
            MessageBox.Show("ไม่สามารถจัดการข้อมูล เนื่องจาก " & ex.Message, "Message", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            myConn.Close()
        End Try

        ' This runs even when the read failed. Only the first character counts: 1 gives black, 2
        ' silver and 3 blue. Any other value, including the empty default, leaves the ribbon's
        ' scheme as it was.
        If Mid(myFormcolor, 1, 1) = "1" Then
            MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black
        ElseIf Mid(myFormcolor, 1, 1) = "2" Then
            MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Silver
        ElseIf Mid(myFormcolor, 1, 1) = "3" Then
            MainRibbonControl.Office2007ColorTable = DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Blue
        End If
    End Sub

    ' Each ribbon button opens its screen beside the main window.
    Private Sub OpenForm(ByVal f As Form)
        ' Show is modeless and every button passes a new instance, so clicking the same button
        ' twice opens two separate copies of that screen.
        f.Show()
    End Sub

    Private Sub BtnCompany_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnCompany.Click
        OpenForm(New Frm_company)
    End Sub

    Private Sub BtnDocno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnDocno.Click
        OpenForm(New Frm_docno)
    End Sub

    Private Sub BtnAccsubcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnAccsubcode.Click
        OpenForm(New Frm_accsubcode)
    End Sub

    Private Sub BtnBookcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnBookcode.Click
        OpenForm(New Frm_bookcode)
    End Sub

    Private Sub BtnProjectcode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnProjectcode.Click
        OpenForm(New Frm_projectcode)
    End Sub

    Private Sub BtnMaindata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnMaindata.Click
        OpenForm(New Frm_maindata)
    End Sub

    Private Sub BtnSummarydata_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnSummarydata.Click
        OpenForm(New Frm_summarydata)
    End Sub

    Private Sub BtnTransfermoney_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnTransfermoney.Click
        OpenForm(New Frm_transfermoney)
    End Sub

    Private Sub BtnRepdetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRepdetail.Click
        OpenForm(New Frm_repdetail)
    End Sub

    Private Sub BtnRepsummary_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRepsummary.Click
        OpenForm(New Frm_repsummary)
    End Sub

    Private Sub BtnRepanalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnRepanalysis.Click
        OpenForm(New Frm_repanalysis)
    End Sub

    Private Sub BtnShowanalysis_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BtnShowanalysis.Click
        OpenForm(New Frm_showanalysis)
    End Sub

End Class
