Imports VBLibrary

Module D_Main

    <STAThread>
    Public Sub Main()
        On Error Resume Next

        HSIS.NroModulo = 15
        VisualBasic6_Support.EnsureVB6LibraryInitialization()
        System.Windows.Forms.Application.EnableVisualStyles()
        HSIS.NroChaveModKey = 120100015
        HSIS.VERSAO = VisualBasic6_Support.App6.Major & "." & VisualBasic6_Support.App6.Minor

        If Not CR_f77BuscaConfiguracao() Then
            Exit Sub
        End If

        Dim arrCmd() As String
        ' Starting with a single element makes UBound 0 when the command line has no separator, so
        ' the login fields below are left untouched.
        ReDim arrCmd(0)

        gsCommand = Command()
        ' A backslash is checked first, so it wins as the separator when both characters appear.
        If InStr(gsCommand, "\") > 0 Then
            arrCmd = gsCommand.Split("\"c)
        ElseIf InStr(gsCommand, "/") > 0 Then
            arrCmd = gsCommand.Split("/"c)
        End If

        If Not IsNothing(arrCmd) AndAlso UBound(arrCmd) > 0 Then
            ' Padding to index 4 lets short command lines leave missing fields as Nothing. For
            ' example, "x\src" gives FonteDados "src", NroEstacao "0" and UsrNivel "0".
            If UBound(arrCmd) < 4 Then ReDim Preserve arrCmd(4)
            HConexLoginAtivo.FonteDados = If(arrCmd(1) Is Nothing, "", arrCmd(1))
            HConexLoginAtivo.NroEstacao = "0" & arrCmd(2)
            HConexLoginAtivo.UserID = If(arrCmd(3) Is Nothing, "", arrCmd(3))
            HConexLoginAtivo.UsrNivel = "0" & arrCmd(4)

        End If

        If Not CR_f77AbreConexao(0, False, 0, False, "", "") Then Exit Sub

        Dim bVerificaConexoes As Boolean = False
        Dim bVerSenhaUsuario As Boolean = False
        Dim sCodSistema = ""

        If Not CR_f77Login(bVerificaConexoes, bVerSenhaUsuario, sCodSistema) Then
            Exit Sub
        End If

        If Not CR_f77VerificaLicenca(0, 0) Then Exit Sub

        If Not CR_f77BootUp() Then
            Exit Sub
        End If


        ' This line runs only after every check above has succeeded.
        Load6(MDIDesenv)

    End Sub

End Module
