' Stand-in for the VB6 migration run-time library: the VB6 intrinsic controls (Label, TextBox, CommandButton,
' OptionButton, CheckBox, Frame, PictureBox, MaskEdBox, ComboBox, ListBox, checked ListBox, ProgressBar) on WinForms.

Imports System.Drawing
Imports System.Windows.Forms

Namespace VBLibrary

    ''' <summary>
    ''' Adds VB6 properties, methods and events to the WinForms controls they wrap, mapping each VB6
    ''' property onto the WinForms one beneath it. The wrappers that raise VB6 events do so from
    ''' WinForms On... overrides or from the VB6 property setters. Building stops Change and Click
    ''' from firing while the control's form is still being built, or while the control is on no
    ''' form and some form is being built, so designer values raise nothing. ApplyKeyAscii turns the
    ''' KeyAscii a KeyPress handler leaves into the WinForms result: 0 swallows the key, and any
    ''' other changed value replaces it.
    ''' </summary>
    Friend Module VB6ControlSupport

        ''' <summary>
        ''' True while the control's form is still being built (designer values are no VB6 events), or while the
        ''' control is on no form yet and some form is being built.
        ''' </summary>
        Public Function Building(c As Control) As Boolean
            Dim f = c.FindForm()
            If f Is Nothing Then Return VB6Form.InitializingCount > 0
            Dim f6 = TryCast(f, VB6Form)
            Return f6 IsNot Nothing AndAlso f6.ObjectIsInitializing
        End Function

        ''' <summary>VB6 KeyPress: the handler may change KeyAscii (replaces the key) or set it to 0 (swallows it).</summary>
        Public Sub ApplyKeyAscii(e As KeyPressEventArgs, keyAscii As Short)
            If keyAscii = 0 Then
                e.Handled = True
            ElseIf keyAscii <> AscW(e.KeyChar) Then
                e.KeyChar = ChrW(keyAscii)
            End If
        End Sub

    End Module

    Public Class VB6Label
        Inherits Label

        Private mBackStyle As VB6BackStyleConstants = VB6BackStyleConstants.vbOpaque
        Private mBorderStyle As VB6BorderStyleConstants = VB6BorderStyleConstants.vbBSNone
        Private mAppearance As VB6AppearanceConstants = VB6AppearanceConstants.vb3D
        Private mOpaqueColor As Color

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        ''' <summary>0 transparent (the container shows through), 1 opaque.</summary>
        Public Property BackStyle As VB6BackStyleConstants
            Get
                Return mBackStyle
            End Get
            Set(value As VB6BackStyleConstants)
                If value = mBackStyle Then Return
                mBackStyle = value
                If value = VB6BackStyleConstants.vbTransparent Then
                    mOpaqueColor = BackColor
                    BackColor = Color.Transparent
                Else
                    BackColor = mOpaqueColor
                End If
            End Set
        End Property

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return mBorderStyle
            End Get
            Set(value As VB6BorderStyleConstants)
                mBorderStyle = value
                ApplyBorder()
            End Set
        End Property

        ''' <summary>0 flat, 1 3D (a sunken border when BorderStyle is fixed single).</summary>
        Public Property Appearance As VB6AppearanceConstants
            Get
                Return mAppearance
            End Get
            Set(value As VB6AppearanceConstants)
                mAppearance = value
                ApplyBorder()
            End Set
        End Property

        Private Sub ApplyBorder()
            If mBorderStyle = VB6BorderStyleConstants.vbBSNone Then
                MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None
            ElseIf mAppearance = VB6AppearanceConstants.vbFlat Then
                MyBase.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Else
                MyBase.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
            End If
        End Sub

    End Class

    Public Class VB6TextBox
        Inherits TextBox

        ''' <summary>The text changed (by the user or by code).</summary>
        Public Event Change()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)

        Public Sub SetFocus()
            Focus()
        End Sub

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        ''' <summary>A locked text box shows its text but takes no typing.</summary>
        Public Property Locked As Boolean
            Get
                Return [ReadOnly]
            End Get
            Set(value As Boolean)
                [ReadOnly] = value
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not Building(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim keyAscii As Short = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(keyAscii)
            ApplyKeyAscii(e, keyAscii)
            MyBase.OnKeyPress(e)
        End Sub

    End Class

    Public Class VB6MaskEdBox
        Inherits MaskedTextBox

        Private mClipMode As MSMask.ClipModeConstants = MSMask.ClipModeConstants.mskIncludeLiterals

        Public Event Change()
        Public Shadows Event KeyPress(ByRef KeyAscii As Short)

        Public Sub SetFocus()
            Focus()
        End Sub

        Public Property SelStart As Integer
            Get
                Return SelectionStart
            End Get
            Set(value As Integer)
                SelectionStart = value
            End Set
        End Property

        Public Property SelLength As Integer
            Get
                Return SelectionLength
            End Get
            Set(value As Integer)
                SelectionLength = value
            End Set
        End Property

        ''' <summary>The text as shown: with the mask's literals and the prompt characters of empty places.</summary>
        Public ReadOnly Property FormattedText As String
            Get
                If String.IsNullOrEmpty(Mask) Then Return Text
                Return MaskedTextProvider.ToDisplayString()
            End Get
        End Property

        ''' <summary>The text without the mask's literals and prompts.</summary>
        Public ReadOnly Property ClipText As String
            Get
                If String.IsNullOrEmpty(Mask) Then Return Text
                Return MaskedTextProvider.ToString(False, False)
            End Get
        End Property

        ''' <summary>Whether cut and copy take the mask's literals along.</summary>
        Public Property ClipMode As MSMask.ClipModeConstants
            Get
                Return mClipMode
            End Get
            Set(value As MSMask.ClipModeConstants)
                mClipMode = value
                CutCopyMaskFormat = If(value = MSMask.ClipModeConstants.mskExcludeLiterals, MaskFormat.ExcludePromptAndLiterals, MaskFormat.IncludeLiterals)
            End Set
        End Property

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Not Building(Me) Then RaiseEvent Change()
        End Sub

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            Dim keyAscii As Short = CShort(AscW(e.KeyChar))
            RaiseEvent KeyPress(keyAscii)
            ApplyKeyAscii(e, keyAscii)
            MyBase.OnKeyPress(e)
        End Sub

    End Class

    Public Class VB6CommandButton
        Inherits Button

        Private mPicture As Image
        Private mDisabledPicture As Image

        Public Sub SetFocus()
            Focus()
        End Sub

        ''' <summary>0 standard, 1 graphical (shows Picture / DisabledPicture).</summary>
        Public Property Style As VBRUN.ButtonConstants

        Public Property Picture As Image
            Get
                Return mPicture
            End Get
            Set(value As Image)
                mPicture = value
                ShowPicture()
            End Set
        End Property

        Public Property DisabledPicture As Image
            Get
                Return mDisabledPicture
            End Get
            Set(value As Image)
                mDisabledPicture = value
                ShowPicture()
            End Set
        End Property

        ''' <summary>Setting True clicks the button.</summary>
        Public Property Value As Boolean
            Get
                Return False
            End Get
            Set(value As Boolean)
                If value Then OnClick(EventArgs.Empty)
            End Set
        End Property

        ''' <summary>
        ''' This stub shows Picture, or DisabledPicture while disabled, whatever Style is. VB6 shows
        ''' these pictures only on a graphical-style button. Style is stored here and never read.
        ''' </summary>
        Private Sub ShowPicture()
            If Not Enabled AndAlso mDisabledPicture IsNot Nothing Then
                Image = mDisabledPicture
            Else
                Image = mPicture
            End If
        End Sub

        Protected Overrides Sub OnEnabledChanged(e As EventArgs)
            MyBase.OnEnabledChanged(e)
            ShowPicture()
        End Sub

    End Class

    Public Class VB6OptionButton
        Inherits RadioButton

        ''' <summary>The option became selected (by the user or by setting Value = True).</summary>
        Public Shadows Event Click()

        Public Property Value As Boolean
            Get
                Return Checked
            End Get
            Set(value As Boolean)
                If value AndAlso Checked Then
                    ' VB6 raises Click again when code sets an already selected option.
                    If Not Building(Me) Then RaiseEvent Click()
                Else
                    Checked = value
                End If
            End Set
        End Property

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            If Checked AndAlso Not Building(Me) Then RaiseEvent Click()
        End Sub

    End Class

    Public Class VB6CheckBox
        Inherits CheckBox

        ''' <summary>The value changed (by the user or by setting Value).</summary>
        Public Shadows Event Click()

        ''' <summary>0 unchecked, 1 checked (True / -1 also check), 2 grayed.</summary>
        Public Property Value As Short
            Get
                Return CShort(CheckState)
            End Get
            Set(value As Short)
                Select Case value
                    Case 0 : CheckState = CheckState.Unchecked
                    Case 2 : CheckState = CheckState.Indeterminate
                    Case Else : CheckState = CheckState.Checked
                End Select
            End Set
        End Property

        Protected Overrides Sub OnCheckStateChanged(e As EventArgs)
            MyBase.OnCheckStateChanged(e)
            If Not Building(Me) Then RaiseEvent Click()
        End Sub

    End Class

    Public Class VB6Frame
        Inherits GroupBox

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property HelpContextID As Integer

        Public Sub ZOrder(Optional position As Short = 0)
            If position = 0 Then BringToFront() Else SendToBack()
        End Sub

        ' Position and size in twips.
        Public Shadows Property Left As Single
            Get
                Return MyBase.Left * VB6Form.TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Left = CInt(value / VB6Form.TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Top As Single
            Get
                Return MyBase.Top * VB6Form.TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Top = CInt(value / VB6Form.TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width * VB6Form.TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Width = CInt(value / VB6Form.TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return MyBase.Height * VB6Form.TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Height = CInt(value / VB6Form.TwipsPerPixel)
            End Set
        End Property

    End Class

    Public Class VB6PictureBox
        Inherits PictureBox

        Private mBorderStyle As VB6BorderStyleConstants = VB6BorderStyleConstants.vbBSNone

        Public Shadows Property BorderStyle As VB6BorderStyleConstants
            Get
                Return mBorderStyle
            End Get
            Set(value As VB6BorderStyleConstants)
                mBorderStyle = value
                MyBase.BorderStyle = If(value = VB6BorderStyleConstants.vbBSNone, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
            End Set
        End Property

        ''' <summary>The colour shapes drawn on the picture are filled with.</summary>
        Public Property FillColor As Color

    End Class

    Public Class VB6ComboBox
        Inherits ComboBox

        Private ReadOnly mItemData As New List(Of Integer)
        Private mNewIndex As Integer = -1

        ''' <summary>An item was chosen (by the user or by setting ListIndex).</summary>
        Public Shadows Event Click()

        Public Sub SetFocus()
            Focus()
        End Sub

        ''' <summary>0 drop-down combo, 1 simple combo, 2 drop-down list.</summary>
        Public Property Style As VBRUN.ComboBoxConstants
            Get
                Select Case DropDownStyle
                    Case ComboBoxStyle.DropDownList : Return VBRUN.ComboBoxConstants.vbComboDropdownList
                    Case ComboBoxStyle.Simple : Return CType(1, VBRUN.ComboBoxConstants)
                    Case Else : Return VBRUN.ComboBoxConstants.vbComboDropdown
                End Select
            End Get
            Set(value As VBRUN.ComboBoxConstants)
                Select Case CInt(value)
                    Case 2 : DropDownStyle = ComboBoxStyle.DropDownList
                    Case 1 : DropDownStyle = ComboBoxStyle.Simple
                    Case Else : DropDownStyle = ComboBoxStyle.DropDown
                End Select
            End Set
        End Property

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(index As Integer) As String
            Get
                If index < 0 OrElse index >= Items.Count Then Return ""
                Return GetItemText(Items(index))
            End Get
        End Property

        ''' <summary>The number kept with each item.</summary>
        Public Property ItemData(index As Integer) As Integer
            Get
                TrimItemData()
                If index < 0 OrElse index >= Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Return If(index < mItemData.Count, mItemData(index), 0)
            End Get
            Set(value As Integer)
                TrimItemData()
                If index < 0 OrElse index >= Items.Count Then Throw New ArgumentOutOfRangeException(NameOf(index))
                Do While mItemData.Count <= index
                    mItemData.Add(0)
                Loop
                mItemData(index) = value
            End Set
        End Property

        ''' <summary>Items removed through Items (not Clear) take their numbers along from the end.</summary>
        Private Sub TrimItemData()
            If mItemData.Count > Items.Count Then mItemData.RemoveRange(Items.Count, mItemData.Count - Items.Count)
        End Sub

        ''' <summary>The index of the item added last.</summary>
        Public ReadOnly Property NewIndex As Integer
            Get
                Return mNewIndex
            End Get
        End Property

        ''' <summary>Adds an item at the end, or at index when given (not -1).</summary>
        Public Sub AddItem(item As String, Optional index As Integer = -1)
            TrimItemData()
            ' An index past ListCount appends here. VB6 AddItem raises a run-time error for such
            ' an index.
            If index < 0 OrElse index >= Items.Count Then
                mNewIndex = Items.Add(item)
            Else
                Items.Insert(index, item)
                mNewIndex = index
            End If
            Do While mItemData.Count < mNewIndex
                mItemData.Add(0)
            Loop
            mItemData.Insert(mNewIndex, 0)
        End Sub

        Public Sub Clear()
            Items.Clear()
            mItemData.Clear()
            mNewIndex = -1
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 AndAlso Not Building(Me) Then RaiseEvent Click()
        End Sub

    End Class

    Public Class VB6ListBox
        Inherits ListBox

        ''' <summary>An item was chosen (by the user or by setting ListIndex).</summary>
        Public Shadows Event Click()

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                SelectedIndex = value
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(index As Integer) As String
            Get
                If index < 0 OrElse index >= Items.Count Then Return ""
                Return GetItemText(Items(index))
            End Get
        End Property

        ''' <summary>Adds an item at the end, or at index when given (not -1).</summary>
        Public Sub AddItem(item As String, Optional index As Integer = -1)
            ' An index past ListCount appends here. VB6 AddItem raises a run-time error for such
            ' an index.
            If index < 0 OrElse index >= Items.Count Then
                Items.Add(item)
            Else
                Items.Insert(index, item)
            End If
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            MyBase.OnSelectedIndexChanged(e)
            If SelectedIndex >= 0 AndAlso Not Building(Me) Then RaiseEvent Click()
        End Sub

    End Class

    ''' <summary>A VB6 ListBox with check boxes: Selected(i) is the item's check, SelCount the number checked.</summary>
    Public Class VB6CheckedListBox
        Inherits CheckedListBox

        Private mByCode As Boolean

        ''' <summary>An item's check changed, or an item was chosen by setting ListIndex.</summary>
        Public Shadows Event Click()

        ''' <summary>The designers' record of the item data (the list starts empty).</summary>
        Public Property ItemDataValues As String

        Public Property ListIndex As Integer
            Get
                Return SelectedIndex
            End Get
            Set(value As Integer)
                If value = SelectedIndex Then Return
                SelectedIndex = value
                If value >= 0 AndAlso Not Building(Me) Then RaiseEvent Click()
            End Set
        End Property

        Public ReadOnly Property ListCount As Integer
            Get
                Return Items.Count
            End Get
        End Property

        Public ReadOnly Property List(index As Integer) As String
            Get
                If index < 0 OrElse index >= Items.Count Then Return ""
                Return GetItemText(Items(index))
            End Get
        End Property

        Public Property Selected(index As Integer) As Boolean
            Get
                Return GetItemChecked(index)
            End Get
            Set(value As Boolean)
                If GetItemChecked(index) = value Then Return
                mByCode = True
                Try
                    SetItemChecked(index, value)
                Finally
                    mByCode = False
                End Try
                If Not Building(Me) Then RaiseEvent Click()
            End Set
        End Property

        Public ReadOnly Property SelCount As Integer
            Get
                Return CheckedIndices.Count
            End Get
        End Property

        ''' <summary>Adds an item at the end, or at index when given (not -1).</summary>
        Public Sub AddItem(item As String, Optional index As Integer = -1)
            ' An index past ListCount appends here. VB6 AddItem raises a run-time error for such
            ' an index.
            If index < 0 OrElse index >= Items.Count Then
                Items.Add(item)
            Else
                Items.Insert(index, item)
            End If
        End Sub

        Public Sub Clear()
            Items.Clear()
        End Sub

        Protected Overrides Sub OnItemCheck(e As ItemCheckEventArgs)
            MyBase.OnItemCheck(e)
            ' ItemCheck comes before the check changes: a user's click is reported once it has taken effect.
            If Not mByCode AndAlso IsHandleCreated AndAlso Not Building(Me) Then
                BeginInvoke(New MethodInvoker(Sub() RaiseEvent Click()))
            End If
        End Sub

    End Class

    Public Class VB6ProgressBar
        Inherits ProgressBar

        Private mAlign As VBRUN.AlignConstants = VBRUN.AlignConstants.vbAlignNone

        ''' <summary>vbAlignTop docks the bar at the top of its container.</summary>
        Public Property Align As VBRUN.AlignConstants
            Get
                Return mAlign
            End Get
            Set(value As VBRUN.AlignConstants)
                mAlign = value
                Select Case CInt(value)
                    Case 1 : Dock = DockStyle.Top
                    Case 2 : Dock = DockStyle.Bottom
                    Case 3 : Dock = DockStyle.Left
                    Case 4 : Dock = DockStyle.Right
                    Case Else : Dock = DockStyle.None
                End Select
            End Set
        End Property

    End Class

End Namespace
