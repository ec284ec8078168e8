' Stand-in for the VB6 migration run-time's tab control (SSTab): a WinForms TabControl whose tabs keep their VB6 index while hidden, can be disabled, and raise Click(PreviousTab) on every change.
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6SSTab
        Inherits TabControl
        Implements ISupportInitialize

        ' Every page in VB6 order, the hidden ones included; the VB6 tab number is the position here.
        Private mPages As New List(Of TabPage)
        Private mDisabled As New HashSet(Of TabPage)
        Private mInitializing As Boolean
        Private mChangingPages As Boolean
        Private mCodeSelect As Boolean
        Private mCurrent As Integer = -1

        Public Shadows Event Click(ByRef PreviousTab As Short)

        ' The captions are drawn here so that disabled tabs show grey, as in VB6.
        Public Sub New()
            DrawMode = TabDrawMode.OwnerDrawFixed
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            mInitializing = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            mInitializing = False
            mCurrent = Tab
        End Sub

        Public Property TabCaptionAlignment As StringAlignment = StringAlignment.Center
        ''' <summary>
        ''' TabMaxWidth is only stored and never read. Tabs keep the TabControl's fixed size and
        ''' always have centred captions, whereas the VB6 SSTab caps each tab's width with
        ''' TabMaxWidth.
        ''' </summary>
        Public Property TabMaxWidth As Single

        Public ReadOnly Property Tabs As Integer
            Get
                Return mPages.Count
            End Get
        End Property

        ' The current tab, 0-based in VB6 order; setting it raises Click with the previous tab.
        Public Property Tab As Short
            Get
                If SelectedTab Is Nothing Then Return CShort(Math.Max(mCurrent, 0))
                Return CShort(mPages.IndexOf(SelectedTab))
            End Get
            Set(value As Short)
                Dim page As TabPage = PageAt(value)
                If Not TabPages.Contains(page) Then Return
                mCodeSelect = True
                Try
                    SelectedTab = page
                Finally
                    mCodeSelect = False
                End Try
                ' A TabControl without a handle may not report the change; catch up here.
                If mCurrent <> value Then SelectionMoved()
            End Set
        End Property

        Public Property TabEnabled(index As Short) As Boolean
            Get
                Return Not mDisabled.Contains(PageAt(index))
            End Get
            Set(value As Boolean)
                Dim page As TabPage = PageAt(index)
                If value Then mDisabled.Remove(page) Else mDisabled.Add(page)
                page.Enabled = value
                Invalidate()
            End Set
        End Property

        Public Property TabVisible(index As Short) As Boolean
            Get
                Return TabPages.Contains(PageAt(index))
            End Get
            Set(value As Boolean)
                Dim page As TabPage = PageAt(index)
                If value = TabPages.Contains(page) Then Return
                Dim previous As Integer = Tab
                Dim selected As TabPage = SelectedTab
                mChangingPages = True
                Try
                    If value Then
                        Dim pos As Integer = 0
                        For i As Integer = 0 To index - 1
                            If TabPages.Contains(mPages(i)) Then pos += 1
                        Next
                        TabPages.Insert(pos, page)
                    Else
                        TabPages.Remove(page)
                    End If
                    ' The selected tab stays selected unless it was the one hidden.
                    If selected IsNot Nothing AndAlso TabPages.Contains(selected) Then SelectedTab = selected
                Finally
                    mChangingPages = False
                End Try
                If Tab <> previous Then SelectionMoved()
            End Set
        End Property

        Public Property TabCaption(index As Short) As String
            Get
                Return PageAt(index).Text
            End Get
            Set(value As String)
                PageAt(index).Text = value
            End Set
        End Property

        Private Function PageAt(index As Integer) As TabPage
            If index < 0 OrElse index >= mPages.Count Then Throw New ArgumentOutOfRangeException("Tab", index, "Invalid tab index")
            Return mPages(index)
        End Function

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            Dim page As TabPage = TryCast(e.Control, TabPage)
            If page IsNot Nothing AndAlso Not mPages.Contains(page) Then
                mPages.Add(page)
                If mCurrent < 0 Then mCurrent = 0
            End If
            MyBase.OnControlAdded(e)
        End Sub

        ' The user cannot select a disabled tab; code can.
        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            If e.TabPage IsNot Nothing AndAlso mDisabled.Contains(e.TabPage) AndAlso Not mChangingPages AndAlso Not mCodeSelect Then e.Cancel = True
            MyBase.OnSelecting(e)
        End Sub

        Protected Overrides Sub OnDrawItem(e As DrawItemEventArgs)
            If e.Index < 0 OrElse e.Index >= TabPages.Count Then Return
            Dim page As TabPage = TabPages(e.Index)
            Dim color As Color = If(mDisabled.Contains(page) OrElse Not Enabled, SystemColors.GrayText, SystemColors.ControlText)
            TextRenderer.DrawText(e.Graphics, page.Text, Font, e.Bounds, color, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            MyBase.OnDrawItem(e)
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If Not mChangingPages Then SelectionMoved()
        End Sub

        Private Sub SelectionMoved()
            Dim now As Integer = Tab
            If now = mCurrent Then Return
            Dim previous As Short = CShort(Math.Max(mCurrent, 0))
            mCurrent = now
            If Not mInitializing Then RaiseEvent Click(previous)
        End Sub

    End Class

End Namespace
