' Stand-in for the CodeVendor Grouper control (a group box with title, image, colours and shadow):
' a user control with the properties the Registration and frmDemoDisplay designers set. It paints
' plainly: background colour, a rectangle border, the image and the title at top left. Gradient,
' round corners and shadow are kept as settings only.
Imports System.Drawing
Imports System.Windows.Forms

Namespace CodeVendor.Controls

    Public Class Grouper
        Inherits UserControl

        Public Enum GroupBoxGradientMode
            None
            Horizontal
            Vertical
        End Enum

        Public Property BackgroundColor As Color = Color.White
        Public Property BackgroundGradientColor As Color = Color.White
        Public Property BackgroundGradientMode As GroupBoxGradientMode = GroupBoxGradientMode.None
        Public Property BorderColor As Color = Color.Black
        Public Property BorderThickness As Single = 1.0!
        Public Property CustomGroupBoxColor As Color = Color.White
        Public Property GroupImage As Image
        Public Property GroupTitle As String = ""
        Public Property PaintGroupBox As Boolean
        Public Property RoundCorners As Integer
        Public Property ShadowColor As Color = Color.DarkGray
        Public Property ShadowControl As Boolean
        Public Property ShadowThickness As Integer

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Using b As New SolidBrush(BackgroundColor)
                g.FillRectangle(b, ClientRectangle)
            End Using
            Dim half As Single = BorderThickness / 2
            Using p As New Pen(BorderColor, BorderThickness)
                g.DrawRectangle(p, half, half, ClientSize.Width - BorderThickness, ClientSize.Height - BorderThickness)
            End Using
            Dim x As Integer = 8
            If GroupImage IsNot Nothing Then
                g.DrawImage(GroupImage, x, 4, 16, 16)
                x += 20
            End If
            If Not String.IsNullOrEmpty(GroupTitle) Then
                Using b As New SolidBrush(ForeColor)
                    g.DrawString(GroupTitle, Font, b, x, 4)
                End Using
            End If
        End Sub
    End Class

End Namespace
