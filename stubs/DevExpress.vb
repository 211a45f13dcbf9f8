' Stand-in for the DevExpress WinForms controls (XtraEditors, XtraGrid, XtraCharts, Utils,
' LookAndFeel), which cannot be had here. Each class is built on a plain Windows Forms control and
' holds only the members that the screens call or their designers set. Designer-only settings are
' kept as plain properties and do nothing else.
Imports System.Collections.ObjectModel
Imports System.Globalization

Namespace Global.DevExpress.Utils

    Public Enum FormatType
        None
        Numeric
        DateTime
        Custom
    End Enum

    Public Class KeyShortcut
        Public Sub New(ByVal key As Keys)
            Me.Key = key
        End Sub
        Public ReadOnly Property Key As Keys
    End Class

    ' A display or edit format: FormatType and a .NET format string such as "n2".
    Public Class FormatInfo
        Public Property FormatString As String = ""
        Public Property FormatType As FormatType = FormatType.None

        Public Function Format(ByVal value As Decimal) As String
            ' Only a Numeric format uses FormatString in this stub. The DevExpress FormatInfo also
            ' applies DateTime and Custom format strings.
            If FormatType = FormatType.Numeric AndAlso FormatString <> "" Then Return value.ToString(FormatString)
            Return value.ToString()
        End Function
    End Class

    Public Class AppearanceOptions
        Public Property UseBackColor As Boolean
        Public Property UseBorderColor As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseFont As Boolean
    End Class

    Public Class AppearanceObject
        Public Property BackColor As Color
        Public Property BackColor2 As Color
        Public Property BorderColor As Color
        Public Property ForeColor As Color
        Public Property Font As Font
        Public Property GradientMode As Drawing2D.LinearGradientMode
        Public ReadOnly Property Options As New AppearanceOptions
    End Class

End Namespace

