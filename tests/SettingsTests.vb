Imports DevComponents.DotNetBar.Rendering

' Company settings, document numbering and the rights per user and screen.
Public Class SettingsTests

    <Fact>
    Public Sub CompanySettingsAreShownSavedAndTakenByTheGlobals()
        ' Ui.Run runs this body on the one window thread that owns every form and rethrows its
        ' failure here. Afterwards it closes every open form except the main window.
        Ui.Run(Sub()
                   ' Reset puts back the Company row the first asserts read from the screen:
                   ' Beginaccday 2026-01-01, Runningdigit 5 and Logclear 30.
                   Db.Reset()
                   Dim main As Frm_main = Ui.StartMain()
                   Dim f As Frm_company = Ui.Open(Of Frm_company)(main, "BtnCompany")
                   Assert.Equal("บริษัทตัวอย่าง", f.TxtCompanyname.Text)
                   Assert.Equal(New Date(2026, 1, 1), f.TxtBeginaccday.DateTime)
                   Assert.Equal("5", f.ComboRunningdigit.Text)
                   Assert.Equal(30D, f.TxtLogclear.Value)
                   ' Picking a colour recolours the main window at once: the ribbon is drawn again.
                   Dim redrawn As Boolean = False
                   ' The handler only records that the ribbon was invalidated. Attaching it before
                   ' the change shows that the redraw comes from picking the colour.
                   AddHandler main.MainRibbonControl.Invalidated, Sub() redrawn = True
                   ' Index 1 must give the Silver scheme. The saved row below then holds Formcolor
                   ' 2, one more than the index, where Reset had stored 3.
                   f.ComboFormcolor.SelectedIndex = 1
                   Assert.True(redrawn)
                   Assert.Equal(eOffice2007ColorScheme.Silver, main.MainRibbonControl.Office2007ColorTable)
                   f.TxtCompanyname.Text = "สหกรณ์ออมทรัพย์"
                   f.TxtCompanytax.Text = "0105551234567"
                   f.TxtBeginaccday.DateTime = New Date(2025, 10, 1)
                   f.ComboRunningdoc.Text = "N"
                   f.ComboRunningdigit.Text = "7"
                   f.ComboSeekauto.Text = "N"
                   f.TxtLogclear.Value = 90
                   ' Ui.Key calls OnKeyDown directly. The Ui timer answers the Yes/No confirmation
                   ' with Yes and records its text, so a single message means no error box
                   ' followed.
                   Ui.Key(f, Keys.F2)
                   Assert.Equal("ต้องการบันทึกข้อมูลนี้หรือไม่ ?", Ui.Messages.Single())
                   Assert.True(f.IsDisposed)
                   ' The fields follow the Concat_ws column order. Beginaccday reads back as
                   ' 2025-10-01 and Formcolor as 2.
                   Assert.Equal("สหกรณ์ออมทรัพย์|0105551234567|2025-10-01|N|7|2|N|90",
                                Db.Value("Select Concat_ws('|',Companyname,Companytax,Beginaccday,Runningdoc,Runningdigit,Formcolor,Seekauto,Logclear) From Company"))
                   ' Saving also reloads the program's globals. myBeginaccyear takes the year of
                   ' the start day, 2025 from 2025-10-01.
                   Assert.Equal("สหกรณ์ออมทรัพย์", myCompanyName)
                   Assert.Equal(2025, myBeginaccyear)
                   Assert.Equal("7", myRunDigit)
                   Assert.Equal("N", myRunDoc)
               End Sub)
    End Sub

    <Fact>
    Public Sub EmptyRunningDigitRollsTheSaveBack()
        Ui.Run(Sub()
                   Db.Reset()
                   Dim f As Frm_company = Ui.Open(Of Frm_company)(Ui.StartMain(), "BtnCompany")
                   f.TxtCompanyname.Text = "ไม่ควรบันทึก"
                   f.ComboRunningdigit.Text = ""
                   ' The confirmation is answered Yes, so the save is attempted. Last is used
                   ' because the error box comes after the confirmation.
                   f.ToolStripAdd.PerformClick()
                   Assert.StartsWith("ไม่สามารถจัดการข้อมูล เนื่องจาก", Ui.Messages.Last())
                   ' The name still holds Reset's value, so the name changed with the bad digit
                   ' count was not written either.
                   Assert.Equal("บริษัทตัวอย่าง", Db.Value("Select Companyname From Company"))
               End Sub)
    End Sub

    <Fact>
    Public Sub DocumentNumberingIsShownAndSaved()
        Ui.Run(Sub()
                   Db.Reset()
                   ' A run of 12 can be told apart from Reset's 0, proving the screen reads the
                   ' row.
                   Db.Exec("Update Docno Set Maindocrun=12")
                   Dim f As Frm_docno = Ui.Open(Of Frm_docno)(Ui.StartMain(), "BtnDocno")
                   Assert.Equal("MD", f.TxtMaindocref.Text)
                   Assert.Equal(12D, f.TxtMaindocrun.Value)
                   f.TxtMaindocref.Text = "RV"
                   f.TxtSummarydocref.Text = "OB"
                   f.TxtTransferdocref.Text = "TR"
                   f.TxtPersoncoderef.Text = "EM"
                   f.TxtMaindocrun.Value = 100
                   ' This run is set through Text rather than Value, and it must still be saved as
                   ' 5.
                   f.TxtSummarydocrun.Text = "5"
                   f.TxtTransferdocrun.Value = 7
                   f.TxtPersoncoderun.Value = 3
                   f.ToolStripAdd.PerformClick()
                   Assert.Equal("RV|100|OB|5|TR|7|EM|3", Db.Value("Select Concat_ws('|',Maindocref,Maindocrun,Summarydocref,Summarydocrun,Transferdocref,Transferdocrun,Personcoderef,Personcoderun) From Docno"))
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutTheRightToAddTheSettingsAreNotSaved()
        Ui.Run(Sub()
                   Db.Reset()
                   ' The row forbids adding on Frm_company for the current Windows user, whose
                   ' name serves as Personcode.
                   Db.Exec("Insert Into Permission (Personcode,Formname,Canadd) Values (?,'Frm_company',0)", Environment.UserName)
                   Dim f As Frm_company = Ui.Open(Of Frm_company)(Ui.StartMain(), "BtnCompany")
                   Assert.False(f.ToolStripAdd.Enabled)
                   f.TxtCompanyname.Text = "ไม่มีสิทธิ์"
                   Ui.Key(f, Keys.F2)
                   ' No message at all means F2 did not even ask for confirmation.
                   Assert.Empty(Ui.Messages)
                   Assert.Equal("บริษัทตัวอย่าง", Db.Value("Select Companyname From Company"))
               End Sub)
    End Sub

    <Fact>
    Public Sub WithoutTheRightToOpenOrWhenTheRightsCannotBeReadNoScreenStaysOpen()
        Ui.Run(Sub()
                   Db.Reset()
                   Dim main As Frm_main = Ui.StartMain()
                   For Each b As ToolStripItem In main.MainRibbonControl.Items
                       ' The form name is the button name without its first three letters,
                       ' lowercased after Frm_: BtnCompany gives Frm_company.
                       Db.Exec("Insert Into Permission (Personcode,Formname,Canopen) Values (?,?,0)", Environment.UserName, "Frm_" & b.Name.Substring(3).ToLower())
                       b.PerformClick()
                       Application.DoEvents()
                       ' DoEvents lets a screen that refused itself finish closing, so only the
                       ' main window may remain.
                       Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot main AndAlso Not f.IsDisposed))
                   Next
                   ' Refusing to open shows no message box.
                   Assert.Empty(Ui.Messages)
                   Db.Reset()
                   ' Naming a database that does not exist makes reading the rights fail. The
                   ' screen must then report the error and not stay open.
                   myStrConn &= ";Database=nosuchdb"
                   main.MainRibbonControl.Items("BtnProjectcode").PerformClick()
                   Application.DoEvents()
                   ' First is used because the error must be the first box shown.
                   Assert.StartsWith("ไม่สามารถจัดการข้อมูล เนื่องจาก", Ui.Messages.First())
                   Assert.Empty(Application.OpenForms.Cast(Of Form).Where(Function(f) f IsNot main AndAlso Not f.IsDisposed))
               End Sub)
    End Sub

End Class
