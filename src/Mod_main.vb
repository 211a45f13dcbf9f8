Imports System.Data.OleDb
Imports System.Globalization

' The values every screen shares, and the helpers they call. Frm_main fills the values when the
' program starts; Frm_company changes them after a save.
Module Mod_main

    ' The one connection every screen closes, points at myStrConn and opens again.
    Public myConn As New OleDbConnection
    Public myStrConn As String = ""

    ' The person running the program, checked against Permission.Personcode.
    Public myUserCode As String = ""
    Public myUserName As String = ""

    ' The folder of the report templates, with no separator at its end.
    Public myReportPath As String = ""

    ' The code a lookup screen hands back to the screen that opened it.
    Public myFormParameterStrA As String = ""

    ' The Company row.
    Public myCompanyName As String = ""
    Public myCompanyAddr1 As String = ""
    Public myCompanyAddr2 As String = ""
    Public myCompanyTel As String = ""
    Public myCompanyFax As String = ""
    Public myCompanyMail As String = ""
    Public myCompanyWeb As String = ""
    Public myCompanyTax As String = ""
    Public myCompanyReg As String = ""
    Public myBeginaccday As Date = Now.Date
    ' The Christian year of myBeginaccday.
    Public myBeginaccyear As Integer = Year(Now)
    Public myRunDoc As String = "N"
    Public myRunDigit As String = "5"
    Public myClearText As String = "Y"
    Public myFormcolor As String = ""
    Public mySeekauto As String = "N"
    Public myLogclear As String = ""

    ' A complete SQL date literal, 'yyyy-MM-dd' with its quotes, in the Christian year and with no
    ' time of day, whatever the culture.
    Public Function SeekDate(ByVal d As Date) As String
        Return "'" & CheckDate(d) & "'"
    End Function

    ' The bare yyyy-MM-dd of a date, for callers that put it inside their own quotes.
    Public Function CheckDate(ByVal d As Date) As String
        Return d.ToString("yyyy-MM-dd", CultureInfo.InvariantCulture)
    End Function

    ' The window title of a screen in a mode, "Add" or "Edit", built from its plain title.
    Public Function SetMode(ByVal formText As String, ByVal mode As String) As String
        Return formText & " [" & mode & "]"
    End Function

    ' "A" when the title is in Add mode, "E" otherwise.
    Public Function ChkMode(ByVal formText As String) As String
        If formText.EndsWith(" [Add]") Then Return "A"
        Return "E"
    End Function

    ' The title with its mode swapped between Add and Edit.
    Public Function SwitchMode(ByVal formText As String) As String
        If formText.EndsWith(" [Add]") Then Return SetMode(formText.Substring(0, formText.Length - 6), "Edit")
        If formText.EndsWith(" [Edit]") Then Return SetMode(formText.Substring(0, formText.Length - 7), "Add")
        Return formText
    End Function

    ' A running number padded with zeros to myRunDigit digits.
    Public Function RunDigit(ByVal number As Object) As String
        Return CStr(number).PadLeft(CInt(Val(myRunDigit)), "0"c)
    End Function

    ' Writes one row of the program log inside the caller's transaction: the time, the user, the
    ' screen's title and name, the document number and the letter of the action (A add, E edit,
    ' D delete, P print, S design).
    Public Sub SaveLog(ByVal formText As String, ByVal formName As String, ByVal docNo As String, ByVal mode As String, ByVal conn As OleDbConnection, ByVal tran As OleDbTransaction)
        Dim cmd As New OleDbCommand
        With cmd
            .CommandType = CommandType.Text
            .CommandText = "Insert Into Programlog (Logtime,Personcode,Formtext,Formname,Docno,Logmode) Values (?,?,?,?,?,?)"
            .Connection = conn
            .Transaction = tran
            .Parameters.AddWithValue("@Logtime", Now)
            .Parameters.AddWithValue("@Personcode", myUserCode)
            .Parameters.AddWithValue("@Formtext", formText)
            .Parameters.AddWithValue("@Formname", formName)
            .Parameters.AddWithValue("@Docno", docNo & "")
            .Parameters.AddWithValue("@Logmode", mode)
            .ExecuteNonQuery()
        End With
    End Sub

End Module
