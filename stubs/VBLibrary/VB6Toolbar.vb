' Stand-in for the VB6 migration run-time's toolbar (Toolbar, Button, Buttons): a hidden placeholder control fronting the real ToolStrip; button keys and styles come from the items' Tag strings.
Imports System.ComponentModel
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Toolbar
        Inherits Control
        Implements ISupportInitialize

        Private WithEvents mStrip As ToolStrip
        Private mButtons As VB6Buttons

        Public Event ButtonClick(ByVal Button As VB6Button)

        Public Sub New()
            mButtons = New VB6Buttons(Me)
            Visible = False
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>
        ''' ButtonHeight, ButtonWidth and ImageList are only stored and never read. Buttons keep the
        ''' ToolStrip's own sizes and images, whereas in VB6 these set the buttons' size and their
        ''' picture source.
        ''' </summary>
        Public Property ButtonHeight As Single
        Public Property ButtonWidth As Single
        Public Property ImageList As VB6ImageList

        ' The ToolStrip that shows the buttons.
        Public Property ToolStrip As ToolStrip
            Get
                Return mStrip
            End Get
            Set(value As ToolStrip)
                If mStrip IsNot Nothing Then
                    For Each item As ToolStripItem In mStrip.Items
                        RemoveHandler item.Click, AddressOf Item_Click
                    Next
                End If
                mStrip = value
                If mStrip IsNot Nothing Then
                    For Each item As ToolStripItem In mStrip.Items
                        AddHandler item.Click, AddressOf Item_Click
                    Next
                End If
            End Set
        End Property

        ' Buttons, 1-based in ToolStrip order (separators included), or by key.
        Public ReadOnly Property Buttons As VB6Buttons
            Get
                Return mButtons
            End Get
        End Property

        ' Items the designer adds after handing over the ToolStrip are hooked as they arrive.
        Private Sub mStrip_ItemAdded(sender As Object, e As ToolStripItemEventArgs) Handles mStrip.ItemAdded
            AddHandler e.Item.Click, AddressOf Item_Click
        End Sub

        Private Sub mStrip_ItemRemoved(sender As Object, e As ToolStripItemEventArgs) Handles mStrip.ItemRemoved
            RemoveHandler e.Item.Click, AddressOf Item_Click
        End Sub

        Private Sub Item_Click(sender As Object, e As EventArgs)
            If TypeOf sender Is ToolStripSeparator Then Return
            RaiseEvent ButtonClick(mButtons.ForItem(DirectCast(sender, ToolStripItem)))
        End Sub

    End Class

    Public Class VB6Buttons
        Implements IEnumerable

        Private ReadOnly mToolbar As VB6Toolbar
        Private ReadOnly mWrappers As New Dictionary(Of ToolStripItem, VB6Button)

        Friend Sub New(toolbar As VB6Toolbar)
            mToolbar = toolbar
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                If mToolbar.ToolStrip Is Nothing Then Return 0
                Return mToolbar.ToolStrip.Items.Count
            End Get
        End Property

        ' A number is the 1-based position; a string is the button's key.
        Default Public ReadOnly Property Item(index As Object) As VB6Button
            Get
                If TypeOf index Is String Then
                    For i As Integer = 1 To Count
                        Dim b As VB6Button = ForItem(mToolbar.ToolStrip.Items(i - 1))
                        If b.Key = CStr(index) Then Return b
                    Next
                    Err.Raise(35601, , "Element not found")
                End If
                Dim n As Integer = CInt(index)
                If n < 1 OrElse n > Count Then Err.Raise(35600, , "Index out of bounds")
                Return ForItem(mToolbar.ToolStrip.Items(n - 1))
            End Get
        End Property

        Friend Function ForItem(item As ToolStripItem) As VB6Button
            Dim b As VB6Button = Nothing
            If Not mWrappers.TryGetValue(item, b) Then
                b = New VB6Button(item)
                mWrappers.Add(item, b)
            End If
            Return b
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Dim list As New List(Of VB6Button)
            For i As Integer = 1 To Count
                list.Add(Item(i))
            Next
            Return list.GetEnumerator()
        End Function

    End Class

    ' A toolbar button. Toolbar buttons front a ToolStrip item; New(key) makes a free-standing button for other toolbars.
    Public Class VB6Button

        Private ReadOnly mItem As ToolStripItem
        Private mKey As String = ""
        Private mEnabled As Boolean = True
        Private mVisible As Boolean = True
        Private mCaption As String = ""
        Private mToolTipText As String = ""
        Private mValue As Integer

        Public Sub New(key As String)
            mKey = key
        End Sub

        Friend Sub New(item As ToolStripItem)
            mItem = item
            Dim settings As Dictionary(Of String, String) = VB6TagSettings.Parse(item.Tag)
            If settings.ContainsKey("Key") Then mKey = settings("Key")
        End Sub

        Public Property Key As String
            Get
                Return mKey
            End Get
            Set(value As String)
                mKey = value
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                If mItem IsNot Nothing Then Return mItem.Enabled
                Return mEnabled
            End Get
            Set(value As Boolean)
                If mItem IsNot Nothing Then mItem.Enabled = value Else mEnabled = value
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                If mItem IsNot Nothing Then Return mItem.Available
                Return mVisible
            End Get
            Set(value As Boolean)
                If mItem IsNot Nothing Then mItem.Available = value Else mVisible = value
            End Set
        End Property

        Public Property Caption As String
            Get
                If mItem IsNot Nothing Then Return mItem.Text
                Return mCaption
            End Get
            Set(value As String)
                If mItem IsNot Nothing Then mItem.Text = value Else mCaption = value
            End Set
        End Property

        Public Property ToolTipText As String
            Get
                If mItem IsNot Nothing Then Return mItem.ToolTipText
                Return mToolTipText
            End Get
            Set(value As String)
                If mItem IsNot Nothing Then mItem.ToolTipText = value Else mToolTipText = value
            End Set
        End Property

        ' 0 unpressed, 1 pressed (a checked ToolStripButton).
        Public Property Value As Integer
            Get
                Dim tb As ToolStripButton = TryCast(mItem, ToolStripButton)
                If tb IsNot Nothing Then Return If(tb.Checked, 1, 0)
                Return mValue
            End Get
            Set(value As Integer)
                Dim tb As ToolStripButton = TryCast(mItem, ToolStripButton)
                If tb IsNot Nothing Then tb.Checked = (value <> 0) Else mValue = value
            End Set
        End Property

    End Class

    ' Reads the settings the designer keeps in a ToolStrip item's Tag: "Name" & vbCr & "Value" & vbLf, repeated.
    Friend Module VB6TagSettings

        Public Function Parse(tag As Object) As Dictionary(Of String, String)
            Dim result As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim s As String = TryCast(tag, String)
            If String.IsNullOrEmpty(s) Then Return result
            For Each entry As String In s.Split(ChrW(10))
                Dim p As Integer = entry.IndexOf(ChrW(13))
                If p > 0 Then result(entry.Substring(0, p)) = entry.Substring(p + 1)
            Next
            Return result
        End Function

    End Module

End Namespace