Namespace Global.DevExpress.LookAndFeel

    Public Enum LookAndFeelStyle
        Flat
        UltraFlat
        Style3D
        Office2003
        Skin
    End Enum

    Public Class UserLookAndFeel
        Public Property Style As LookAndFeelStyle
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors.Controls

    Public Enum ButtonPredefines
        Glyph
        Ellipsis
        Combo
    End Enum

    Public Class EditorButton
        Public Sub New()
            Me.New(ButtonPredefines.Ellipsis)
        End Sub
        Public Sub New(ByVal kind As ButtonPredefines)
            Me.Kind = kind
        End Sub
        Public ReadOnly Property Kind As ButtonPredefines
    End Class

    Public Class EditorButtonCollection
        Inherits Collection(Of EditorButton)
        Public Sub AddRange(ByVal buttons As EditorButton())
            For Each b As EditorButton In buttons
                Add(b)
            Next
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors.Repository

    Public Class RepositoryItem
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class MaskProperties
        Public Property EditMask As String
    End Class

    ' The properties of the text, date and calculator editors.
    Public Class RepositoryItemTextEdit
        Inherits RepositoryItem
        Public Property AutoHeight As Boolean = True
        Public Property CloseUpKey As Utils.KeyShortcut
        Public ReadOnly Property Buttons As New Controls.EditorButtonCollection
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo
        Public ReadOnly Property EditFormat As New Utils.FormatInfo
        Public ReadOnly Property Mask As New MaskProperties
    End Class

    Public Class RepositoryItemDateEdit
        Inherits RepositoryItemTextEdit
        Public ReadOnly Property VistaTimeProperties As New RepositoryItemTextEdit
    End Class

    Public Class RepositoryItemRepositoryCollection
        Inherits Collection(Of RepositoryItem)
        Public Sub AddRange(ByVal items As RepositoryItem())
            For Each i As RepositoryItem In items
                Add(i)
            Next
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraEditors

    ' A date editor on a DateTimePicker: DateTime and EditValue are its value, Text its display.
    Public Class DateEdit
        Inherits DateTimePicker

        Public ReadOnly Property Properties As New Repository.RepositoryItemDateEdit

        Public Sub New()
            Format = DateTimePickerFormat.Short
        End Sub

        Public Property DateTime As Date
            Get
                Return Value
            End Get
            Set(ByVal v As Date)
                Value = v
            End Set
        End Property

        Public Property EditValue As Object
            Get
                Return Value
            End Get
            Set(ByVal v As Object)
                ' A value that is not a Date, such as Nothing or DBNull, is ignored here and the
                ' previous date stays, so the getter always returns a date. The DevExpress
                ' DateEdit accepts a null EditValue and shows an empty editor.
                If TypeOf v Is Date Then Value = CDate(v)
            End Set
        End Property
    End Class

    ' A calculator editor on a TextBox: Value is the Decimal it holds, shown in the DisplayFormat.
    Public Class CalcEdit
        Inherits TextBox

        Private mValue As Decimal
        Public ReadOnly Property Properties As New Repository.RepositoryItemTextEdit

        Public Sub New()
            TextAlign = HorizontalAlignment.Right
            Value = 0
        End Sub

        Public Property Value As Decimal
            Get
                Return mValue
            End Get
            Set(ByVal v As Decimal)
                mValue = v
                MyBase.Text = Properties.DisplayFormat.Format(v)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
            If Not Decimal.TryParse(Text, NumberStyles.Number, CultureInfo.CurrentCulture, mValue) Then mValue = 0
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnLeave(ByVal e As EventArgs)
            Value = mValue
            MyBase.OnLeave(e)
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Views.Base

    Public Class BaseView
        Inherits Component
        Implements ISupportInitialize
        Public Property Name As String
        Public Property GridControl As GridControl
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Columns

    Public Class OptionsColumn
        Public Property AllowEdit As Boolean = True
        Public Property AllowFocus As Boolean = True
    End Class

    Public Class GridColumn
        Inherits Component
        Public Property Caption As String = ""
        Public Property FieldName As String = ""
        Public Property Name As String
        Public Property Visible As Boolean
        Public Property VisibleIndex As Integer = -1
        Public Property Width As Integer = 75
        Public ReadOnly Property OptionsColumn As New OptionsColumn
        Public ReadOnly Property DisplayFormat As New Utils.FormatInfo
    End Class

    Public Class GridColumnCollection
        Inherits Collection(Of GridColumn)
        Public Sub AddRange(ByVal columns As GridColumn())
            For Each c As GridColumn In columns
                Add(c)
            Next
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid.Views.Grid

    Public Class GridOptionsBehavior
        Public Property AutoPopulateColumns As Boolean = True
    End Class

    Public Class GridOptionsCustomization
        Public Property AllowColumnMoving As Boolean = True
        Public Property AllowColumnResizing As Boolean = True
        Public Property AllowFilter As Boolean = True
        Public Property AllowGroup As Boolean = True
    End Class

    Public Class GridOptionsView
        Public Property EnableAppearanceEvenRow As Boolean
        Public Property EnableAppearanceOddRow As Boolean
        Public Property ShowDetailButtons As Boolean = True
        Public Property ShowGroupPanel As Boolean = True
        Public Property ShowIndicator As Boolean = True
        Public Property ShowVertLines As Boolean = True
    End Class

    ''' <summary>
    ''' None of these appearances reach the grid in this stub, so colours, fonts and even or odd row
    ''' shading set in the designer are not shown, unlike XtraGrid.
    ''' </summary>
    Public Class GridViewAppearances
        Public ReadOnly Property ColumnFilterButton As New Utils.AppearanceObject
        Public ReadOnly Property ColumnFilterButtonActive As New Utils.AppearanceObject
        Public ReadOnly Property Empty As New Utils.AppearanceObject
        Public ReadOnly Property EvenRow As New Utils.AppearanceObject
        Public ReadOnly Property FilterCloseButton As New Utils.AppearanceObject
        Public ReadOnly Property FilterPanel As New Utils.AppearanceObject
        Public ReadOnly Property FixedLine As New Utils.AppearanceObject
        Public ReadOnly Property FocusedCell As New Utils.AppearanceObject
        Public ReadOnly Property FocusedRow As New Utils.AppearanceObject
        Public ReadOnly Property FooterPanel As New Utils.AppearanceObject
        Public ReadOnly Property GroupButton As New Utils.AppearanceObject
        Public ReadOnly Property GroupFooter As New Utils.AppearanceObject
        Public ReadOnly Property GroupPanel As New Utils.AppearanceObject
        Public ReadOnly Property GroupRow As New Utils.AppearanceObject
        Public ReadOnly Property HeaderPanel As New Utils.AppearanceObject
        Public ReadOnly Property HideSelectionRow As New Utils.AppearanceObject
        Public ReadOnly Property HorzLine As New Utils.AppearanceObject
        Public ReadOnly Property OddRow As New Utils.AppearanceObject
        Public ReadOnly Property Preview As New Utils.AppearanceObject
        Public ReadOnly Property Row As New Utils.AppearanceObject
        Public ReadOnly Property RowSeparator As New Utils.AppearanceObject
        Public ReadOnly Property SelectedRow As New Utils.AppearanceObject
        Public ReadOnly Property VertLine As New Utils.AppearanceObject
    End Class

    ' The view of a GridControl: its columns, and the focused row's values.
    Public Class GridView
        Inherits Base.BaseView

        Public ReadOnly Property Appearance As New GridViewAppearances
        Public ReadOnly Property Columns As New Columns.GridColumnCollection
        Public ReadOnly Property OptionsBehavior As New GridOptionsBehavior
        Public ReadOnly Property OptionsCustomization As New GridOptionsCustomization
        Public ReadOnly Property OptionsView As New GridOptionsView
        Public Property PaintStyleName As String

        Public Event DoubleClick As EventHandler

        Friend Sub RaiseDoubleClick()
            RaiseEvent DoubleClick(Me, EventArgs.Empty)
        End Sub

        ' The value of the field in the focused row, or Nothing when no row is focused.
        Public Function GetFocusedRowCellValue(ByVal fieldName As String) As Object
            If GridControl Is Nothing Then Return Nothing
            Dim row As DataGridViewRow = GridControl.Grid.CurrentRow
            ' This stub returns Nothing unless the row came from a DataTable or DataView, whereas
            ' an XtraGrid view reads the field from any bound list.
            If row Is Nothing OrElse Not TypeOf row.DataBoundItem Is DataRowView Then Return Nothing
            Return CType(row.DataBoundItem, DataRowView)(fieldName)
        End Function
    End Class

