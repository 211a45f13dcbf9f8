' Stand-in for DevComponents DotNetBar's RibbonControl, which cannot be had here: a strip of
' buttons on a ToolStrip whose Office2007ColorTable recolours it.

Namespace Global.DevComponents.DotNetBar.Rendering

    Public Enum eOffice2007ColorScheme
        Blue
        Black
        Silver
    End Enum

End Namespace

Namespace Global.DevComponents.DotNetBar

    Public Class RibbonControl
        Inherits ToolStrip

        Private mColorTable As Rendering.eOffice2007ColorScheme = Rendering.eOffice2007ColorScheme.Blue

        Public Sub New()
            MyBase.New(New ToolStripItem() {})
            RenderMode = ToolStripRenderMode.System
            Office2007ColorTable = Rendering.eOffice2007ColorScheme.Blue
        End Sub

        Public Property Office2007ColorTable As Rendering.eOffice2007ColorScheme
            Get
                Return mColorTable
            End Get
            Set(ByVal value As Rendering.eOffice2007ColorScheme)
                mColorTable = value
                Select Case value
                    Case Rendering.eOffice2007ColorScheme.Black
                        BackColor = Color.FromArgb(64, 64, 64)
                        ForeColor = Color.White
                    Case Rendering.eOffice2007ColorScheme.Silver
                        BackColor = Color.FromArgb(208, 212, 221)
                        ForeColor = Color.Black
                    Case Else
                        BackColor = Color.FromArgb(191, 219, 255)
                        ForeColor = Color.Black
                End Select
                ' Mono's ToolStrip only stores the colours: the visible strip is drawn again here.
                Invalidate()
            End Set
        End Property
    End Class

End Namespace
