Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Threading
Imports MySqlConnector
Imports Stimulsoft.Report

' Drives the screens as a user would, on one thread that owns every window: it answers message
' boxes (Yes, or OK), records their text, closes the report
' windows after keeping their reports, and runs a test's action on a dialog when it opens.
Public Module Ui

    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Reports As New List(Of StiViewerForm)
    Private ReadOnly OnOpen As New List(Of KeyValuePair(Of Type, Action(Of Form)))
    Private ReadOnly Handled As New HashSet(Of Form)

    ' Runs a test's body on the window thread and hands back its failure.
    Public Sub Run(ByVal body As Action)
        SyncLock Work
            If UiThread Is Nothing Then
                UiThread = New Thread(AddressOf Loop_) With {.IsBackground = True}
                UiThread.SetApartmentState(ApartmentState.STA)
                UiThread.Start()
            End If
        End SyncLock
        Dim failure As Exception = Nothing
        Dim done As New ManualResetEventSlim
        Work.Add(Sub()
                     Try
                         Messages.Clear() : Reports.Clear() : OnOpen.Clear()
                         body()
                     Catch ex As Exception
                         failure = ex
                     Finally
                         For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
                             If f IsNot DralaRio.My.MyProject.Forms.Frm_main Then f.Close()
                         Next
                         done.Set()
                     End Try
                 End Sub)
        If Not done.Wait(TimeSpan.FromMinutes(3)) Then Throw New TimeoutException("The screen did not answer")
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
    End Sub

    Private Sub Loop_()
        Dim timer As New Windows.Forms.Timer With {.Interval = 50}
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
        For Each a As Action In Work.GetConsumingEnumerable()
            a()
        Next
    End Sub

    Private Sub Tick(ByVal sender As Object, ByVal e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If Not f.Visible OrElse Handled.Contains(f) Then Continue For
            Dim t As Type = f.GetType()
            If t.Name = "MessageBoxForm" Then
                Handled.Add(f)
                Messages.Add(CStr(t.GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                Dim buttons As MessageBoxButtons = t.GetField("msgbox_buttons", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                f.DialogResult = If(buttons = MessageBoxButtons.YesNo, DialogResult.Yes, DialogResult.OK)
            ElseIf TypeOf f Is StiViewerForm Then
                Handled.Add(f)
                Reports.Add(f)
                f.Close()
            Else
                Dim i As Integer = OnOpen.FindIndex(Function(p) p.Key Is t)
                If i >= 0 Then
                    Handled.Add(f)
                    Dim act As Action(Of Form) = OnOpen(i).Value
                    OnOpen.RemoveAt(i)
                    act(f)
                End If
            End If
        Next
    End Sub

    ' Runs the action on the next window of type T that opens (a lookup dialog, say).
    Public Sub WhenOpen(Of T As Form)(ByVal action As Action(Of T))
        OnOpen.Add(New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) action(CType(f, T))))
    End Sub

    ' Lets the windows run until the timer has taken the report windows that opened.
    Public Sub Pump(Optional ByVal ms As Integer = 5000)
        Dim until As Date = Now.AddMilliseconds(ms)
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While Now < until AndAlso Application.OpenForms.OfType(Of StiViewerForm)().Any()
    End Sub

    ' Starts the program's main window anew, as the program's start does.
    Public Function StartMain() As Frm_main
        DralaRio.My.MyProject.Forms.Frm_main = Nothing
        Dim main As Frm_main = DralaRio.My.MyProject.Forms.Frm_main
        main.Show()
        Return main
    End Function

    ' Clicks a ribbon button of the main window and returns the screen it opened.
    Public Function Open(Of T As Form)(ByVal main As Frm_main, ByVal button As String) As T
        CType(main.MainRibbonControl.Items(button), ToolStripButton).PerformClick()
        Return Application.OpenForms.OfType(Of T)().Last()
    End Function

    Private Sub Raise(ByVal target As Control, ByVal method As String, ByVal args As EventArgs)
        GetType(Control).GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, New Object() {args})
    End Sub

    ' Presses a key on a screen; the screens see their F-keys through KeyPreview.
    Public Sub Key(ByVal f As Form, ByVal k As Keys)
        Raise(f, "OnKeyDown", New KeyEventArgs(k))
    End Sub

    ' Types a value into a box and leaves it, as tabbing away does.
    Public Sub Type(ByVal box As Control, ByVal text As String)
        box.Text = text
        Raise(box, "OnLeave", EventArgs.Empty)
    End Sub

    ' Double-clicks a row of a grid.
    Public Sub DoubleClickRow(ByVal grid As DevExpress.XtraGrid.GridControl, ByVal row As Integer)
        Dim view As DataGridView = CType(grid.Controls(0), DataGridView)
        view.CurrentCell = view.Rows(row).Cells(0)
        GetType(DataGridView).GetMethod("OnCellDoubleClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(view, New Object() {New DataGridViewCellEventArgs(0, row)})
    End Sub

    Public Function GridRows(ByVal grid As DevExpress.XtraGrid.GridControl) As DataGridViewRowCollection
        Return CType(grid.Controls(0), DataGridView).Rows
    End Function

End Module

' The test database that the test script makes anew for each run.
Public Module Db

    Public Function Connect() As MySqlConnection
        Dim c As New MySqlConnection(Environment.GetEnvironmentVariable("DRALARIO_DB"))
        c.Open()
        Return c
    End Function

    Public Sub Exec(ByVal sql As String, ByVal ParamArray values() As Object)
        Using c As MySqlConnection = Connect(), cmd As New MySqlCommand(sql, c)
            For Each v As Object In values
                cmd.Parameters.Add(New MySqlParameter With {.Value = v})
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Function Value(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Using c As MySqlConnection = Connect(), cmd As New MySqlCommand(sql, c)
            For Each v As Object In values
                cmd.Parameters.Add(New MySqlParameter With {.Value = v})
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Empties the tables that the tests fill, and puts back the Company and Docno rows.
    Public Sub Reset()
        For Each t As String In {"Permission", "Accsubcode", "Bookcode", "Projectcode", "Maindata", "Summarydata", "Transfermoney", "DashboardSetup", "Programlog"}
            Exec("Delete From " & t)
        Next
        Exec("Update Company Set Companyname='บริษัทตัวอย่าง',Beginaccday='2026-01-01',Runningdoc='Y',Runningdigit=5,ClearText='Y',Formcolor='3',Seekauto='Y',Logclear=30")
        Exec("Update Docno Set Maindocref='MD',Maindocrun=0,Summarydocref='SD',Summarydocrun=0,Transferdocref='TF',Transferdocrun=0,Personcoderef='PS',Personcoderun=0")
    End Sub

End Module