End Namespace

Namespace Global.DevExpress.XtraGrid

    Public Class ControlNavigator
        Public Property Name As String
    End Class

    Public Class ViewRepositoryCollection
        Inherits Collection(Of Views.Base.BaseView)
        Public Sub AddRange(ByVal views As Views.Base.BaseView())
            For Each v As Views.Base.BaseView In views
                Add(v)
            Next
        End Sub
    End Class

    ' A read-only grid: it shows its DataSource in the main view's visible columns, in VisibleIndex
    ' order, with their captions and display formats.
    Public Class GridControl
        Inherits UserControl
        Implements ISupportInitialize

        Friend ReadOnly Grid As New DataGridView
        Private mDataSource As Object

        Public Property MainView As Views.Base.BaseView
        Public ReadOnly Property ViewCollection As New ViewRepositoryCollection
        Public ReadOnly Property RepositoryItems As New XtraEditors.Repository.RepositoryItemRepositoryCollection
        Public ReadOnly Property EmbeddedNavigator As New ControlNavigator
        Public ReadOnly Property LookAndFeel As New LookAndFeel.UserLookAndFeel

        Public Sub New()
            With Grid
                .Dock = DockStyle.Fill
                ' The grid is always read-only in this stub, and OptionsColumn.AllowEdit changes
                ' nothing. An XtraGrid column is editable by default.
                .ReadOnly = True
                .AllowUserToAddRows = False
                .AllowUserToDeleteRows = False
                ' Only the view's visible columns are shown, so with none defined the grid stays
                ' empty. XtraGrid creates columns from the data source when AutoPopulateColumns is
                ' on and the view has none.
                .AutoGenerateColumns = False
                .RowHeadersVisible = False
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .MultiSelect = False
            End With
            AddHandler Grid.CellDoubleClick, AddressOf Grid_CellDoubleClick
            Controls.Add(Grid)
        End Sub

        Public Property DataSource As Object
            Get
                Return mDataSource
            End Get
            Set(ByVal value As Object)
                mDataSource = value
                Grid.DataSource = Nothing
                Grid.Columns.Clear()
                Dim view As Views.Grid.GridView = TryCast(MainView, Views.Grid.GridView)
                If view IsNot Nothing Then
                    Dim shown As New List(Of Columns.GridColumn)
                    For Each c As Columns.GridColumn In view.Columns
                        If c.Visible Then shown.Add(c)
                    Next
                    shown.Sort(Function(a, b) a.VisibleIndex.CompareTo(b.VisibleIndex))
                    For Each c As Columns.GridColumn In shown
                        Dim col As New DataGridViewTextBoxColumn
                        col.Name = c.FieldName
                        col.DataPropertyName = c.FieldName
                        col.HeaderText = c.Caption
                        col.Width = c.Width
                        ' The format string is applied here whatever the column's FormatType is,
                        ' whereas XtraGrid does not use it while FormatType is None.
                        col.DefaultCellStyle.Format = c.DisplayFormat.FormatString
                        Grid.Columns.Add(col)
                    Next
                End If
                Grid.DataSource = value
            End Set
        End Property

        Private Sub Grid_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs)
            Dim view As Views.Grid.GridView = TryCast(MainView, Views.Grid.GridView)
            ' Only a double-click on a data cell raises the view's DoubleClick in this stub.
            ' XtraGrid raises it for a double-click anywhere in the view, column headers included.
            If e.RowIndex >= 0 AndAlso view IsNot Nothing Then view.RaiseDoubleClick()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace

