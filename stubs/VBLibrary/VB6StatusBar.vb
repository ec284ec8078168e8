' Stand-in for the VB6 migration run-time's status bar (StatusBar, Panels, Panel): a hidden placeholder control fronting the real StatusStrip; panel settings come from the items' Tag strings.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6StatusBar
        Inherits Control
        Implements ISupportInitialize

        Private Const TwipsPerPixel As Integer = 15

        Private mStrip As StatusStrip
        Private mPanels As VB6Panels

        Public Sub New()
            mPanels = New VB6Panels(Me)
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        ' Applies the panel settings the designer left in the Tags: MinWidth (twips) and AutoSize (1 spring, 2 contents).
        Public Sub EndInit() Implements ISupportInitialize.EndInit
            If mStrip Is Nothing Then Return
            For Each item As ToolStripItem In mStrip.Items
                Dim settings As Dictionary(Of String, String) = VB6TagSettings.Parse(item.Tag)
                Dim label As ToolStripStatusLabel = TryCast(item, ToolStripStatusLabel)
                If settings.ContainsKey("AutoSize") AndAlso label IsNot Nothing Then
                    Select Case settings("AutoSize")
                        Case "1" : label.Spring = True
                        Case "2" : label.AutoSize = True
                    End Select
                End If
                If settings.ContainsKey("MinWidth") AndAlso IsNumeric(settings("MinWidth")) Then
                    Dim minPixels As Integer = CInt(CDbl(settings("MinWidth")) / TwipsPerPixel)
                    If item.Width < minPixels Then item.Width = minPixels
                End If
            Next
        End Sub

        Public Property StatusStrip As StatusStrip
            Get
                Return mStrip
            End Get
            Set(value As StatusStrip)
                mStrip = value
            End Set
        End Property

        ' Panels, 1-based in StatusStrip order.
        Public ReadOnly Property Panels As VB6Panels
            Get
                Return mPanels
            End Get
        End Property

    End Class

    Public Class VB6Panels

        Private ReadOnly mBar As VB6StatusBar
        Private ReadOnly mWrappers As New Dictionary(Of ToolStripItem, VB6Panel)

        Friend Sub New(bar As VB6StatusBar)
            mBar = bar
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                If mBar.StatusStrip Is Nothing Then Return 0
                Return mBar.StatusStrip.Items.Count
            End Get
        End Property

        ''' <summary>
        ''' Only a 1-based number is accepted here, whereas VB6's Panels collection also looks a
        ''' panel up by its Key string.
        ''' </summary>
        Default Public ReadOnly Property Item(index As Integer) As VB6Panel
            Get
                If index < 1 OrElse index > Count Then Err.Raise(35600, , "Index out of bounds")
                Dim stripItem As ToolStripItem = mBar.StatusStrip.Items(index - 1)
                Dim p As VB6Panel = Nothing
                If Not mWrappers.TryGetValue(stripItem, p) Then
                    p = New VB6Panel(stripItem)
                    mWrappers.Add(stripItem, p)
                End If
                Return p
            End Get
        End Property

    End Class

    ''' <summary>
    ''' Only Text is exposed here, while a VB6 Panel also has Key, Width, Style, Alignment and more.
    ''' </summary>
    Public Class VB6Panel

        Private ReadOnly mItem As ToolStripItem

        Friend Sub New(item As ToolStripItem)
            mItem = item
        End Sub

        Public Property Text As String
            Get
                Return mItem.Text
            End Get
            Set(value As String)
                mItem.Text = value
            End Set
        End Property

    End Class

End Namespace
