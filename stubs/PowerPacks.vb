' Stand-in for the Visual Basic PowerPacks PrintForm component (the printer is a device): Print
' draws the form to a bitmap and writes it as a PNG, to PrintFileName or else to the temp folder.
Imports System.Drawing.Printing
Imports System.IO

Namespace Global.Microsoft.VisualBasic.PowerPacks.Printing

    Public Class PrintForm
        Inherits Component

        Private mPrinterSettings As New PrinterSettings

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public Property DocumentName As String = "document"
        Public Property Form As Form
        Public Property PrintAction As PrintAction
        Public Property PrintFileName As String

        ' The designer hands in Nothing when its resource holds no settings; the last usable
        ' settings are kept then.
        Public Property PrinterSettings As PrinterSettings
            Get
                Return mPrinterSettings
            End Get
            Set(ByVal value As PrinterSettings)
                If value IsNot Nothing Then mPrinterSettings = value
            End Set
        End Property

        Public Sub Print()
            Dim file As String = PrintFileName
            If String.IsNullOrEmpty(file) Then file = Path.Combine(Path.GetTempPath(), DocumentName & ".png")
            Using bmp As New Bitmap(Form.Width, Form.Height)
                Form.DrawToBitmap(bmp, New Rectangle(0, 0, bmp.Width, bmp.Height))
                ' Mono draws the form alone: its controls follow, each at its place in the window.
                DrawControls(Form, bmp, Form.Location)
                bmp.Save(file, Imaging.ImageFormat.Png)
            End Using
        End Sub

        Private Shared Sub DrawControls(ByVal parent As Control, ByVal bmp As Bitmap, ByVal origin As Point)
            For i As Integer = parent.Controls.Count - 1 To 0 Step -1
                Dim c As Control = parent.Controls(i)
                If Not c.Visible Then Continue For
                Dim p As Point = parent.PointToScreen(c.Location)
                c.DrawToBitmap(bmp, New Rectangle(p.X - origin.X, p.Y - origin.Y, c.Width, c.Height))
                DrawControls(c, bmp, origin)
            Next
        End Sub
    End Class

End Namespace
