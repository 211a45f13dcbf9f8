' Stand-in for the Stimulsoft report engine (a report renderer, not rebuilt here). Load reads the
' template file and fails as a real load does when it is missing; the string indexer keeps the
' report variables; RegData keeps the data; Show opens a viewer window that lists the variables and
' the rows of every registered table; Design opens the same window modally with the tables' columns.
Imports System.IO

Namespace Global.Stimulsoft.Report

    Public Enum StiReportLanguageType
        CSharp
        VB
    End Enum

    Public Class StiReport
        Public Property ScriptLanguage As StiReportLanguageType
        Public ReadOnly Property Variables As New Dictionary(Of String, Object)
        Public ReadOnly Property Data As New DataSet
        Public Property ReportFile As String = ""

        Public Sub Load(ByVal path As String)
            File.ReadAllText(path)
            ReportFile = path
        End Sub

        Public Sub Compile()
        End Sub

        Default Public Property Item(ByVal name As String) As Object
            Get
                Return If(Variables.ContainsKey(name), Variables(name), Nothing)
            End Get
            Set(ByVal value As Object)
                Variables(name) = value
            End Set
        End Property

        Public Sub RegData(ByVal ds As DataSet)
            For Each t As DataTable In ds.Tables
                If Data.Tables.Contains(t.TableName) Then Data.Tables.Remove(t.TableName)
                Data.Tables.Add(t.Copy())
            Next
        End Sub

        Public Sub Show()
            Call New StiViewerForm(Me, False).Show()
        End Sub

        Public Sub Design()
            Using f As New StiViewerForm(Me, True)
                f.ShowDialog()
            End Using
        End Sub
    End Class

    ' The window of Show and Design: the variables above, a tab for each registered table below.
    Public Class StiViewerForm
        Inherits Form

        Public ReadOnly Property Report As StiReport
        Public ReadOnly Property Designing As Boolean

        Public Sub New(ByVal report As StiReport, ByVal designing As Boolean)
            Me.Report = report
            Me.Designing = designing
            Text = If(designing, "Designer - ", "Viewer - ") & Path.GetFileName(report.ReportFile.Replace("\", "/"))
            Size = New Size(800, 600)
            Dim vars As New TextBox With {.Multiline = True, .ReadOnly = True, .Dock = DockStyle.Top, .Height = 90, .ScrollBars = ScrollBars.Vertical}
            For Each kv As KeyValuePair(Of String, Object) In report.Variables
                vars.AppendText(kv.Key & " = " & CStr(kv.Value) & Environment.NewLine)
            Next
            Dim tabs As New TabControl With {.Dock = DockStyle.Fill}
            For Each t As DataTable In report.Data.Tables
                Dim page As New TabPage(t.TableName)
                Dim grid As New DataGridView With {.Dock = DockStyle.Fill, .ReadOnly = True, .AllowUserToAddRows = False}
                grid.DataSource = If(designing, t.Clone(), t)
                page.Controls.Add(grid)
                tabs.TabPages.Add(page)
            Next
            Controls.Add(tabs)
            Controls.Add(vars)
        End Sub
    End Class

End Namespace
