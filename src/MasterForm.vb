''' <summary>
''' Provides custom window chrome: the title label and the top panel drag the form, a double-click
''' or a drop near the screen top maximizes it, and buttons close, minimize or toggle maximize. The
''' btnMax caption serves as the size state: "1" means normal and "2" means maximized. The fields
''' mTop, mLeft, mWidth and mHeight hold the bounds saved on maximize for the restore. The drag
''' handlers share x and y, the cursor offset captured on mouse down, so each move keeps the grab
''' point under the pointer. SetFormID may run InitializeComponent itself, and the toolbar closes
''' the form on its "SAI" key.
''' </summary>
Public Class MasterForm

    Dim formID As String = String.Empty

    Public Sub SetFormID(ByVal id As String)

        Me.formID = id
        ' InitializeComponent runs only while the title label is still Nothing, so calling this on
        ' an already built form does not create the controls a second time.
        If Me.MasterlblTitulo Is Nothing Then
            Me.InitializeComponent()
        End If

    End Sub
    Public Sub MasterFormText(ByVal caption As String)
        Me.MasterlblTitulo.Text = caption
    End Sub
#Region "Ação"
    Dim mTop As Integer
    Dim mLeft As Integer
    Dim mWidth As Integer
    Dim mHeight As Integer

    '=================== Form Loading
    Private Sub MasterForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These captions are the state flags read by btnMax_Click and the drag handlers; the form
        ' starts in state "1", normal size.
        btnMin.Text = "0"
        btnMax.Text = "1"
    End Sub
    '=================== Botões 
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub btnMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMax.Click
        ' From normal size, the current bounds are saved and the form covers the primary working
        ' area with a 3-pixel overhang at top and left, e.g. area 0,0 1920x1040 gives Top -3, Left
        ' -3, Width 1923, Height 1043.
        If btnMax.Text = "1" Then
            mTop = Me.Top
            mLeft = Me.Left
            mWidth = Me.Width
            mHeight = Me.Height

            Me.Top = Screen.PrimaryScreen.WorkingArea.Top - 3
            Me.Left = Screen.PrimaryScreen.WorkingArea.Left - 3
            Me.Width = Screen.PrimaryScreen.WorkingArea.Width + 3
            Me.Height = Screen.PrimaryScreen.WorkingArea.Height + 3

            btnMax.Text = "2"
        Else
            ' Restores the bounds saved by the last maximize.
            Me.Top = mTop
            Me.Left = mLeft
            Me.Width = mWidth
            Me.Height = mHeight
            btnMax.Text = "1"
        End If

    End Sub
    '=================== Movimentação na painel superior
    Dim x As Integer
    Dim y As Integer
    Dim NewPoint As New Point

    Private Sub pnlControles_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlControles.MouseDown
        ' Offset of the cursor from the form's corner in screen coordinates; MouseMove subtracts
        ' it so the form moves exactly as far as the pointer.
        x = MousePosition.X - Me.Location.X
        y = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub pnlControles_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlControles.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then

            ' Dragging while maximized first restores the saved bounds and sets state "1" instead
            ' of moving; later move events then drag normally using the mouse-down offset.
            If btnMax.Text = "2" Then
                Me.Top = mTop
                Me.Left = mLeft
                Me.Width = mWidth
                Me.Height = mHeight
                btnMax.Text = "1"
            Else
                NewPoint = MousePosition
                NewPoint.X -= x
                NewPoint.Y -= y
                Me.Location = NewPoint
                ' DoEvents lets the form repaint between successive move events.
                Application.DoEvents()
            End If

        End If
    End Sub
    Private Sub btnMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMin.Click
        Me.WindowState = FormWindowState.Minimized
    End Sub
    Private Sub pnlControles_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlControles.DoubleClick
        ' A double-click toggles maximize only while the maximize button is visible.
        If btnMax.Visible Then
            btnMax_Click(sender, e)
        End If

    End Sub
    '=================== Movimentação na barra de título
    Private Sub MasterlblTitulo_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MasterlblTitulo.MouseDown
        x = MousePosition.X - Me.Location.X
        y = MousePosition.Y - Me.Location.Y
    End Sub
    Private Sub MasterlblTitulo_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MasterlblTitulo.MouseMove
        If e.Button = Windows.Forms.MouseButtons.Left Then

            If btnMax.Text = "2" Then
                Me.Top = mTop
                Me.Left = mLeft
                Me.Width = mWidth
                Me.Height = mHeight
                btnMax.Text = "1"
            Else
                NewPoint = MousePosition
                NewPoint.X -= x
                NewPoint.Y -= y
                Me.Location = NewPoint
                Application.DoEvents()
            End If

        End If
    End Sub
    Private Sub MasterlblTitulo_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MasterlblTitulo.MouseUp
        ' Releasing with the form's top above -3, past the maximized overhang, maximizes it when
        ' the button is visible.
        If Me.Location.Y < -3 And btnMax.Visible Then
            btnMax_Click(sender, e)
        End If
    End Sub
    Private Sub pnlControles_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlControles.MouseUp
        If Me.Location.Y < -3 And btnMax.Visible Then
            btnMax_Click(sender, e)
        End If
    End Sub
    Private Sub MasterlblTitulo_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles MasterlblTitulo.DoubleClick
        If btnMax.Visible Then
            btnMax_Click(sender, e)
        End If
    End Sub
    '=================== Movimentação na barra de Ferramentas e alternância de visibilidade   
    Private Sub btnSupressMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSupressMenu.Click

        ' 59 is the collapsed height; MasterTabControl_Click switches 59 to 105 and any other
        ' height to 59.
        pnlControles.Height = 59

    End Sub
    Private Sub MasterTabControl_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MasterTabControl.Click
        If pnlControles.Height = 59 Then
            pnlControles.Height = 105
        Else
            pnlControles.Height = 59
        End If
    End Sub
    '=================== Barra de Ferramentas 
    Private Sub CRTBAR1_Clicado(ByVal Button As VBLibrary.VB6Button) Handles CRTBAR1.Clicado
        ' Any error in this handler jumps to L1, which resumes at L0 and exits the sub without
        ' reporting it.
        On Error GoTo L1

        Select Case Button.Key

            ' Only the "SAI" key has an action; other keys do nothing.
            Case "SAI"
                Me.Close()
        End Select

L0:
        Exit Sub
L1:
        Resume L0

    End Sub
#End Region

End Class
