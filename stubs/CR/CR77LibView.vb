' Stand-in for the maker's view library CR77LibView (the MDI window reference, company list, customization menu, form centring, screen recorder).
Option Strict Off
Option Explicit On

Imports System.Drawing
Imports System.Windows.Forms

Namespace CR77LibView

    Public Module CR77LibViewGeral

        ''' <summary>The module's MDI window (late bound).</summary>
        Public FMDI As Object
        ''' <summary>Monitor index of the MDI window.</summary>
        Public FMDINroTela As Short

        ''' <summary>Keeps the MDI window.</summary>
        Public Sub CR_s76SetMDI(frm As Object)
            FMDI = frm
        End Sub

        ''' <summary>
        ''' Companies the user may use as {code, name}: all of CR_EMPRESA for level 0, otherwise those
        ''' linked to the user in CR_USUARIO_EMPRESA.
        ''' </summary>
        Friend Function EmpresasDoUsuario() As List(Of String())
            Dim rs As ADODB.Recordset
            If CR77LibLogin.HSIS.UsrNivel = 0 Then
                rs = CR77Lib.CrBanco.Consulta("SELECT CodEmpresa, NomeEmpresa FROM CR_EMPRESA ORDER BY CodEmpresa")
            Else
                rs = CR77Lib.CrBanco.Consulta("SELECT e.CodEmpresa, e.NomeEmpresa FROM CR_EMPRESA e, CR_USUARIO_EMPRESA u WHERE u.CodEmpresa = e.CodEmpresa AND u.CodUsuario = ? ORDER BY e.CodEmpresa", UCase(CR77LibLogin.HSIS.UsrNome))
            End If
            Dim lista As New List(Of String())
            Do While Not rs.EOF
                lista.Add(New String() {"" & rs.Fields("CodEmpresa").Value, "" & rs.Fields("NomeEmpresa").Value})
                rs.MoveNext()
            Loop
            rs.Close()
            Return lista
        End Function

        ''' <summary>
        ''' Fills FMDI.cbEmpresa with "code - name" of the user's companies and shows the selection
        ''' panel. False (after a message) when the user has no company.
        ''' </summary>
        Public Function CR_f76CarregaEmpresasUsuario() As Boolean
            Dim lista As List(Of String()) = EmpresasDoUsuario()
            If lista.Count = 0 Then
                VBLibrary.VB6Dialogs.Ask("Nenhuma empresa liberada para o usuário " & CR77LibLogin.HSIS.UsrNome & ".", MsgBoxStyle.Critical, "Seleção de Empresa")
                Return False
            End If
            Dim combo As Object = FMDI.cbEmpresa
            combo.Items.Clear()
            For Each e As String() In lista
                combo.AddItem(e(0) & " - " & e(1))
            Next
            FMDI.picSelEmp.Visible = True
            Return True
        End Function

        ''' <summary>
        ''' Adds a menu item under FMDI.mnuCustom for each customization of the module
        ''' (CR_CUSTOMIZACAO); the item's Tag names the routine. The first reuses mnuCustomOpc(0).
        ''' Returns the count.
        ''' </summary>
        Public Function CR_f77CarregaCustomizacoes() As Short
            Dim rs As ADODB.Recordset = CR77Lib.CrBanco.Consulta("SELECT Titulo, Rotina FROM CR_CUSTOMIZACAO WHERE NroModulo = ? ORDER BY Ordem", CR77LibLogin.HSIS.NroModulo)
            Dim n As Short = 0
            Do While Not rs.EOF
                Dim titulo As String = "" & rs.Fields("Titulo").Value
                Dim rotina As String = "" & rs.Fields("Rotina").Value
                If n = 0 Then
                    Dim item0 As Object = FMDI.mnuCustomOpc(0)
                    item0.Text = titulo
                    item0.Tag = rotina
                Else
                    Dim item As New ToolStripMenuItem(titulo)
                    item.Tag = rotina
                    AddHandler item.Click, AddressOf ItemCustomizacao_Click
                    FMDI.mnuCustom.DropDownItems.Add(item)
                End If
                n += 1S
                rs.MoveNext()
            Loop
            rs.Close()
            Return n
        End Function

        Private Sub ItemCustomizacao_Click(sender As Object, e As EventArgs)
            CR77Lib.CR_s77ExecutaCustomizacao(CR77LibLogin.HSIS.NroModulo, CStr(CType(sender, ToolStripMenuItem).Tag))
        End Sub

        ''' <summary>Centres a form in the MDI window's client area (MDI children) or on the screen.</summary>
        Public Sub CR_s76CenterForm(frm As Object)
            Dim f As Form = TryCast(frm, Form)
            If f Is Nothing Then Exit Sub
            f.StartPosition = FormStartPosition.Manual
            If f.MdiParent IsNot Nothing Then
                Dim area As Size = f.MdiParent.ClientSize
                f.Location = New Point(Math.Max(0, (area.Width - f.Width) \ 2), Math.Max(0, (area.Height - f.Height) \ 2))
            Else
                Dim tela As Rectangle = Screen.FromControl(f).WorkingArea
                f.Location = New Point(tela.Left + Math.Max(0, (tela.Width - f.Width) \ 2), tela.Top + Math.Max(0, (tela.Height - f.Height) \ 2))
            End If
        End Sub

        ''' <summary>Background image of the MDI window per customer: the stand-in has none, so the window keeps its colour.</summary>
        Public Sub CR_s76SetaImgFundo(customId As String)
        End Sub

        ''' <summary>The screen recorder: not part of this installation; says so.</summary>
        Public Sub sAbreGravador()
            VBLibrary.VB6Dialogs.Ask("O gravador de tela não está disponível nesta instalação.", MsgBoxStyle.Information, "Gravador de Tela")
        End Sub

    End Module

End Namespace
