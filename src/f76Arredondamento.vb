Option Strict Off
Option Explicit On

''' <summary>
''' Rounding options of the turnover screen (f77Rotatividade, cmdArredondamento): sets the mode
''' I_ModoArredonda (0..6, as in D_DES.C_fArredonda) and the interval I_IntervArredondam of mode 5.
''' </summary>
Friend Class f76Arredondamento
    Inherits VBLibrary.VB6Form

    Public WithEvents cbModo As VBLibrary.VB6ComboBox
    Public WithEvents txInterv As VBLibrary.VB6TextBox
    Public WithEvents cmdOK As VBLibrary.VB6CommandButton
    Public WithEvents cmdCancela As VBLibrary.VB6CommandButton
    Public lblModo As VBLibrary.VB6Label
    Public lblInterv As VBLibrary.VB6Label

    Public Sub New()
        MyBase.New()
        InitializeComponents()
    End Sub

    Protected Overrides Sub InitializeComponents()
        Me.ObjectIsInitializing = True
        lblModo = New VBLibrary.VB6Label With {.Text = "Arredondamento:", .Location = New System.Drawing.Point(8, 12), .Size = New System.Drawing.Size(100, 17)}
        cbModo = New VBLibrary.VB6ComboBox With {.Name = "cbModo", .DropDownStyle = ComboBoxStyle.DropDownList, .Location = New System.Drawing.Point(110, 8), .Size = New System.Drawing.Size(260, 21)}
        cbModo.Items.AddRange(New Object() {"0 - Trunca em 2 casas decimais", "1 - Trunca a parte decimal", "2 - Arredonda a partir de 0,5", "3 - Arredonda em 2 casas decimais", "4 - Arredonda qualquer fração para cima", "5 - Múltiplo do intervalo, para cima", "6 - 2 casas decimais, para cima"})
        lblInterv = New VBLibrary.VB6Label With {.Text = "Intervalo:", .Location = New System.Drawing.Point(8, 42), .Size = New System.Drawing.Size(100, 17)}
        txInterv = New VBLibrary.VB6TextBox With {.Name = "txInterv", .Location = New System.Drawing.Point(110, 38), .Size = New System.Drawing.Size(60, 20), .MaxLength = 4}
        cmdOK = New VBLibrary.VB6CommandButton With {.Name = "cmdOK", .Text = "&OK", .Location = New System.Drawing.Point(214, 72), .Size = New System.Drawing.Size(75, 25)}
        cmdCancela = New VBLibrary.VB6CommandButton With {.Name = "cmdCancela", .Text = "&Cancela", .Location = New System.Drawing.Point(295, 72), .Size = New System.Drawing.Size(75, 25)}
        Me.Controls.AddRange(New Control() {lblModo, cbModo, lblInterv, txInterv, cmdOK, cmdCancela})
        Me.Text = "Arredondamento"
        Me.ClientSize = New System.Drawing.Size(380, 106)
        Me.FormBorderStyle = FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.StartPosition = FormStartPosition.CenterScreen
        Me.ObjectIsInitializing = False
    End Sub

    Private Sub Form_Load() Handles MyBase.Load
        ' An out-of-range stored mode shows as mode 0. Setting SelectedIndex here raises
        ' SelectedIndexChanged, which sets whether the interval box is enabled.
        cbModo.SelectedIndex = If(I_ModoArredonda >= 0 And I_ModoArredonda <= 6, I_ModoArredonda, 0)
        txInterv.Text = CStr(I_IntervArredondam)
    End Sub

    Private Sub cbModo_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbModo.SelectedIndexChanged
        ' The interval box can be edited only for mode 5.
        txInterv.Enabled = (cbModo.SelectedIndex = 5)
    End Sub

    Private Sub cmdOK_Click() Handles cmdOK.Click
        I_ModoArredonda = cbModo.SelectedIndex
        ' Val reads only the leading digits, so "12a" gives 12 and empty text gives 0. MaxLength 4
        ' keeps the result within Short's range.
        I_IntervArredondam = Val(txInterv.Text)
        Unload6(Me)
    End Sub

    Private Sub cmdCancela_Click() Handles cmdCancela.Click
        ' Closes without writing either global, so the previous mode and interval stay in effect.
        Unload6(Me)
    End Sub
End Class
