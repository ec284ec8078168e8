' Stand-in for the VB6 migration run-time library: VB6 forms (VB6Form, VB6MdiForm) on WinForms, with the VB6
' events, Load/Show/Unload order, twips positions, and the App/Forms globals (VisualBasic6_Support).

Imports System.Diagnostics
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms

Namespace VBLibrary

    Public Class VB6Form
        Inherits Form

        Friend Const TwipsPerPixel As Single = 15

        ''' <summary>Raised once, at Load6 or at the first Show.</summary>
        Public Shadows Event Load()
        ''' <summary>Raised before Unload; a non-zero Cancel keeps the form. UnloadMode: 0 user close, 1 code, 4 MDI form closing.</summary>
        Public Event QueryUnload(ByRef Cancel As Short, ByRef UnloadMode As Short)
        ''' <summary>Raised at Unload6 or at a user close; a non-zero Cancel keeps the form.</summary>
        Public Event Unload(ByRef Cancel As Short)
        Public Shadows Event Activate()
        Public Shadows Event Resize()

        ' Forms being built (ObjectIsInitializing True) on this thread: controls not yet on a form raise no VB6 events meanwhile.
        <ThreadStatic> Friend Shared InitializingCount As Integer
        ' The loaded forms (VB6 Forms collection), in load order.
        Friend Shared ReadOnly LoadedForms As New List(Of VB6Form)

        Private mInitializing As Boolean
        Private mJoined As Boolean
        Private mLoaded As Boolean
        Private mRaisingLoad As Boolean
        Private mRunPending As Boolean
        Private mUnloading As Boolean
        Private mUnloaded As Boolean
        Private mMousePointer As VBRUN.MousePointerConstants
        Private mBorderStyle As VBRUN.FormBorderStyleConstants = VBRUN.FormBorderStyleConstants.vbSizable
        Private mToolTip As ToolTip

        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>Overridden by each form: builds the controls (InitializeComponent) and the control arrays.</summary>
        Protected Overridable Sub InitializeComponents()
        End Sub

        ''' <summary>True while the form builds its controls; set back to False, it joins the control-array handlers.</summary>
        Public Property ObjectIsInitializing As Boolean
            Get
                Return mInitializing
            End Get
            Set(value As Boolean)
                If value = mInitializing Then Return
                mInitializing = value
                If value Then
                    InitializingCount += 1
                Else
                    InitializingCount = Math.Max(0, InitializingCount - 1)
                    JoinArrays()
                End If
            End Set
        End Property

        Public Property MousePointer As VBRUN.MousePointerConstants
            Get
                Return mMousePointer
            End Get
            Set(value As VBRUN.MousePointerConstants)
                mMousePointer = value
                If value = VBRUN.MousePointerConstants.vbHourglass Then
                    Cursor = Cursors.WaitCursor
                Else
                    Cursor = Cursors.Default
                End If
            End Set
        End Property

        Public Property Caption As String
            Get
                Return Text
            End Get
            Set(value As String)
                Text = value
            End Set
        End Property

        Public Property HelpContextID As Integer

        Public Property MDIChild As Boolean

        Public Property MaxButton As Boolean
            Get
                Return MaximizeBox
            End Get
            Set(value As Boolean)
                MaximizeBox = value
            End Set
        End Property

        Public Property MinButton As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(value As Boolean)
                MinimizeBox = value
            End Set
        End Property

        Public Property BorderStyle As VBRUN.FormBorderStyleConstants
            Get
                Return mBorderStyle
            End Get
            Set(value As VBRUN.FormBorderStyleConstants)
                mBorderStyle = value
                Select Case CInt(value)
                    Case 0 : FormBorderStyle = FormBorderStyle.None
                    Case 1 : FormBorderStyle = FormBorderStyle.FixedSingle
                    Case 3 : FormBorderStyle = FormBorderStyle.FixedDialog
                    Case 4 : FormBorderStyle = FormBorderStyle.FixedToolWindow
                    Case 5 : FormBorderStyle = FormBorderStyle.SizableToolWindow
                    Case Else : FormBorderStyle = FormBorderStyle.Sizable
                End Select
            End Set
        End Property

        ''' <summary>VB6 forms never size themselves to their contents: the designers' AutoSize is not applied.</summary>
        Public Overrides Property AutoSize As Boolean
            Get
                Return False
            End Get
            Set(value As Boolean)
            End Set
        End Property

        ''' <summary>The tool tip the designers attach tips to.</summary>
        Public ReadOnly Property ToolTip1 As ToolTip
            Get
                If mToolTip Is Nothing Then mToolTip = New ToolTip()
                Return mToolTip
            End Get
        End Property

        ' Position and size in twips.
        Public Shadows Property Left As Single
            Get
                Return MyBase.Left * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Left = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Top As Single
            Get
                Return MyBase.Top * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Top = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Width As Single
            Get
                Return MyBase.Width * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Width = CInt(value / TwipsPerPixel)
            End Set
        End Property

        Public Shadows Property Height As Single
            Get
                Return MyBase.Height * TwipsPerPixel
            End Get
            Set(value As Single)
                MyBase.Height = CInt(value / TwipsPerPixel)
            End Set
        End Property

        ''' <summary>Client area width in twips.</summary>
        Public ReadOnly Property ScaleWidth As Single
            Get
                Return ClientSize.Width * TwipsPerPixel
            End Get
        End Property

        ''' <summary>Client area height in twips.</summary>
        Public ReadOnly Property ScaleHeight As Single
            Get
                Return ClientSize.Height * TwipsPerPixel
            End Get
        End Property

        ''' <summary>0 brings the form to the front, 1 sends it to the back.</summary>
        Public Sub ZOrder(Optional position As Short = 0)
            If position = 0 Then BringToFront() Else SendToBack()
        End Sub

        ''' <summary>The control, control array or component of the form with that name (late bound), or Nothing.</summary>
        Public Function Controls6(name As String) As Object
            Dim flags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.DeclaredOnly Or BindingFlags.IgnoreCase
            Dim t As Type = Me.GetType()
            Do While t IsNot Nothing AndAlso t IsNot GetType(Form)
                Dim f = t.GetField(name, flags)
                If f IsNot Nothing Then Return f.GetValue(Me)
                Dim p = t.GetProperty(name, flags)
                If p IsNot Nothing AndAlso p.GetIndexParameters().Length = 0 AndAlso p.Name <> "Controls" Then Return p.GetValue(Me, Nothing)
                t = t.BaseType
            Loop
            Dim found = Controls.Find(name, True)
            If found.Length > 0 Then Return found(0)
            Return Nothing
        End Function

        ''' <summary>Shows the form modeless (VB6 Show without arguments).</summary>
        Public Shadows Sub Show()
            Show(0)
        End Sub

        ''' <summary>VB6 Show: Modal 1 waits until the form is closed or hidden, 0 shows it modeless (inside the MDI window when MDIChild).</summary>
        Public Shadows Sub Show(Modal As Short, Optional OwnerForm As Object = Nothing)
            If Not EnsureLoaded() Then Return
            If Modal <> 0 Then
                Dim owner = TryCast(OwnerForm, IWin32Window)
                If owner IsNot Nothing Then ShowDialog(owner) Else ShowDialog()
                If mUnloaded AndAlso Not IsDisposed Then Dispose()
                Return
            End If
            If MDIChild AndAlso MdiParent Is Nothing Then
                Dim mdi = VB6MdiForm.OpenMdiForm()
                If mdi IsNot Nothing AndAlso mdi IsNot Me Then MdiParent = mdi
            End If
            Dim wasVisible As Boolean = Visible
            MyBase.Show()
            If IsDisposed Then Return
            ' Showing a form that is already open brings it forward.
            If wasVisible Then
                If WindowState = FormWindowState.Minimized Then WindowState = FormWindowState.Normal
                MyBase.Activate()
            End If
            If TypeOf Me Is VB6MdiForm AndAlso Not Application.MessageLoop Then
                ' Sub Main ends after Load6 of the MDI form: the message loop runs while that form is open.
                If mRaisingLoad Then mRunPending = True Else RunLoop()
            End If
        End Sub

        ''' <summary>Load6: raises Load once (and joins the control-array handlers if not done yet); False when the form went away meanwhile.</summary>
        Friend Function EnsureLoaded() As Boolean
            If IsDisposed Then Return False
            JoinArrays()
            If mLoaded Then Return Not mUnloaded
            mLoaded = True
            LoadedForms.Add(Me)
            mRaisingLoad = True
            Try
                RaiseEvent Load()
            Finally
                mRaisingLoad = False
            End Try
            Return Not (IsDisposed OrElse mUnloaded)
        End Function

        Friend Sub LoadForm()
            If EnsureLoaded() AndAlso mRunPending AndAlso Not Application.MessageLoop Then RunLoop()
        End Sub

        Private Sub RunLoop()
            mRunPending = False
            Application.Run(Me)
        End Sub

        Private Sub JoinArrays()
            If mJoined Then Return
            mJoined = True
            VB6ControlArrayJoin.JoinHandlers(Me)
        End Sub

        Friend Function RaiseQueryUnload(mode As Short) As Boolean
            Dim cancel As Short = 0
            RaiseEvent QueryUnload(cancel, mode)
            Return cancel = 0
        End Function

        Friend Function RaiseUnload() As Boolean
            Dim cancel As Short = 0
            RaiseEvent Unload(cancel)
            If cancel <> 0 Then Return False
            MarkUnloaded()
            Return True
        End Function

        Private Sub MarkUnloaded()
            mUnloaded = True
            LoadedForms.Remove(Me)
        End Sub

        ''' <summary>Unload6: QueryUnload, Unload (for an MDI form also of its children), then close and dispose unless cancelled.</summary>
        Friend Sub UnloadForm()
            If IsDisposed OrElse mUnloading Then Return
            If Not mLoaded OrElse mUnloaded Then
                CloseAndDispose()
                Return
            End If
            mUnloading = True
            Try
                If Not RaiseQueryUnload(1) Then Return
                If Not UnloadChildren() Then Return
                If Not RaiseUnload() Then Return
                CloseAndDispose()
            Finally
                mUnloading = False
            End Try
        End Sub

        ''' <summary>For an MDI form: asks and unloads the child forms; False when one refuses.</summary>
        Friend Overridable Function UnloadChildren() As Boolean
            Return True
        End Function

        Friend Sub CloseAndDispose()
            Dim wasModal As Boolean = Modal
            mUnloading = True
            Try
                Close()
            Finally
                mUnloading = False
            End Try
            ' A modal form is disposed by Show(1) once its dialog loop has ended.
            If Not wasModal AndAlso Not IsDisposed Then Dispose()
        End Sub

        Friend ReadOnly Property IsLoadedForm As Boolean
            Get
                Return mLoaded AndAlso Not mUnloaded AndAlso Not IsDisposed
            End Get
        End Property

        Protected Overrides Sub OnLoad(e As EventArgs)
            EnsureLoaded()
            MyBase.OnLoad(e)
            RaiseEvent Resize()
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            If mLoaded AndAlso Not IsDisposed Then RaiseEvent Resize()
        End Sub

        Protected Overrides Sub OnActivated(e As EventArgs)
            MyBase.OnActivated(e)
            If mLoaded Then RaiseEvent Activate()
        End Sub

        ''' <summary>A close by the user (or by the MDI form closing): QueryUnload then Unload; a non-zero Cancel keeps the form open.</summary>
        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            If Not mUnloading AndAlso mLoaded AndAlso Not mUnloaded AndAlso Not e.Cancel Then
                If Not ClosingByUser(e.CloseReason) Then e.Cancel = True
            End If
            MyBase.OnFormClosing(e)
        End Sub

        Friend Overridable Function ClosingByUser(reason As CloseReason) As Boolean
            Dim mode As Short = If(reason = CloseReason.MdiFormClosing, 4S, 0S)
            If reason = CloseReason.MdiFormClosing AndAlso TypeOf MdiParent Is VB6MdiForm Then
                ' VB6 asks the MDI form first.
                If Not DirectCast(MdiParent, VB6MdiForm).QueryBeforeChildren() Then Return False
            End If
            Return RaiseQueryUnload(mode) AndAlso RaiseUnload()
        End Function

        Protected Overrides Sub OnFormClosed(e As FormClosedEventArgs)
            If mLoaded AndAlso Not mUnloaded Then MarkUnloaded()
            MyBase.OnFormClosed(e)
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then
                LoadedForms.Remove(Me)
                If mToolTip IsNot Nothing Then mToolTip.Dispose()
                mToolTip = Nothing
            End If
            MyBase.Dispose(disposing)
        End Sub

    End Class

    Public Class VB6MdiForm
        Inherits VB6Form

        Private mQueryAsked As Boolean
        Private mQueryAnswer As Boolean

        Public Sub New()
            MyBase.New()
            IsMdiContainer = True
        End Sub

        ''' <summary>The active MDI child form, Nothing when no child is open.</summary>
        Public Shadows ReadOnly Property ActiveForm As Form
            Get
                Dim child = ActiveMdiChild
                If child IsNot Nothing AndAlso (child.IsDisposed OrElse Not child.Visible) Then
                    child = MdiChildren.FirstOrDefault(Function(c) Not c.IsDisposed AndAlso c.Visible)
                End If
                Return child
            End Get
        End Property

        ''' <summary>The open MDI form child forms go into, or Nothing.</summary>
        Friend Shared Function OpenMdiForm() As VB6MdiForm
            For Each f In LoadedForms
                Dim mdi = TryCast(f, VB6MdiForm)
                If mdi IsNot Nothing AndAlso Not mdi.IsDisposed Then Return mdi
            Next
            Return Nothing
        End Function

        Friend Overrides Function UnloadChildren() As Boolean
            Dim children = MdiChildren.OfType(Of VB6Form)().Where(Function(c) c.IsLoadedForm).ToList()
            For Each c In children
                If Not c.RaiseQueryUnload(4) Then Return False
            Next
            For Each c In children
                If Not c.RaiseUnload() Then Return False
                c.CloseAndDispose()
            Next
            Return True
        End Function

        ''' <summary>At a user close the children hear of it first in WinForms: VB6 asks the MDI form before them.</summary>
        Friend Function QueryBeforeChildren() As Boolean
            If Not mQueryAsked Then
                mQueryAsked = True
                mQueryAnswer = RaiseQueryUnload(0)
                ' The answer holds for this close only.
                If IsHandleCreated Then BeginInvoke(New MethodInvoker(Sub() mQueryAsked = False))
            End If
            Return mQueryAnswer
        End Function

        Friend Overrides Function ClosingByUser(reason As CloseReason) As Boolean
            Dim ok As Boolean
            If mQueryAsked Then
                ok = mQueryAnswer AndAlso RaiseUnload()
            Else
                ok = RaiseQueryUnload(0) AndAlso RaiseUnload()
            End If
            mQueryAsked = False
            Return ok
        End Function

        Protected Overrides Sub OnFormClosing(e As FormClosingEventArgs)
            ' A child that refused the close: forget the MDI form's answer for the next try.
            If e.Cancel Then mQueryAsked = False
            MyBase.OnFormClosing(e)
        End Sub

    End Class

    ''' <summary>The VB6 App object.</summary>
    Public Class VB6App

        Private Function MainAssembly() As Assembly
            Return If(Assembly.GetEntryAssembly(), Assembly.GetExecutingAssembly())
        End Function

        Public ReadOnly Property Major As Integer
            Get
                Return MainAssembly().GetName().Version.Major
            End Get
        End Property

        Public ReadOnly Property Minor As Integer
            Get
                Return MainAssembly().GetName().Version.Minor
            End Get
        End Property

        ''' <summary>True when another copy of this program is running.</summary>
        Public ReadOnly Property PrevInstance As Boolean
            Get
                Dim current = Process.GetCurrentProcess()
                Dim exe As String = EXEName
                For Each p In Process.GetProcessesByName(current.ProcessName)
                    If p.Id = current.Id Then Continue For
                    ' Under Mono every program is "mono": tell them apart by the command line.
                    Dim cmdline As String = "/proc/" & p.Id & "/cmdline"
                    If File.Exists(cmdline) Then
                        Try
                            If File.ReadAllText(cmdline).IndexOf(exe, StringComparison.OrdinalIgnoreCase) < 0 Then Continue For
                        Catch ex As IOException
                            Continue For
                        End Try
                    End If
                    Return True
                Next
                Return False
            End Get
        End Property

        Public Property HelpFile As String = ""

        ''' <summary>The program's folder.</summary>
        Public ReadOnly Property Path As String
            Get
                Return System.IO.Path.GetDirectoryName(MainAssembly().Location)
            End Get
        End Property

        ''' <summary>The program's file name without extension.</summary>
        Public ReadOnly Property EXEName As String
            Get
                Return System.IO.Path.GetFileNameWithoutExtension(MainAssembly().Location)
            End Get
        End Property

        Public Property Title As String
            Get
                If mTitle Is Nothing Then mTitle = EXEName
                Return mTitle
            End Get
            Set(value As String)
                mTitle = value
            End Set
        End Property
        Private mTitle As String

    End Class

    Public Module VisualBasic6_Support

        Private ReadOnly mApp As New VB6App()

        ''' <summary>First call of Sub Main: the program assumes the Brazilian Portuguese culture (dates dd/mm/yyyy, decimal comma).</summary>
        Public Sub EnsureVB6LibraryInitialization()
            Dim ptBR As CultureInfo = CultureInfo.GetCultureInfo("pt-BR")
            System.Threading.Thread.CurrentThread.CurrentCulture = ptBR
            System.Threading.Thread.CurrentThread.CurrentUICulture = ptBR
            CultureInfo.DefaultThreadCurrentCulture = ptBR
            CultureInfo.DefaultThreadCurrentUICulture = ptBR
        End Sub

        Public ReadOnly Property App6 As VB6App
            Get
                Return mApp
            End Get
        End Property

        ''' <summary>The loaded forms (the MDI form included).</summary>
        Public ReadOnly Property Forms6 As List(Of VB6Form)
            Get
                Return VB6Form.LoadedForms.Where(Function(f) Not f.IsDisposed).ToList()
            End Get
        End Property

    End Module

End Namespace
