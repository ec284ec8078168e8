' Stand-in for the maker's toolbar control CRToolBar80.CRTBAR: a strip of fixed buttons (INCLUI, EDITA, EXCLUI, SALVA, CANCELA, IMPRIME, SAI) driven by status strings.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace CRToolBar80

    ''' <summary>
    ''' Button identifiers. The value is the button's number: the position in the bar string plus 2
    ''' (INCLUI 3 ... CANCELA 7, the unused position 6 is 8, IMPRIME 9); SAI is 1.
    ''' The many spellings are the ones the screens use; the ones whose name does not say the
    ''' button follow what the calling code needs (see the comments).
    ''' </summary>
    Public Enum crEnumTBBotoes
        crTBSai = 1
        crTBInclui = 3
        crToolNovo = 3              ' clicked on an empty grid row to start a new entry
        CRTBEdita = 4
        crToolAlterar = 4
        crBTNConsultar = 4          ' "consult" a listed row: the edit button
        crTBExclui = 5
        CRTBSalva = 6
        CRTBAR_GRAVA = 6
        crBTNSalvar = 6
        crToolIncluir = 6           ' enabled with crToolNovo when a value is typed: it must be the save button
        TBBOTAO_SAIR = 6            ' tested in QueryUnload after "save?" where the sibling screens use SALVA
        CRTBCancela = 7
        crCancela = 7
        TBBOTAO_CANCELA = 7
        crBTNDesfazer = 7
        CRTBAR_EXC = 7              ' used where the sibling screen clicks button 7 (cancel)
        crPrimeiro = 7              ' clicked after save/delete "p/ recarga": resets like cancel
        CR_Salva = 7                ' clicked at the end of the save branch itself: resets like cancel
        crTBPosicao6 = 8
        crTBImprime = 9
        cr3Imprimir = 9
    End Enum

    ''' <summary>Button states: 0 hidden, 1 enabled, 2 shown disabled (the digits of the bar string).</summary>
    Public Enum crEnumTBBotaoStatus
        crOculto = 0
        CRTBHabilitado = 1
        crHabilitado = 1
        Ativar = 1
        crAtivado = 1
        crBotaoNormal = 1
        crDesbloqueado = 1
        crDesativado = 2
    End Enum

    ''' <summary>Bare spellings used without qualification (the project imports CRToolBar80).</summary>
    Public Module CRToolBarConstantes
        Public Const CRTB_SAI As crEnumTBBotoes = crEnumTBBotoes.crTBSai
        Public Const CRTB_INCLUI As crEnumTBBotoes = crEnumTBBotoes.crTBInclui
        Public Const CRTB_ALTERA As crEnumTBBotoes = crEnumTBBotoes.CRTBEdita
        Public Const CRTB_EXCLUI As crEnumTBBotoes = crEnumTBBotoes.crTBExclui
        Public Const CRTB_SALVA As crEnumTBBotoes = crEnumTBBotoes.CRTBSalva
        Public Const CRTB_CANCELA As crEnumTBBotoes = crEnumTBBotoes.CRTBCancela
        Public Const tbSalva As crEnumTBBotoes = crEnumTBBotoes.CRTBSalva
        ' Enabled together with tbSalva on every text edit of an entry: the undo (cancel) button.
        Public Const tbExclui As crEnumTBBotoes = crEnumTBBotoes.CRTBCancela
        Public Const crCancela As crEnumTBBotoes = crEnumTBBotoes.CRTBCancela
        Public Const crPrimeiro As crEnumTBBotoes = crEnumTBBotoes.CRTBCancela
        Public Const CRTB_ENAB As crEnumTBBotaoStatus = crEnumTBBotaoStatus.CRTBHabilitado
        Public Const CRTB_PADRAO As crEnumTBBotaoStatus = crEnumTBBotaoStatus.CRTBHabilitado
        Public Const CRTB_DESAB As crEnumTBBotaoStatus = crEnumTBBotaoStatus.crDesativado
        Public Const tbHabilitado As crEnumTBBotaoStatus = crEnumTBBotaoStatus.CRTBHabilitado
    End Module

    ''' <summary>The toolbar. Clicado is raised with the button (Key = "INCLUI", "SALVA", ...) when an enabled button is clicked.</summary>
    Public Class CRTBAR
        Inherits UserControl
        Implements ISupportInitialize

        Public Event Clicado(ByVal Button As VBLibrary.VB6Button)

        Private Shared ReadOnly Chaves() As String = {"INCLUI", "EDITA", "EXCLUI", "SALVA", "CANCELA", "", "IMPRIME"}
        Private Shared ReadOnly Titulos() As String = {"Incluir", "Editar", "Excluir", "Salvar", "Cancelar", "", "Imprimir"}
        Private Shared ReadOnly Cores() As Color = {Color.SeaGreen, Color.SteelBlue, Color.Firebrick, Color.DarkBlue, Color.DarkOrange, Color.Gray, Color.DimGray}

        Private ReadOnly mFaixa As New ToolStrip
        ' Index 1..7 = positions of the bar string; index 0 = SAI.
        Private ReadOnly mItens(7) As ToolStripButton
        Private ReadOnly mBotoes(7) As VBLibrary.VB6Button
        Private ReadOnly mStatus(7) As crEnumTBBotaoStatus
        Private mAlign As VBLibrary.VBRUN.AlignConstants
        Private mMostraTitulo As Boolean = True

        Public Sub New()
            mFaixa.GripStyle = ToolStripGripStyle.Hidden
            mFaixa.Dock = DockStyle.Fill
            mFaixa.ImageScalingSize = New Size(16, 16)
            mFaixa.Padding = New Padding(0)
            mFaixa.CanOverflow = False
            For i As Integer = 0 To 7
                Dim chave As String = If(i = 0, "SAI", Chaves(i - 1))
                Dim titulo As String = If(i = 0, "Sair", Titulos(i - 1))
                Dim item As New ToolStripButton(titulo)
                item.Tag = i
                item.Name = "btn" & If(chave = "", "6", chave)
                item.ToolTipText = titulo
                item.Image = Icone(If(i = 0, "<", Strings.Left(titulo, 1)), If(i = 0, Color.Black, Cores(i - 1)))
                item.TextImageRelation = TextImageRelation.ImageAboveText
                item.Padding = New Padding(0)
                AddHandler item.Click, AddressOf Item_Click
                mItens(i) = item
                mBotoes(i) = New VBLibrary.VB6Button(chave)
                mStatus(i) = If(i = 0, crEnumTBBotaoStatus.CRTBHabilitado, crEnumTBBotaoStatus.crOculto)
            Next
            For i As Integer = 1 To 7
                mFaixa.Items.Add(mItens(i))
            Next
            mFaixa.Items.Add(New ToolStripSeparator)
            mFaixa.Items.Add(mItens(0))
            Controls.Add(mFaixa)
            Aplica()
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            mFaixa.Font = Font
        End Sub

        Private Shared Function Icone(letra As String, cor As Color) As Bitmap
            Dim bmp As New Bitmap(16, 16)
            Using g As Graphics = Graphics.FromImage(bmp), f As New Font("Arial", 8, FontStyle.Bold), b As New SolidBrush(cor)
                g.Clear(Color.Transparent)
                g.FillEllipse(b, 0, 0, 15, 15)
                Dim sz As SizeF = g.MeasureString(letra, f)
                g.DrawString(letra, f, Brushes.White, (16 - sz.Width) / 2, (16 - sz.Height) / 2)
            End Using
            Return bmp
        End Function

        ''' <summary>VB6 alignment: vbAlignTop docks the bar at the top of its container.</summary>
        Public Property Align As VBLibrary.VBRUN.AlignConstants
            Get
                Return mAlign
            End Get
            Set(value As VBLibrary.VBRUN.AlignConstants)
                mAlign = value
                If value = VBLibrary.VBRUN.AlignConstants.vbAlignTop Then Dock = DockStyle.Top
            End Set
        End Property

        Public Property AutoRedraw As Boolean

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Number of the button (SAI 0, positions 1..7) for an identifier.</summary>
        Private Shared Function Indice(botao As crEnumTBBotoes) As Integer
            Dim n As Integer = CInt(botao)
            If n <= 1 Then Return 0
            If n >= 3 AndAlso n <= 9 Then Return n - 2
            Return -1
        End Function

        ''' <summary>Sets the whole bar: one digit per position (1 INCLUI, 2 EDITA, 3 EXCLUI, 4 SALVA, 5 CANCELA, 6 unused, 7 IMPRIME).</summary>
        Public Sub CR_SetBarra(ByVal Barra As String)
            Dim s As String = Trim("" & Barra)
            ' Six digits leave out the always-empty position 6: the last one is IMPRIME.
            If Len(s) = 6 Then s = Strings.Left(s, 5) & "0" & Mid(s, 6, 1)
            s = Strings.Left(s & "0000000", 7)
            For i As Integer = 1 To 7
                Select Case Mid(s, i, 1)
                    Case "1" : mStatus(i) = crEnumTBBotaoStatus.CRTBHabilitado
                    Case "2" : mStatus(i) = crEnumTBBotaoStatus.crDesativado
                    Case Else : mStatus(i) = crEnumTBBotaoStatus.crOculto
                End Select
            Next
            Aplica()
        End Sub

        Public Sub CR_SetBotao(ByVal Botao As crEnumTBBotoes, ByVal Status As crEnumTBBotaoStatus)
            Dim i As Integer = Indice(Botao)
            If i < 0 Then Exit Sub
            mStatus(i) = Status
            Aplica()
        End Sub

        Public Function CR_BotaoAtivo(ByVal Botao As crEnumTBBotoes) As Boolean
            Dim i As Integer = Indice(Botao)
            Return i >= 0 AndAlso mStatus(i) = crEnumTBBotaoStatus.CRTBHabilitado
        End Function

        ''' <summary>Clicks a button from code: raises Clicado at once, for an enabled or a hidden button (the screens click buttons their bars hide); a disabled one does nothing.</summary>
        Public Sub CR_ClicaBotao(ByVal Botao As crEnumTBBotoes)
            Dim i As Integer = Indice(Botao)
            If i < 0 Then Exit Sub
            If mStatus(i) = crEnumTBBotaoStatus.crDesativado Then Exit Sub
            RaiseEvent Clicado(mBotoes(i))
        End Sub

        ''' <summary>Shows or hides the captions under the buttons.</summary>
        Public Sub CR_MostraTitulo(ByVal Mostra As Boolean)
            mMostraTitulo = Mostra
            Aplica()
        End Sub

        Private Sub Aplica()
            For i As Integer = 0 To 7
                Dim item As ToolStripButton = mItens(i)
                item.Visible = (i <> 6) AndAlso mStatus(i) <> crEnumTBBotaoStatus.crOculto
                item.Enabled = mStatus(i) = crEnumTBBotaoStatus.CRTBHabilitado
                item.DisplayStyle = If(mMostraTitulo, ToolStripItemDisplayStyle.ImageAndText, ToolStripItemDisplayStyle.Image)
                mBotoes(i).Enabled = item.Enabled
            Next
        End Sub

        Private Sub Item_Click(sender As Object, e As EventArgs)
            Dim i As Integer = CInt(CType(sender, ToolStripButton).Tag)
            If mStatus(i) <> crEnumTBBotaoStatus.CRTBHabilitado Then Exit Sub
            RaiseEvent Clicado(mBotoes(i))
        End Sub

    End Class

End Namespace
