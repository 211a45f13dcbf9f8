Imports System.Globalization
Imports System.Threading

' The start, the shared helpers and the database stand-in the screens rest on.
Public Class MainTests

    <Fact>
    Public Sub StartReadsTheCompanyRowIntoTheGlobals()
        Ui.Run(Sub()
                   Db.Reset()
                   ' Each Company column set here maps to a global checked below. Formcolor '1'
                   ' selects the Black ribbon scheme.
                   Db.Exec("Update Company Set Companyname='ร้านทดสอบ',Beginaccday='2567-03-01',Runningdoc='N',Runningdigit=4,ClearText='N',Formcolor='1',Seekauto='N'")
                   Dim main As Frm_main = Ui.StartMain()
                   Assert.Equal("ร้านทดสอบ", myCompanyName)
                   ' Beginaccday '2567-03-01' is read as the date 2567-03-01 unchanged. The
                   ' account year is that Buddhist year minus 543: 2567 − 543 = 2024.
                   Assert.Equal(New Date(2567, 3, 1), myBeginaccday)
                   Assert.Equal(2024, myBeginaccyear)
                   Assert.Equal("N", myRunDoc)
                   ' Runningdigit 4 is held as the string "4".
                   Assert.Equal("4", myRunDigit)
                   Assert.Equal("N", myClearText)
                   Assert.Equal("N", mySeekauto)
                   ' The user code is the operating-system user name, not a value from the
                   ' database.
                   Assert.Equal(Environment.UserName, myUserCode)
                   Assert.Equal(DevComponents.DotNetBar.Rendering.eOffice2007ColorScheme.Black, main.MainRibbonControl.Office2007ColorTable)
                   ' A normal start shows no message.
                   Assert.Empty(Ui.Messages)
               End Sub)
    End Sub

    <Fact>
    Public Sub DatesAreGregorianWithoutTimeUnderAThaiCulture()
        Dim before As CultureInfo = Thread.CurrentThread.CurrentCulture
        Try
            ' th-TH formats dates with the Thai Buddhist calendar by default. Under this culture
            ' both helpers must still write the Gregorian year 2023 and drop the 14:30 time.
            ' SeekDate adds SQL quotes and CheckDate does not. Finally restores the culture so
            ' later tests on this thread are unaffected.
            Thread.CurrentThread.CurrentCulture = New CultureInfo("th-TH")
            Dim d As New Date(2023, 5, 9, 14, 30, 0)
            Assert.Equal("'2023-05-09'", SeekDate(d))
            Assert.Equal("2023-05-09", CheckDate(d))
        Finally
            Thread.CurrentThread.CurrentCulture = before
        End Try
    End Sub

    <Fact>
    Public Sub ModeIsKeptInTheTitle()
        Dim add As String = SetMode("บันทึกรหัสโครงการ", "Add")
        Dim edit As String = SetMode("บันทึกรหัสโครงการ", "Edit")
        Assert.Equal("A", ChkMode(add))
        Assert.NotEqual("A", ChkMode(edit))
        ' SwitchMode toggles between the two titles in both directions, and SetMode gives the same
        ' title for the same inputs.
        Assert.Equal(edit, SwitchMode(add))
        Assert.Equal(add, SwitchMode(edit))
        Assert.Equal(add, SetMode("บันทึกรหัสโครงการ", "Add"))
    End Sub

    <Fact>
    Public Sub RunDigitPadsToTheSetDigits()
        myRunDigit = "5"
        ' RunDigit left-pads with zeros to the width in myRunDigit, so 42 at width 5 gives 00042.
        ' A number wider than the setting, such as 1234 at width 3, is kept whole.
        Assert.Equal("00042", RunDigit(42))
        myRunDigit = "3"
        Assert.Equal("1234", RunDigit(1234))
    End Sub

    ' The screens' OleDb types, which share their names with System.Data's.
    Private Function Ole(ByVal name As String) As Object
        ' Looking the type up by name in the screens' assembly yields the screens' OleDb classes
        ' rather than the framework's. The result is typed Object, so every use of it is
        ' late-bound.
        Return Activator.CreateInstance(GetType(Frm_main).Assembly.GetType("System.Data.OleDb." & name))
    End Function

    ''' <summary>
    ''' Builds a command on the shared myConn. When no transaction is passed, Transaction is left as
    ''' Nothing.
    ''' </summary>
    Private Function Command(ByVal sql As String, Optional ByVal tran As Object = Nothing) As Object
        Dim cmd As Object = Ole("OleDbCommand")
        cmd.Connection = myConn
        cmd.Transaction = tran
        cmd.CommandText = sql
        Return cmd
    End Function

    Private Function LogCount() As Long
        Return CLng(Db.Value("Select Count(*) From Programlog"))
    End Function

    <Fact>
    Public Sub SaveLogRowFollowsTheTransaction()
        Db.Reset()
        myStrConn = Environment.GetEnvironmentVariable("DRALARIO_DB")
        myUserCode = "U1"
        myConn.ConnectionString = myStrConn
        myConn.Open()
        ' The first log row is committed and the second rolled back. Exactly one surviving row,
        ' MD00001 with mode A and person U1, shows that SaveLog writes through the connection and
        ' transaction it is given.
        Dim tran As Object = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
        SaveLog("หน้าจอ [Add]", "Frm_maindata", "MD00001", "A", myConn, tran)
        tran.Commit()
        tran = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
        SaveLog("หน้าจอ [Add]", "Frm_maindata", "MD00002", "D", myConn, tran)
        tran.Rollback()
        myConn.Close()
        Assert.Equal(1L, LogCount())
        Assert.Equal("U1|Frm_maindata|MD00001|A", Db.Value("Select Concat(Personcode,'|',Formname,'|',Docno,'|',Logmode) From Programlog"))
    End Sub

    <Fact>
    Public Sub OleDbStandInBehavesAsTheScreensNeed()
        Db.Reset()
        Db.Exec("Insert Into Bookcode (Bookcode,Bookdes1) Values ('B1','ธนาคาร')")
        myConn.ConnectionString = Environment.GetEnvironmentVariable("DRALARIO_DB")
        myConn.Open()
        ' ? binds by position whatever the names; HasRows stays true after Read.
        Dim cmd As Object = Command("Select * From Bookcode Where Bookcode=? And Bookdes1=?")
        cmd.Parameters.AddWithValue("@x", "B1")
        cmd.Parameters.AddWithValue("@x", "ธนาคาร")
        Dim rd As Object = cmd.ExecuteReader()
        Assert.True(rd.Read())
        Assert.True(rd.HasRows)
        Assert.False(rd.Read())
        Assert.True(rd.HasRows)
        rd.Close()
        ' Closing the connection, also with a reader open, discards what was not committed.
        Dim tran As Object = myConn.BeginTransaction(IsolationLevel.ReadCommitted)
        Dim ins As Object = Command("Insert Into Bookcode (Bookcode) Values (?)", tran)
        ins.Parameters.AddWithValue("?", "B2")
        ins.ExecuteNonQuery()
        Command("Select * From Bookcode", tran).ExecuteReader()
        myConn.Close()
        Assert.Equal(1L, CLng(Db.Value("Select Count(*) From Bookcode")))
        ' Types: NULL as DBNull, DATE as Date, TINYINT(1) as Boolean, DECIMAL as Decimal, and
        ' typed columns from a fill that finds no row.
        Db.Exec("Insert Into Permission (Personcode,Formname,Canadd) Values ('U','F',0)")
        myConn.Open()
        ' Company and Permission hold one row each here, so the cross join returns a single row
        ' carrying one column of each type to check.
        rd = Command("Select Canadd, Beginaccday, Cast(Null As Char) As N, Sum(Logclear) As S From Company, Permission").ExecuteReader()
        rd.Read()
        Assert.IsType(Of Boolean)(rd("Canadd"))
        Assert.IsType(Of Date)(rd("Beginaccday"))
        Assert.IsType(Of DBNull)(rd("N"))
        Assert.IsType(Of Decimal)(rd("S"))
        rd.Close()
        Dim ds As New DataSet
        ' The adapter is built from the SQL text and the connection. Docno 'Blank' matches
        ' nothing, so Fill still has to create the columns with their database types.
        Dim da As Object = Activator.CreateInstance(GetType(Frm_main).Assembly.GetType("System.Data.OleDb.OleDbDataAdapter"), "Select Docno,Days,Recvmoney From Maindata Where Docno=?", myConn)
        da.SelectCommand.Parameters.AddWithValue("@Docno", "Blank")
        da.Fill(ds, "Maindata")
        myConn.Close()
        Assert.Equal(0, ds.Tables("Maindata").Rows.Count)
        Assert.Equal(GetType(Decimal), ds.Tables("Maindata").Columns("Recvmoney").DataType)
    End Sub

End Class
