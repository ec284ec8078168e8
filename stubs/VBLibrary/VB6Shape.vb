' Stand-in for the VB6 migration run-time's shape control (Shape): a rectangle outline painted on its container; Left/Top/Width/Height in twips.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Shape
        Inherits Component
        Implements ISupportInitialize

        ''' <summary>
        ''' A fixed 15 twips per pixel matches VB6's 1440 twips per inch only at 96 DPI. VB6 scales
        ''' by the screen's actual resolution.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15

        Private WithEvents mContainer As Control
        Private mLeft As Single
        Private mTop As Single
        Private mWidth As Single
        Private mHeight As Single

        Public Property Name As String
        Public Property Name6 As String
        Public Property ParentForm As Form

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Repaint()
        End Sub

        ' The control the shape is drawn on.
        Public Shadows Property Container As Control
            Get
                Return mContainer
            End Get
            Set(value As Control)
                Repaint()
                mContainer = value
                Repaint()
            End Set
        End Property

        Public Property Left As Single
            Get
                Return mLeft
            End Get
            Set(value As Single)
                Repaint()
                mLeft = value
                Repaint()
            End Set
        End Property

        Public Property Top As Single
            Get
                Return mTop
            End Get
            Set(value As Single)
                Repaint()
                mTop = value
                Repaint()
            End Set
        End Property

        Public Property Width As Single
            Get
                Return mWidth
            End Get
            Set(value As Single)
                Repaint()
                mWidth = value
                Repaint()
            End Set
        End Property

        Public Property Height As Single
            Get
                Return mHeight
            End Get
            Set(value As Single)
                Repaint()
                mHeight = value
                Repaint()
            End Set
        End Property

        ' The shape's rectangle in the container's pixels.
        Private Function Bounds() As Rectangle
            Return New Rectangle(CInt(mLeft / TwipsPerPixel), CInt(mTop / TwipsPerPixel), CInt(mWidth / TwipsPerPixel), CInt(mHeight / TwipsPerPixel))
        End Function

        Private Sub Repaint()
            If mContainer Is Nothing Then Return
            Dim r As Rectangle = Bounds()
            r.Inflate(1, 1)
            mContainer.Invalidate(r)
        End Sub

        ''' <summary>
        ''' This stub always draws an unfilled rectangle in the window-text colour, while VB6's
        ''' Shape can also draw ovals, circles and rounded shapes with chosen border and fill
        ''' colours.
        ''' </summary>
        Private Sub mContainer_Paint(sender As Object, e As PaintEventArgs) Handles mContainer.Paint
            Dim r As Rectangle = Bounds()
            If r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using p As New Pen(SystemColors.WindowText)
                e.Graphics.DrawRectangle(p, r.X, r.Y, r.Width - 1, r.Height - 1)
            End Using
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then mContainer = Nothing
            MyBase.Dispose(disposing)
        End Sub

    End Class

End Namespace
