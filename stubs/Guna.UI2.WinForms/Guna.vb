' Stand-in for the Guna.UI2.WinForms controls, which no registry here serves: only the types and
' members that init.Designer.vb sets, painted with plain WinForms. A Windows build takes the real package.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Windows.Forms

Namespace Suite
    Public Class CustomizableEdges
    End Class
End Namespace

Public Class ShadowDecoration
    Public CustomizableEdges As Suite.CustomizableEdges
End Class

Public Class ColorState
    Public BorderColor, CustomBorderColor, FillColor, ForeColor As Color
End Class

Module Shapes
    Function RoundRect(r As Rectangle, radius As Integer) As GraphicsPath
        Dim path As New GraphicsPath(), d = radius * 2
        path.AddArc(r.X, r.Y, d, d, 180, 90)
        path.AddArc(r.Right - d, r.Y, d, d, 270, 90)
        path.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
        path.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
        Return path
    End Function
End Module

Public Class Guna2BorderlessForm
    Inherits Component
    Public BorderRadius As Integer
    Public DockIndicatorTransparencyValue As Double
    ''' <summary>
    ''' Only stored; nothing here drags or resizes the form, which Guna's component does when these
    ''' are set.
    ''' </summary>
    Public DragForm, ResizeForm, TransparentWhileDrag As Boolean

    Public Sub New(container As IContainer)
        container.Add(Me)
    End Sub

    ' Rounds the window's corners by BorderRadius whenever its size changes.
    Public WriteOnly Property ContainerControl As Form
        Set(form As Form)
            AddHandler form.SizeChanged, Sub() form.Region = New Region(RoundRect(form.ClientRectangle, BorderRadius))
        End Set
    End Property
End Class

Public Class Guna2ProgressIndicator
    Inherits Control
    Private WithEvents spin As New Timer With {.Interval = 100}
    Private frame As Integer
    Public CircleSize As Single = 1
    Public ProgressColor As Color = Color.White
    Public ReadOnly ShadowDecoration As New ShadowDecoration

    Public Sub New()
        DoubleBuffered = True
    End Sub

    Public WriteOnly Property AutoStart As Boolean
        Set(value As Boolean)
            spin.Enabled = value
        End Set
    End Property

    Private Sub spin_Tick(sender As Object, e As EventArgs) Handles spin.Tick
        frame = (frame + 1) Mod 8
        Invalidate()
    End Sub

    ' Eight dots on a circle, the leading one solid and the rest fading behind it.
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        Dim d = Width * CircleSize / 5, r = (Width - d) / 2
        For i = 0 To 7
            Dim a = (i + frame) * Math.PI / 4
            Using b As New SolidBrush(Color.FromArgb(255 * (i + 1) \ 8, ProgressColor))
                e.Graphics.FillEllipse(b, CSng(Width / 2 + r * Math.Cos(a) - d / 2), CSng(Height / 2 + r * Math.Sin(a) - d / 2), d, d)
            End Using
        Next
    End Sub
End Class

Public Class Guna2Button
    Inherits Button
    Public BorderRadius As Integer
    ''' <summary>
    ''' Kept but never read: RoundRect rounds all four corners, where Guna can leave chosen corners
    ''' square through CustomizableEdges.
    ''' </summary>
    Public CustomizableEdges As Suite.CustomizableEdges
    Public FillColor As Color = Color.FromArgb(94, 148, 255)
    Public ReadOnly DisabledState As New ColorState, HoverState As New ColorState, ShadowDecoration As New ShadowDecoration

    ' The base button repaints as the mouse enters and leaves.
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim hovered = ClientRectangle.Contains(PointToClient(MousePosition))
        e.Graphics.Clear(Parent.BackColor)
        e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
        ' Only the hover fill is applied; the hover and disabled border colours and the hover text
        ' colour are ignored, unlike Guna.
        Using b As New SolidBrush(If(Not Enabled, DisabledState.FillColor, If(hovered, HoverState.FillColor, FillColor)))
            e.Graphics.FillPath(b, RoundRect(ClientRectangle, BorderRadius))
        End Using
        TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, DisabledState.ForeColor),
                              TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
    End Sub
End Class
