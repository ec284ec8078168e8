' Stand-in for the maker's shared library CR77Lib (session globals, start-up, licence check, privileges, messages, helpers, module objects). oSQL, oProgresso, oCalend and the report parts live in other stand-in files.
Option Strict Off
Option Explicit On

Imports System.Configuration
Imports System.IO
Imports System.Windows.Forms

Namespace CR77Lib

    ''' <summary>Database kinds (HSIS.BDClasse). The screens treat 2-4 alike (Cast).</summary>
    Public Enum DAO_BANCO_TIPO As Short
        ACESSO = 0
        ORACLE = 1
        SQLSERVER = 2
        ADABAS = 3
        MYSQL = 4
    End Enum

    ''' <summary>Retorno of the data objects: 0 read OK, 1 not found.</summary>
    Public Enum DAO_RETORNO As Short
        LEITURAOK = 0
        NAOEXISTE = 1
    End Enum

    ''' <summary>Session globals and loose routines of CR77Lib.</summary>
    Public Module CR77LibGeral

        ' ---- objects ----
        Public oErr As New CrMensagens
        Public oLib As New CrUtil
        Public oModObj As New CrModuloObj
        Public oSegMgr As New CrSegEmpresa
        Public oAudit As New CrAuditoria
        Public oFAD As New CrOpcoesModulo
        Public oRegistry As New CRRegMgr80.CRGerenciadorRegistro
        Public CR_oRegConexao As New CrRegConexao

        ' ---- company parameters (owner company of the shared tables; set by CR_f77IniciaEmpresa) ----
        Public P_EmpCargo As String = ""
        Public P_EmpLotac As String = ""
        Public P_EmpRubrica As String = ""
        Public P_EmpTpFolha As String = ""

        ' ---- inactivity / schedule lock ----
        Public I_ProcGeracaoAtivo As Integer
        ''' <summary>Minutes of inactivity before the module locks (0 = off).</summary>
        Public I_TempoMaxInatividade As Integer
        ''' <summary>1 = the user's allowed hours (CR_HORARIO_ACESSO) are enforced.</summary>
        Public I_RestricaoHorario As Integer
        Public I_ModBloqInatRestAcesso As Boolean
        Public I_TempoAnterior As Integer
        Public I_dArgRet As Object

        ''' <summary>Licence version text; stays empty because the licence check always refuses.</summary>
        Public gVersaoLicenca As String = ""

        ' ---- installation settings (App.config, read by CR_f77BuscaConfiguracao) ----
        Public gFonteDadosPadrao As String = ""
        Public gDiretorioRoot As String = ""
        Public gDiretorioRelatorios As String = ""
        Public gDiretorioAjuda As String = ""

        ' ---- message constants ----
        Public Const DSMERR_CODIGOSQL As Integer = 1019
        Public Const DSMERR_ERRO As Integer = 16
        Public Const DSMERR_CONEXAO_INICIALIZADA As Integer = 1002
        Public Const DSMERRFLAG_CONEXAO As Integer = 1
        Public Const DSMERR_OPERACAO As Integer = 2

        ' ---- privilege constants (other spellings of CRSegMgr80.crEnumPrivilegios) ----
        Public Const PRIV_INC As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivInclusao
        Public Const PRIV_EXC As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivExclusao
        Public Const L_INCLUSAO As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivInclusao
        Public Const L_EXCLUSAO As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivExclusao
        Public Const L_VISUALIZACAO As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivImpressao
        Public Const crPrvInclui As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivInclusao
        Public Const crPrvExclui As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivExclusao
        Public Const crPrvImprime As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivImpressao
        ''' <summary>Used for INCLUI and SALVA (f77QLPlanejado): the inclusion right.</summary>
        Public Const cProtegido As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivInclusao
        ''' <summary>Used for EXCLUI and IMPRIME (f77QLPlanejado): the deletion right.</summary>
        Public Const cBloqueado As CRSegMgr80.crEnumPrivilegios = CRSegMgr80.crEnumPrivilegios.crPrivExclusao

        ' ================= start-up =================

        ''' <summary>Reads the installation settings from App.config.</summary>
        Public Function CR_f77BuscaConfiguracao() As Boolean
            Dim cfg = ConfigurationManager.AppSettings
            gFonteDadosPadrao = If(cfg("FonteDadosPadrao"), "")
            gDiretorioRoot = ComBarra(If(cfg("DiretorioRoot"), ""))
            If gDiretorioRoot = "" Then gDiretorioRoot = ComBarra(AppDomain.CurrentDomain.BaseDirectory)
            gDiretorioRelatorios = If(cfg("DiretorioRelatorios"), "")
            If gDiretorioRelatorios = "" Then gDiretorioRelatorios = Path.Combine(gDiretorioRoot, "RELATS")
            gDiretorioAjuda = If(cfg("DiretorioAjuda"), "")
            If gDiretorioAjuda = "" Then gDiretorioAjuda = gDiretorioRoot
            CR77LibLogin.HSIS.DiretorioRoot = gDiretorioRoot
            Return True
        End Function

        Private Function ComBarra(dir As String) As String
            If dir = "" OrElse dir.EndsWith("\") OrElse dir.EndsWith("/") Then Return dir
            Return dir & Path.DirectorySeparatorChar
        End Function

        ''' <summary>The licence check. The stand-in always refuses: a message, then False.</summary>
        Public Function CR_f77VerificaLicenca(Optional p1 As Object = 0, Optional p2 As Object = 0) As Boolean
            VBLibrary.VB6Dialogs.Ask("Não foi encontrada uma licença válida para este módulo. O módulo será encerrado.", MsgBoxStyle.Critical, "Licença")
            Return False
        End Function

        ''' <summary>The customer-key fetch (MDIDesenv load). Always refuses.</summary>
        Public Function fBuscaChaveClienteNaMitadex() As Boolean
            Return False
        End Function

        ''' <summary>The per-company key check. Always refuses.</summary>
        Public Function fVerificaChaveCripto() As Boolean
            Return False
        End Function

        ''' <summary>Creates the global objects, reads the lock settings and starts measuring user input.</summary>
        Public Function CR_f77BootUp() As Boolean
            oErr = New CrMensagens
            oLib = New CrUtil
            oModObj = New CrModuloObj
            oSegMgr = New CrSegEmpresa
            oAudit = New CrAuditoria
            oFAD = New CrOpcoesModulo
            oRegistry = New CRRegMgr80.CRGerenciadorRegistro
            I_TempoMaxInatividade = 0
            I_RestricaoHorario = 0
            I_ModBloqInatRestAcesso = False
            Try
                Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT TempoMaxInatividade, RestricaoHorario FROM CR_CONFIG_SEGURANCA")
                If Not rs.EOF Then
                    I_TempoMaxInatividade = CInt("0" & rs.Fields("TempoMaxInatividade").Value)
                    I_RestricaoHorario = CInt("0" & rs.Fields("RestricaoHorario").Value)
                End If
                rs.Close()
            Catch ex As Exception
                Trace.WriteLine("CR_f77BootUp: " & ex.Message)
            End Try
            CR77LibWAPI.CR77LibWAPIGeral.IniciaMedicao()
            Return True
        End Function

        ''' <summary>Refuses a second instance of the module.</summary>
        Public Function CR_f77Inicializa(prevInstance As Short, linhaComando As String, modulo As Short) As Boolean
            If prevInstance <> 0 Then
                VBLibrary.VB6Dialogs.Ask("O módulo já está em execução nesta estação.", MsgBoxStyle.Critical, "Inicialização")
                Return False
            End If
            Return True
        End Function

        ''' <summary>Update check: 0 = up to date.</summary>
        Public Function CR_f77VerificaAtualizacao() As Short
            Return 0
        End Function

        ''' <summary>Loads the company parameters of HSIS.CodEmpresa from EMPRESA_DESCRITOR (and the default person type). False when the company has no descriptor.</summary>
        Public Function CR_f77IniciaEmpresa() As Boolean
            Dim emp As String = CR77LibLogin.HSIS.CodEmpresa
            Try
                Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT dcrCodEmpCargo, dcrCodEmpLotac, dcrCodEmpRubrica FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa = ?", emp)
                If rs.EOF Then
                    rs.Close()
                    VBLibrary.VB6Dialogs.Ask("A empresa " & emp & " não possui descritor cadastrado.", MsgBoxStyle.Critical, "Seleção de Empresa")
                    Return False
                End If
                P_EmpCargo = OuPadrao(rs.Fields("dcrCodEmpCargo").Value, emp)
                P_EmpLotac = OuPadrao(rs.Fields("dcrCodEmpLotac").Value, emp)
                P_EmpRubrica = OuPadrao(rs.Fields("dcrCodEmpRubrica").Value, emp)
                P_EmpTpFolha = emp
                rs.Close()
                CR77LibLogin.HSIS.TipoPessoaPadrao = CStr(CrBanco.Valor("SELECT TipoPessoaPadrao FROM CR_EMPRESA WHERE CodEmpresa = ?", "TipoPessoaPadrao", "", emp))
                Return True
            Catch ex As Exception
                oErr.CR_ExibeErros(Err.Number, ex.Message, MsgBoxStyle.Critical, "Seleção de Empresa", 0)
                Return False
            End Try
        End Function

        Private Function OuPadrao(v As Object, padrao As String) As String
            If v Is Nothing OrElse IsDBNull(v) OrElse Trim(CStr(v)) = "" Then Return padrao
            Return Trim(CStr(v))
        End Function

        ''' <summary>Asks whether to close the module; True = cancel the close.</summary>
        Public Function CR_f76ConfirmaEncerramento() As Boolean
            Dim r As MsgBoxResult = VBLibrary.VB6Dialogs.Ask("Confirma o encerramento do módulo?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question, "Encerramento")
            Return r <> MsgBoxResult.Yes
        End Function

        ''' <summary>Full path of a help file in the help folder.</summary>
        Public Function CR_f76SetCaminhoAjuda(arquivo As String) As String
            Return Path.Combine(gDiretorioAjuda, arquivo)
        End Function

        ''' <summary>Help context ids: the stand-in has no help contexts, so nothing is assigned.</summary>
        Public Sub setaHelpContextID(frm As Object)
        End Sub

        ' ================= customizations =================

        ''' <summary>Runs a customer customization: the stand-in runs nothing, it records and shows that it ran.</summary>
        Public Sub CR_s77ExecutaCustomizacao(modulo As Short, rotina As String)
            oAudit.CR_Registra("Customização executada: " & rotina)
            VBLibrary.VB6Dialogs.Ask("Customização """ & rotina & """ do módulo " & modulo & " executada.", MsgBoxStyle.Information, "Customização")
        End Sub

        ''' <summary>Releases the customizations (the stand-in holds none).</summary>
        Public Sub CR_s77FechaCustomizacoes()
        End Sub

        ' ================= privileges =================

        ''' <summary>
        ''' Checks a privilege against a privilege string. Encoding: one letter per right,
        ''' L = leitura, A = alteração, I = inclusão, E = exclusão, R = impressão/relatórios
        ''' (e.g. "LAIER" = all, "L" = read only, "" = none). HSIS.UsrNivel = 0 is always allowed.
        ''' Mode 0 shows a message when refused; mode 1 is silent.
        ''' </summary>
        Public Function CR_f76ChecaUsrPriv(privilegios As String, privilegio As CRSegMgr80.crEnumPrivilegios, Optional modo As Short = 0) As Boolean
            If CR77LibLogin.HSIS.UsrNivel = 0 Then Return True
            Dim letra As String = CRSegMgr80.CRSegMgr80Geral.LetraPrivilegio(privilegio)
            If InStr(UCase(If(privilegios, "")), letra) > 0 Then Return True
            If modo = 0 Then
                VBLibrary.VB6Dialogs.Ask("Usuário sem privilégio para esta operação.", MsgBoxStyle.Exclamation, "Privilégio")
            End If
            Return False
        End Function

        ''' <summary>
        ''' Report selection-formula fragment that restricts the branch field to the branches of the
        ''' user's profiles (SIS_USUARIO_PERFIL x SIS_PERFIL_FILIAL). "" when there is no restriction
        ''' (level 0 or restriction type up to 1).
        ''' </summary>
        Public Function CR_GetSqlRelRestricao(codEmpresa As String, campoFilial As String, campoLotacao As String, tipoRestricao As Short) As String
            If CR77LibLogin.HSIS.UsrNivel = 0 OrElse tipoRestricao <= 1 Then Return ""
            Dim lista As New List(Of String)
            Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT DISTINCT pf.NroFilial FROM SIS_PERFIL_FILIAL pf, SIS_USUARIO_PERFIL up WHERE pf.CodPerfil = up.CodPerfil AND pf.CodEmpresa = ? AND up.CodUsuario = ? ORDER BY pf.NroFilial", codEmpresa, UCase(CR77LibLogin.HSIS.UsrNome))
            Do While Not rs.EOF
                lista.Add(CStr(rs.Fields("NroFilial").Value))
                rs.MoveNext()
            Loop
            rs.Close()
            If lista.Count = 0 Then lista.Add("-1")
            Return " AND " & campoFilial & " In [" & String.Join(",", lista) & "]"
        End Function

    End Module

    ' ===================================================================================
    ''' <summary>Connection data used for report logon (CR_oRegConexao).</summary>
    Public Class CrRegConexao
        Public FonteDados As String = ""
        Public UserID As String = ""
        Public UserPWD As String = ""
    End Class

    ' ===================================================================================
    ''' <summary>oErr: every message of the libraries goes through VBLibrary.VB6Dialogs.Ask.</summary>
    Public Class CrMensagens

        ''' <summary>
        ''' Shows a message. tipo 1 (or any other non-runtime value) = catalogued/user message shown
        ''' with the given style; text "" takes the catalogue text (CR_MENSAGEM). tipo 0 and 2 =
        ''' runtime error, shown with Abort/Retry/Ignore (4 = retry, 5 = ignore). Style with
        ''' CRErro80.crLOGERRO = logged only (Trace), no dialog. Returns the MsgBoxResult.
        ''' </summary>
        Public Function CR_ExibeErros(codigo As Integer, texto As String, estilo As Integer, titulo As String, Optional tipo As Integer = 0) As Integer
            If texto Is Nothing Then texto = ""
            If titulo Is Nothing Then titulo = ""
            If (estilo And CRErro80.CRErro80Geral.crLOGERRO) = CRErro80.CRErro80Geral.crLOGERRO Then
                Trace.WriteLine(Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & titulo & "] erro " & codigo & ": " & texto)
                Return MsgBoxResult.Ok
            End If
            If tipo = 0 OrElse tipo = 2 Then
                Dim icone As Integer = estilo And &H70
                If icone = 0 Then icone = MsgBoxStyle.Critical
                Dim msg As String = "Erro nº " & codigo & vbNewLine & If(texto <> "", texto, TextoMensagem(codigo))
                Return VBLibrary.VB6Dialogs.Ask(msg, CType(MsgBoxStyle.AbortRetryIgnore Or icone, MsgBoxStyle), titulo)
            End If
            Return VBLibrary.VB6Dialogs.Ask(If(texto <> "", texto, TextoMensagem(codigo)), CType(estilo, MsgBoxStyle), titulo)
        End Function

        ''' <summary>A catalogued message by number.</summary>
        Public Function CR_Msg(codigo As Integer, estilo As Integer, titulo As String) As Integer
            Return CR_ExibeErros(codigo, "", estilo, titulo, 1)
        End Function

        ''' <summary>A runtime error with Abort/Retry/Ignore (4 = retry, 5 = ignore).</summary>
        Public Function CR_TrataErros(codigo As Integer, texto As String, Optional estilo As Integer = 16, Optional titulo As String = "") As Integer
            Return CR_ExibeErros(codigo, texto, estilo, titulo, 0)
        End Function

        ''' <summary>The catalogue text of a message (CR_MENSAGEM), or "Mensagem nº N".</summary>
        Public Function TextoMensagem(codigo As Integer) As String
            Try
                If CrBanco.Conectado() Then
                    Dim t As String = CStr(CrBanco.Valor("SELECT Texto FROM CR_MENSAGEM WHERE CodMensagem = ?", "Texto", "", codigo))
                    If t <> "" Then Return t
                End If
            Catch ex As Exception
                Trace.WriteLine("TextoMensagem: " & ex.Message)
            End Try
            Return "Mensagem nº " & codigo
        End Function

    End Class

    ' ===================================================================================
    ''' <summary>oLib: value, date and competência helpers.</summary>
    Public Class CrUtil

        ''' <summary>Truncates to n decimals.</summary>
        Public Function CR_fTrunca(valor As Double, casas As Short) As Double
            Dim f As Decimal = CDec(10 ^ casas)
            Return CDbl(Decimal.Truncate(CDec(valor) * f) / f)
        End Function

        ''' <summary>A DB value or text (pt-BR or invariant) as Double; NULL/"" = 0.</summary>
        Public Function CR_fFormataValor(valor As Object) As Double
            If valor Is Nothing OrElse IsDBNull(valor) Then Return 0
            If TypeOf valor Is String Then Return TextoParaDouble(CStr(valor))
            Return CDbl(valor)
        End Function

        ''' <summary>A number as a SQL numeric literal ("." decimal, no grouping).</summary>
        Public Function CR_DesformatVlr(valor As Object) As String
            Dim d As Double
            If valor Is Nothing OrElse IsDBNull(valor) Then
                d = 0
            ElseIf TypeOf valor Is String Then
                d = TextoParaDouble(CStr(valor))
            Else
                d = CDbl(valor)
            End If
            Return d.ToString("R", Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Parses "1.234,56", "12,5" (pt-BR) and "12.5" (invariant) alike: with both separators the
        ''' last one is the decimal one; a lone "," is decimal; a single "." is decimal, several are
        ''' grouping.
        ''' </summary>
        Friend Function TextoParaDouble(texto As String) As Double
            Dim s As String = Trim(texto)
            If s = "" Then Return 0
            Dim pv As Integer = s.LastIndexOf(","c)
            Dim pp As Integer = s.LastIndexOf("."c)
            If pv >= 0 AndAlso pp >= 0 Then
                If pv > pp Then
                    s = s.Replace(".", "").Replace(",", ".")
                Else
                    s = s.Replace(",", "")
                End If
            ElseIf pv >= 0 Then
                s = s.Replace(",", ".")
            ElseIf pp >= 0 AndAlso s.IndexOf("."c) <> pp Then
                s = s.Replace(".", "")
            End If
            Return Double.Parse(s, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture)
        End Function

        ''' <summary>Doubles the quotes of a text to go inside '...' in raw SQL.</summary>
        Public Function CR_fCheckTexto(texto As Object) As String
            If texto Is Nothing OrElse IsDBNull(texto) Then Return ""
            Return CStr(texto).Replace("'", "''")
        End Function

        ''' <summary>A complete date literal for raw SQL of the given DB kind; NULL when the date is empty/invalid.</summary>
        Public Function CR_FormatDataEdit(data As Object, tipoBanco As Short, formato As String) As String
            Dim d As Date
            If Not LeData(data, d) Then Return "NULL"
            Select Case tipoBanco
                Case DAO_BANCO_TIPO.ACESSO
                    Return "#" & d.ToString("MM/dd/yyyy", Globalization.CultureInfo.InvariantCulture) & "#"
                Case DAO_BANCO_TIPO.SQLSERVER, DAO_BANCO_TIPO.ADABAS, DAO_BANCO_TIPO.MYSQL
                    Return "'" & d.ToString("yyyy-MM-dd", Globalization.CultureInfo.InvariantCulture) & "'"
                Case Else
                    Return "TO_DATE('" & d.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture) & "','DD/MM/YYYY')"
            End Select
        End Function

        ''' <summary>A Date, or a "dd/mm/yyyy" text (optionally with a time).</summary>
        Private Function LeData(valor As Object, ByRef d As Date) As Boolean
            If valor Is Nothing OrElse IsDBNull(valor) Then Return False
            If TypeOf valor Is Date Then d = CDate(valor) : Return True
            Dim s As String = Trim(CStr(valor))
            If s = "" Then Return False
            Dim formatos() As String = {"dd/MM/yyyy", "d/M/yyyy", "dd/MM/yyyy HH:mm:ss", "d/M/yyyy H:mm:ss", "yyyy-MM-dd"}
            Return Date.TryParseExact(s, formatos, Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
        End Function

        ''' <summary>0 (crComOK) when the text is a valid competência "yyyy/mm" (or "yyyymm"); 1 otherwise.</summary>
        Public Function CR_fValidaCompetencia(texto As Object) As Integer
            Dim s As String = If(texto Is Nothing OrElse IsDBNull(texto), "", CStr(texto)).Trim().Replace("/", "")
            If s.Length <> 6 OrElse Not s.All(AddressOf Char.IsDigit) Then Return CRLib80.crEnumValCompetencia.crComInvalida
            Dim ano As Integer = CInt(s.Substring(0, 4))
            Dim mes As Integer = CInt(s.Substring(4, 2))
            If ano < 1900 OrElse mes < 1 OrElse mes > 12 Then Return CRLib80.crEnumValCompetencia.crComInvalida
            Return CRLib80.crEnumValCompetencia.crComOK
        End Function

        ''' <summary>Last day of the month.</summary>
        Public Function CR_fUltimoDiaMes(mes As Short, ano As Short) As Short
            Return CShort(Date.DaysInMonth(ano, mes))
        End Function

        ''' <summary>First day of the month of a competência "yyyymm".</summary>
        Public Function CR_fExtendCompetencia(competencia As Object) As Date
            Dim s As String = CStr(competencia).Replace("/", "").Trim()
            Return New Date(CInt(s.Substring(0, 4)), CInt(s.Substring(4, 2)), 1)
        End Function

        ''' <summary>True for a valid "dd/mm/yyyy" date.</summary>
        Public Function CR_fIsDate(texto As Object) As Boolean
            Dim d As Date
            If texto Is Nothing OrElse IsDBNull(texto) Then Return False
            Return Date.TryParseExact(Trim(CStr(texto)), "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, d)
        End Function

        ''' <summary>Right-justifies a value to a width; fill "" = space.</summary>
        Public Function CR_fAjustaDireita(valor As Object, largura As Short, preenche As String) As String
            Dim c As Char = If(String.IsNullOrEmpty(preenche), " "c, preenche(0))
            Dim s As String = If(valor Is Nothing OrElse IsDBNull(valor), "", CStr(valor))
            Return s.PadLeft(largura, c)
        End Function

    End Class

    ' ===================================================================================
    ''' <summary>oModObj: session context, name lookups and small queries of the module.</summary>
    Public Class CrModuloObj

        Public CR_NroWSAtual As Object
        Public CR_CodEmpresa As String = ""
        Private mTipoRestricao As Short

        ''' <summary>Company restriction type: up to 1 = whole company; 2 or more = only the user's profile branches.</summary>
        Public Property CR_TipoRestricao As Short
            Get
                Return mTipoRestricao
            End Get
            Set(value As Short)
                mTipoRestricao = value
            End Set
        End Property

        ''' <summary>True when the table has the column (information_schema of the current database, any case).</summary>
        Public Function CR_f77ExisteColunaTabela(tabela As String, coluna As String) As Boolean
            Try
                Dim n As Object = CrBanco.Valor("SELECT COUNT(*) AS n FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND UPPER(TABLE_NAME) = UPPER(?) AND UPPER(COLUMN_NAME) = UPPER(?)", "n", 0, tabela, coluna)
                Return CLng(n) > 0
            Catch ex As Exception
                Trace.WriteLine("CR_f77ExisteColunaTabela: " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>
        ''' True when the schedule restriction applies: now is outside the user's allowed hours
        ''' (CR_HORARIO_ACESSO; a user without rows has no restriction). False while generation screens
        ''' are open, so a long generation is not locked in the middle.
        ''' </summary>
        Public Function CR_f77VerificaRestrHorario(usuario As String, procGeracaoAtivo As Integer) As Boolean
            If procGeracaoAtivo > 0 Then Return False
            Try
                Dim total As Long = CLng(CrBanco.Valor("SELECT COUNT(*) AS n FROM CR_HORARIO_ACESSO WHERE CodUsuario = ?", "n", 0, UCase(usuario)))
                If total = 0 Then Return False
                Dim dentro As Long = CLng(CrBanco.Valor("SELECT COUNT(*) AS n FROM CR_HORARIO_ACESSO WHERE CodUsuario = ? AND (DiaSemana = 0 OR DiaSemana = DAYOFWEEK(NOW())) AND CURTIME() BETWEEN HoraInicio AND HoraFim", "n", 0, UCase(usuario)))
                Return dentro = 0
            Catch ex As Exception
                Trace.WriteLine("CR_f77VerificaRestrHorario: " & ex.Message)
                Return False
            End Try
        End Function

        ''' <summary>True when the company's cargo codes (CES_CARGO of P_EmpCargo) are all numeric text.</summary>
        Public Function CR_f76CodCargoNumerico() As Boolean
            Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT COUNT(*) AS n, SUM(CASE WHEN CodCargo REGEXP '^[0-9]+$' THEN 0 ELSE 1 END) AS t FROM CES_CARGO WHERE CodEmpresa = ?", P_EmpCargo)
            Dim n As Long = CLng(rs.Fields("n").Value)
            Dim t As Long = If(IsDBNull(rs.Fields("t").Value), 0, CLng(rs.Fields("t").Value))
            rs.Close()
            Return n > 0 AndAlso t = 0
        End Function

        Public Function CR_f76GetNomeCargo(codEmpresa As String, codCargo As String) As String
            Return CStr(CrBanco.Valor("SELECT Denominacao FROM CES_CARGO WHERE CodEmpresa = ? AND CodCargo = ?", "Denominacao", "", codEmpresa, Trim(codCargo)))
        End Function

        Public Function CR_f76GetNomeGrupoFator(codGrupoFator As String) As String
            Return CStr(CrBanco.Valor("SELECT DenominacaoGrupo FROM CAD_GRUPO_FATOR WHERE CodGrupoFator = ?", "DenominacaoGrupo", "", codGrupoFator))
        End Function

        ''' <summary>Name of a branch of the session's company.</summary>
        Public Function CR_fGetNomeFilial(nroFilial As Object) As String
            Return CStr(CrBanco.Valor("SELECT filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND filNroFilial = ?", "filNomeFilial", "", CR77LibLogin.HSIS.CodEmpresa, nroFilial))
        End Function

        Public Function CR_fGetNomeLotacao(codEmpLotacao As String, codLotacao As String) As String
            Return CStr(CrBanco.Valor("SELECT lotDenominacao FROM LOTACAO WHERE lotCodEmpresa = ? AND lotCodLotacao = ?", "lotDenominacao", "", codEmpLotacao, Trim(codLotacao)))
        End Function

        ''' <summary>Description of a factor (CAD_FATOR).</summary>
        Public Function CR_f76GetDescrFator(codGrupoFator As String, codFator As String, ordemGrau As Object) As String
            Return CStr(CrBanco.Valor("SELECT DenominacaoFator FROM CAD_FATOR WHERE CodGrupoFator = ? AND CodFator = ?", "DenominacaoFator", "", codGrupoFator, codFator))
        End Function

        ''' <summary>Description of a grade of a factor (CAD_GRAU_FATOR, the factor manager's grades table).</summary>
        Public Function CR_f76GetDescrGrau(codGrupoFator As String, codFator As String, ordemGrau As Object) As String
            Return CStr(CrBanco.Valor("SELECT DescricaoGrau FROM CAD_GRAU_FATOR WHERE CodGrupoFator = ? AND CodFator = ? AND OrdemGrau = ?", "DescricaoGrau", "", codGrupoFator, codFator, Val("" & ordemGrau)))
        End Function

        ''' <summary>Format of the structured lotação code: one "#" per position of the longest code of P_EmpLotac.</summary>
        Public Function CR_f76LotacaoFormato() As String
            Return New String("#"c, CR_f76LotacaoTotalPosicoes())
        End Function

        ''' <summary>Total positions of a lotação code (longest code of P_EmpLotac).</summary>
        Public Function CR_f76LotacaoTotalPosicoes() As Short
            Return CShort(CrBanco.Valor("SELECT MAX(CHAR_LENGTH(lotCodLotacao)) AS n FROM LOTACAO WHERE lotCodEmpresa = ?", "n", 0, P_EmpLotac))
        End Function

        ''' <summary>Reads edit mask number <paramref name="nro"/> (CR_MASCARA_EDICAO) into mask and VB format; "" when absent.</summary>
        Public Sub CR_fGetMascEdicao(nro As Short, escopo As String, ByRef mascara As String, ByRef formato As String)
            mascara = ""
            formato = ""
            Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT Mascara, Formato FROM CR_MASCARA_EDICAO WHERE NroMascara = ? AND Escopo = ?", nro, escopo)
            If Not rs.EOF Then
                mascara = "" & rs.Fields("Mascara").Value
                formato = "" & rs.Fields("Formato").Value
            End If
            rs.Close()
        End Sub

        ''' <summary>
        ''' Fills a combo with the enabled branches of the session's company ("0001 - Nome", ItemData =
        ''' branch number). With restriction type 2 or more and a user above level 0, only the branches
        ''' of the user's profiles.
        ''' </summary>
        Public Sub CR_sCarregaFiliais(combo As Object, modo As Short)
            Dim sql As String = "SELECT filNroFilial, filNomeFilial FROM FILIAL WHERE filCodEmpresa = ? AND (filHabilitado = 0 OR filHabilitado IS NULL)"
            Dim rs As ADODB.Recordset
            If CR77LibLogin.HSIS.UsrNivel > 0 AndAlso CR_TipoRestricao > 1 Then
                sql &= " AND filNroFilial IN (SELECT pf.NroFilial FROM SIS_PERFIL_FILIAL pf, SIS_USUARIO_PERFIL up WHERE pf.CodPerfil = up.CodPerfil AND pf.CodEmpresa = ? AND up.CodUsuario = ?) ORDER BY filNroFilial"
                rs = CrBanco.Consulta(sql, CR77LibLogin.HSIS.CodEmpresa, CR77LibLogin.HSIS.CodEmpresa, UCase(CR77LibLogin.HSIS.UsrNome))
            Else
                rs = CrBanco.Consulta(sql & " ORDER BY filNroFilial", CR77LibLogin.HSIS.CodEmpresa)
            End If
            combo.Items.Clear()
            Do While Not rs.EOF
                Dim nro As Integer = CInt(rs.Fields("filNroFilial").Value)
                combo.AddItem(Format(nro, "0000") & " - " & rs.Fields("filNomeFilial").Value)
                combo.ItemData(combo.NewIndex) = nro
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        ''' <summary>Fills a combo with the person types ("COD-Nome").</summary>
        Public Sub CR_sCarregaTpPess(combo As Object, modo As Short)
            Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT tppCodTipoPessoa, tppDenominacao FROM TIPO_PESSOA ORDER BY tppCodTipoPessoa")
            combo.Items.Clear()
            Do While Not rs.EOF
                combo.AddItem(rs.Fields("tppCodTipoPessoa").Value & "-" & rs.Fields("tppDenominacao").Value)
                rs.MoveNext()
            Loop
            rs.Close()
        End Sub

        ''' <summary>
        ''' Number of vacancies (CES_QL_VAGA) of a position in a competência: created up to it and not
        ''' disabled by then.
        ''' </summary>
        Public Sub CR_f77VagaQuadroVagasTotal(codEmpresa As String, nroFilial As Object, codLotacao As String, tipoPessoa As String, codCargo As String, competencia As Object, ByRef quantidade As Object)
            quantidade = CInt(CrBanco.Valor("SELECT COUNT(*) AS n FROM CES_QL_VAGA WHERE CodEmpresa = ? AND NroFilial = ? AND CodEmpLotacao = ? AND CodLotacao = ? AND TipoPessoa = ? AND CodEmpCargo = ? AND CodCargo = ?" &
                " AND CompetenciaCriacao <= ? AND (CompetDesabilitacao IS NULL OR CompetDesabilitacao = 0 OR CompetDesabilitacao > ?)",
                "n", 0, codEmpresa, nroFilial, P_EmpLotac, codLotacao, tipoPessoa, P_EmpCargo, codCargo, competencia, competencia))
        End Sub

        ''' <summary>Flags that an eSocial event (e.g. "S-2240") must be generated again for the company (CR_EVENTO_ALTERADO).</summary>
        Public Sub CR_f77CtrGerEventoAlt(evento As String)
            CrBanco.Executa("REPLACE INTO CR_EVENTO_ALTERADO (CodEmpresa, CodEvento, CodUsuario, DataHora) VALUES (?, ?, ?, NOW())", CR77LibLogin.HSIS.CodEmpresa, evento, UCase(CR77LibLogin.HSIS.UsrNome))
        End Sub

        ''' <summary>Same as CRLib80.CRBiblioteca.GetTextBoxValue.</summary>
        Public Function GetTextBoxValue(caixa As Object) As String
            Return CRLib80.CRBiblioteca.GetTextBoxValue(caixa)
        End Function

    End Class

    ' ===================================================================================
    ''' <summary>oSegMgr: company restrictions of the user.</summary>
    Public Class CrSegEmpresa

        ''' <summary>Restriction type of a company (CR_EMPRESA.TipoRestricao; 0 when unset).</summary>
        Public Function CR_TipoRestricao(codEmpresa As String) As Short
            Try
                Return CShort(CrBanco.Valor("SELECT TipoRestricao FROM CR_EMPRESA WHERE CodEmpresa = ?", "TipoRestricao", 0, codEmpresa))
            Catch ex As Exception
                Trace.WriteLine("CR_TipoRestricao: " & ex.Message)
                Return 0
            End Try
        End Function

        ''' <summary>0 = the user may see other companies; 1 = own company only (CR_USUARIO.Restricao; level 0 = 0).</summary>
        Public ReadOnly Property CR_Restricao As Short
            Get
                If CR77LibLogin.HSIS.UsrNivel = 0 Then Return 0
                Return CShort(CrBanco.Valor("SELECT Restricao FROM CR_USUARIO WHERE CodUsuario = ?", "Restricao", 1, UCase(CR77LibLogin.HSIS.UsrNome)))
            End Get
        End Property

        ''' <summary>Comma list of the company codes the user may use ("01,02").</summary>
        Public Function CR_GetStrRestricao(filtro As String) As String
            Return String.Join(",", CR77LibView.CR77LibViewGeral.EmpresasDoUsuario().ConvertAll(Function(e) e(0)))
        End Function

    End Class

    ' ===================================================================================
    ''' <summary>oAudit: audit trail (CR_AUDITORIA).</summary>
    Public Class CrAuditoria

        Public CR_aCodEmpresa As String = ""
        Public CR_aUserID As String = ""

        ''' <summary>Appends an audit record with user, company, module and time.</summary>
        Public Sub CR_Registra(texto As String)
            Try
                Dim usuario As String = If(CR_aUserID <> "", CR_aUserID, UCase(CR77LibLogin.HSIS.UsrNome))
                Dim empresa As String = If(CR_aCodEmpresa <> "", CR_aCodEmpresa, CR77LibLogin.HSIS.CodEmpresa)
                CrBanco.Executa("INSERT INTO CR_AUDITORIA (DataHora, CodUsuario, CodEmpresa, NroModulo, Texto) VALUES (NOW(), ?, ?, ?, ?)", usuario, empresa, CR77LibLogin.HSIS.NroModulo, texto)
            Catch ex As Exception
                Trace.WriteLine("CR_Registra: " & ex.Message & " - " & texto)
            End Try
        End Sub

    End Class

    ' ===================================================================================
    ''' <summary>oFAD: module options (CR_OPCAO_MODULO).</summary>
    Public Class CrOpcoesModulo

        ''' <summary>Reads option (group, item) of the session's module into <paramref name="valor"/>; "" and False when absent.</summary>
        Public Function CR_fGetOpcaoModulo(grupo As Short, item As Short, ByRef valor As String) As Boolean
            valor = ""
            Try
                Dim rs As ADODB.Recordset = CrBanco.Consulta("SELECT Valor FROM CR_OPCAO_MODULO WHERE NroModulo = ? AND Grupo = ? AND Item = ?", CR77LibLogin.HSIS.NroModulo, grupo, item)
                Dim achou As Boolean = Not rs.EOF
                If achou Then valor = "" & rs.Fields("Valor").Value
                rs.Close()
                Return achou
            Catch ex As Exception
                Trace.WriteLine("CR_fGetOpcaoModulo: " & ex.Message)
                Return False
            End Try
        End Function

    End Class

End Namespace
