' Stand-in for the VB6 migration run-time's tree view (TreeView, Node, Nodes): a WinForms TreeView with a 1-based, keyed Nodes collection and the NodeClick event.
Imports System.Drawing
Imports System.Windows.Forms
Imports VBLibrary.MSComctlLib

Namespace VBLibrary

    Public Class VB6TreeView
        Inherits TreeView

        ''' <summary>
        ''' Twips per pixel is fixed at 15 here, which matches VB6 only at 96 DPI; VB6 takes the
        ''' ratio from the screen (Screen.TwipsPerPixelX and TwipsPerPixelY), which is 12 at 120
        ''' DPI, so every twip-based position, size and indentation differs from VB6 on other
        ''' screens.
        ''' </summary>
        Private Const TwipsPerPixel As Integer = 15

        Private mNodes As VB6Nodes
        Private mImageList As VB6ImageList
        Private mLabelEdit As LabelEditConstants = LabelEditConstants.tvwAutomatic
        Private mStyle As Integer = 7
        Private mSilent As Integer
        Private mSelectedAtMouseDown As TreeNode

        ' Raised when the user selects a node or clicks the selected one; not when code selects.
        Public Event NodeClick(ByVal Node As VB6Node)

        Public Sub New()
            mNodes = New VB6Nodes(Me)
            MyBase.LabelEdit = True
        End Sub

        Public Shadows ReadOnly Property Nodes As VB6Nodes
            Get
                Return mNodes
            End Get
        End Property

        Public Shadows Property ImageList As VB6ImageList
            Get
                Return mImageList
            End Get
            Set(value As VB6ImageList)
                mImageList = value
                MyBase.ImageList = If(value Is Nothing, Nothing, value.ImageList)
            End Set
        End Property

        ' tvwAutomatic (0) lets the user edit labels; tvwManual (1) does not.
        Public Shadows Property LabelEdit As LabelEditConstants
            Get
                Return mLabelEdit
            End Get
            Set(value As LabelEditConstants)
                mLabelEdit = value
                MyBase.LabelEdit = (value = LabelEditConstants.tvwAutomatic)
            End Set
        End Property

        ' VB6 TreeView style: 0-7, lines from 4 up, plus/minus in 2, 3, 6 and 7.
        Public Property Style As Integer
            Get
                Return mStyle
            End Get
            Set(value As Integer)
                mStyle = value
                ' VB6 shows node pictures only in the odd styles (1, 3, 5, 7); this stub never
                ' looks at bit 1 of the value, so images from the ImageList appear in every style,
                ' including 0, 2, 4 and 6.
                ShowLines = value >= 4
                ShowPlusMinus = (value And 2) <> 0
            End Set
        End Property

        ' Indentation of child nodes, in twips.
        Public Property Indentation As Single
            Get
                Return Indent * TwipsPerPixel
            End Get
            Set(value As Single)
                Indent = Math.Max(CInt(value / TwipsPerPixel), 19)
            End Set
        End Property

        Public Property SelectedItem As VB6Node
            Get
                Return TryCast(SelectedNode, VB6Node)
            End Get
            Set(value As VB6Node)
                mSilent += 1
                Try
                    SelectedNode = value
                Finally
                    mSilent -= 1
                End Try
            End Set
        End Property

        Public Sub SetFocus()
            Focus()
        End Sub

        Public Shadows Property Top As Single
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Top = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Left As Single
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Left = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Width = Math.Max(CInt(value / TwipsPerPixel), 0)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Height = Math.Max(CInt(value / TwipsPerPixel), 0)
            End Set
        End Property

        Friend ReadOnly Property BaseNodes As TreeNodeCollection
            Get
                Return MyBase.Nodes
            End Get
        End Property

        ' Runs a change of the tree (clearing, selecting) without raising NodeClick.
        Friend Sub Silently(action As Action)
            mSilent += 1
            Try
                action()
            Finally
                mSilent -= 1
            End Try
        End Sub

        Protected Overrides Sub OnAfterSelect(e As TreeViewEventArgs)
            MyBase.OnAfterSelect(e)
            Dim node As VB6Node = TryCast(e.Node, VB6Node)
            If mSilent = 0 AndAlso node IsNot Nothing Then RaiseEvent NodeClick(node)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            mSelectedAtMouseDown = SelectedNode
            MyBase.OnMouseDown(e)
        End Sub

        ' A click on the node that was already selected raises NodeClick too, as in VB6.
        Protected Overrides Sub OnNodeMouseClick(e As TreeNodeMouseClickEventArgs)
            MyBase.OnNodeMouseClick(e)
            Dim node As VB6Node = TryCast(e.Node, VB6Node)
            If mSilent = 0 AndAlso node IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso node Is mSelectedAtMouseDown AndAlso node Is SelectedNode AndAlso node.Bounds.Contains(e.Location) Then
                RaiseEvent NodeClick(node)
            End If
        End Sub

    End Class

    ' The Nodes collection: 1-based in the order of Add, and by key.
    Public Class VB6Nodes
        Implements IEnumerable

        Private Const tvwFirst As Integer = 0
        Private Const tvwLast As Integer = 1
        Private Const tvwNext As Integer = 2
        Private Const tvwPrevious As Integer = 3
        Private Const tvwChild As Integer = 4

        Private ReadOnly mTree As VB6TreeView
        Private ReadOnly mList As New List(Of VB6Node)
        Private ReadOnly mByKey As New Dictionary(Of String, VB6Node)

        Friend Sub New(tree As VB6TreeView)
            mTree = tree
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return mList.Count
            End Get
        End Property

        ' A number is the 1-based position; a string is the key.
        Default Public ReadOnly Property Item(index As Object) As VB6Node
            Get
                If TypeOf index Is String Then
                    Dim node As VB6Node = Nothing
                    If Not mByKey.TryGetValue(CStr(index), node) Then Err.Raise(35601, , "Element not found")
                    Return node
                End If
                Dim i As Integer = CInt(index)
                If i < 1 OrElse i > mList.Count Then Err.Raise(35600, , "Index out of bounds")
                Return mList(i - 1)
            End Get
        End Property

        ' Add(relative, relationship, key, text, image, selectedImage): relationship 4 (tvwChild) puts the node under
        ' the relative; 0/1 first/last sibling, 2/3 next/previous; without a relative the node is a root.
        Public Function Add(Optional relative As Object = Nothing, Optional relationship As Object = Nothing, Optional key As Object = Nothing,
                            Optional text As Object = Nothing, Optional image As Object = Nothing, Optional selectedImage As Object = Nothing) As VB6Node
            Dim sKey As String = If(key Is Nothing, "", CStr(key))
            If sKey <> "" AndAlso mByKey.ContainsKey(sKey) Then Err.Raise(35602, , "Key is not unique in collection")
            Dim rel As VB6Node = Nothing
            If relative IsNot Nothing AndAlso Not (TypeOf relative Is String AndAlso CStr(relative) = "") Then rel = Item(relative)
            ' With a relative but no relationship, this stub appends the node as the relative's
            ' last sibling (tvwLast); VB6 defaults to tvwNext and places it right after the
            ' relative.
            Dim how As Integer = If(relationship Is Nothing, tvwLast, CInt(relationship))
            Dim node As New VB6Node(sKey, If(text Is Nothing, "", CStr(text)))
            node.Image = image
            node.SelectedImage = selectedImage
            If rel Is Nothing Then
                mTree.BaseNodes.Add(node)
            ElseIf how = tvwChild Then
                rel.Nodes.Add(node)
                If rel.Expanded Then rel.Expand()
            Else
                Dim siblings As TreeNodeCollection = If(rel.Parent Is Nothing, mTree.BaseNodes, rel.Parent.Nodes)
                Select Case how
                    Case tvwFirst : siblings.Insert(0, node)
                    Case tvwNext : siblings.Insert(rel.Index + 1, node)
                    Case tvwPrevious : siblings.Insert(rel.Index, node)
                    Case Else : siblings.Add(node)
                End Select
            End If
            mList.Add(node)
            If sKey <> "" Then mByKey.Add(sKey, node)
            Return node
        End Function

        Public Sub Clear()
            mTree.Silently(Sub() mTree.BaseNodes.Clear())
            mList.Clear()
            mByKey.Clear()
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return mList.GetEnumerator()
        End Function

    End Class

    Public Class VB6Node
        Inherits TreeNode

        Private mKey As String
        Private mImage As Object
        Private mSelectedImage As Object
        Private mExpanded As Boolean

        Public Sub New(key As String, text As String)
            MyBase.New(text)
            mKey = key
            Name = key
        End Sub

        Public ReadOnly Property Key As String
            Get
                Return mKey
            End Get
        End Property

        Public Shadows ReadOnly Property Parent As VB6Node
            Get
                Return TryCast(MyBase.Parent, VB6Node)
            End Get
        End Property

        Public ReadOnly Property Children As Integer
            Get
                Return Nodes.Count
            End Get
        End Property

        ' Image in the tree's image list: a 1-based number or a key; 0 or nothing is no image.
        Public Property Image As Object
            Get
                Return mImage
            End Get
            Set(value As Object)
                mImage = value
                If TypeOf value Is String Then
                    ImageKey = CStr(value)
                ElseIf value IsNot Nothing AndAlso CInt(value) > 0 Then
                    ImageIndex = CInt(value) - 1
                End If
                If mSelectedImage Is Nothing Then
                    If TypeOf value Is String Then SelectedImageKey = ImageKey Else SelectedImageIndex = ImageIndex
                End If
            End Set
        End Property

        Public Property SelectedImage As Object
            Get
                Return mSelectedImage
            End Get
            Set(value As Object)
                If TypeOf value Is String Then
                    mSelectedImage = value
                    SelectedImageKey = CStr(value)
                ElseIf value IsNot Nothing AndAlso CInt(value) > 0 Then
                    mSelectedImage = value
                    SelectedImageIndex = CInt(value) - 1
                End If
            End Set
        End Property

        ' Kept as asked, so a node expanded before its children are added opens when they arrive.
        Public Property Expanded As Boolean
            Get
                Return mExpanded
            End Get
            Set(value As Boolean)
                mExpanded = value
                If value Then Expand() Else Collapse()
            End Set
        End Property

        Public Property Selected As Boolean
            Get
                Return IsSelected
            End Get
            Set(value As Boolean)
                Dim tree As VB6TreeView = TryCast(TreeView, VB6TreeView)
                If tree Is Nothing Then Return
                If value Then
                    tree.SelectedItem = Me
                ElseIf IsSelected Then
                    tree.SelectedItem = Nothing
                End If
            End Set
        End Property

    End Class

End Namespace