Namespace Global.DevExpress.XtraCharts

    Public Enum ScaleType
        Qualitative
        Numerical
        DateTime
        Auto
    End Enum

    Public Enum SortingMode
        None
        Ascending
        Descending
    End Enum

    Public MustInherit Class ChartElement
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AxisRange
        Public Property SideMarginsEnabled As Boolean
    End Class

    Public Class Axis
        Public ReadOnly Property Range As New AxisRange
    End Class

    Public Class XYDiagram
        Inherits ChartElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class MarkerOptions
        Public Property Size As Integer = 5
    End Class

    Public Class LineSeriesView
        Inherits ChartElement
        Public Property Color As Color = Color.Empty
        Public ReadOnly Property LineMarkerOptions As New MarkerOptions
    End Class

    Public Class PointSeriesLabel
        Inherits ChartElement
        Public Property Visible As Boolean = True
    End Class

    Public Class SeriesPoint
        Public Sub New(ByVal argument As String, ByVal value As Double)
            Me.Argument = argument
            Values = New Double() {value}
        End Sub
        Public ReadOnly Property Argument As String
        Public ReadOnly Property Values As Double()
    End Class

    ' The points of a series; any change repaints the chart that shows it.
    Public Class SeriesPointCollection
        Inherits Collection(Of SeriesPoint)
        Friend Owner As Series
        Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As SeriesPoint)
            MyBase.InsertItem(index, item)
            Owner.Changed()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Owner.Changed()
        End Sub
    End Class

    Public Class Series
        Inherits ChartElement
        Friend Chart As ChartControl
        Public Property Name As String
        Public Property View As LineSeriesView
        Public Property Label As PointSeriesLabel
        Public Property ShowInLegend As Boolean = True
        Public Property ArgumentScaleType As ScaleType
        Public Property ValueScaleType As ScaleType
        Public Property SeriesPointsSorting As SortingMode
        Public ReadOnly Property Points As New SeriesPointCollection With {.Owner = Me}

        Friend Sub Changed()
            If Chart IsNot Nothing Then Chart.Invalidate()
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
    End Class

    ' A line chart: every series is drawn as a line through its points, in the series' colour,
    ' arguments along the bottom and values scaled to the height of the control.
    Public Class ChartControl
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette As Color() = {Color.RoyalBlue, Color.Firebrick, Color.SeaGreen, Color.DarkOrange}
        Public Property Diagram As XYDiagram
        Public Property PaletteName As String
        Public ReadOnly Property Series As New SeriesCollection

        Public Sub New()
            BackColor = Color.White
            DoubleBuffered = True
        End Sub

        Public Property SeriesSerializable As Series()
            Get
                Return Series.ToArray()
            End Get
            Set(ByVal value As Series())
                Series.Clear()
                For Each s As Series In value
                    ' Only a series set through SeriesSerializable gets its Chart. A series added
                    ' with Series.Add does not repaint on point changes in this stub, unlike
                    ' XtraCharts.
                    s.Chart = Me
                    Series.Add(s)
                Next
                Invalidate()
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim left As Integer = 70, top As Integer = 20
            Dim w As Integer = Width - left - 20, h As Integer = Height - top - 40
            If w <= 0 OrElse h <= 0 Then Exit Sub
            Dim count As Integer = 0
            Dim minV As Double = 0, maxV As Double = 0
            For Each s As Series In Series
                count = Math.Max(count, s.Points.Count)
                For Each p As SeriesPoint In s.Points
                    minV = Math.Min(minV, p.Values(0))
                    maxV = Math.Max(maxV, p.Values(0))
                Next
            Next
            If maxV = minV Then maxV = minV + 1
            g.DrawRectangle(Pens.Gray, left, top, w, h)
            g.DrawString(maxV.ToString("n0"), Font, Brushes.Black, 2, top)
            g.DrawString(minV.ToString("n0"), Font, Brushes.Black, 2, top + h - Font.Height)
            If count = 0 Then Exit Sub
            Dim stepX As Single = CSng(w / count)
            Dim index As Integer = 0
            For Each s As Series In Series
                Dim c As Color = Palette(index Mod Palette.Length)
                If s.View IsNot Nothing AndAlso Not s.View.Color.IsEmpty Then c = s.View.Color
                Dim pts As New List(Of PointF)
                For i As Integer = 0 To s.Points.Count - 1
                    ' Points are placed by index in the order they were added, and argument labels
                    ' come from the first series only, so series line up by position rather than
                    ' by matching argument. SeriesPointsSorting, the scale types and Label are
                    ' ignored, unlike XtraCharts.
                    Dim x As Single = left + stepX * (i + 0.5F)
                    Dim y As Single = CSng(top + h - (s.Points(i).Values(0) - minV) / (maxV - minV) * h)
                    pts.Add(New PointF(x, y))
                    If index = 0 Then g.DrawString(s.Points(i).Argument, Font, Brushes.Black, x - 8, top + h + 4)
                Next
                Using pen As New Pen(c, 2)
                    If pts.Count > 1 Then g.DrawLines(pen, pts.ToArray())
                End Using
                Using brush As New SolidBrush(c)
                    For Each p As PointF In pts
                        ' Markers are always 6 pixels wide, because LineMarkerOptions.Size is not
                        ' used in this stub.
                        g.FillEllipse(brush, p.X - 3, p.Y - 3, 6, 6)
                    Next
                    If s.ShowInLegend Then g.DrawString(s.Name, Font, brush, left + 10 + index * 100, top + 2)
                End Using
                index += 1
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
