' Copies rows of the shared recordset mDset into the class's fields, deletes planned rows, and
' runs lookups against the planned (CES_QL_PLANEJADO) and existing (CES_QL_EXISTENTE) staffing
' tables and payroll tables. The private Move routines load the current row, and QL_LeProximo
' advances mDset and picks the routine that matches the kind of set. mRetorno carries the status:
' 0 for success, 1 for no recordset or end of data, 2 for an error. Queries with $[ ], % and @
' markers pass through oSQL.CR_Traduz and only CR_SQLGerado is executed; the others are built
' directly with single quotes doubled. Errors are reported through oErr.CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports ADODB
Partial Friend Class o76QuadroLotacao
	Implements System.IDisposable
	
	''' <summary>
	''' Loads the current planned row into the fields. Sets mRetorno to 1 when mDset is Nothing or
	''' at EOF, and to 2 when a read fails.
	''' </summary>
	Private Sub sQLPMoveDados()
		
		On Error GoTo TrataErro
		
		
		' The EOF test sits in its own ElseIf so it runs only after mDset is known to exist;
		' reading Fields at EOF would raise an error.
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		ElseIf mDset.EOF Then 
			mRetorno = 1
			Exit Sub
		End If
		
		' In consolidated mode only the cargo code and name are copied, and every other field
		' keeps its previous value.
		If Not mConsolidado Then
			
			' Prefixing "" turns a Null into an empty string. Prefixing 0 builds text that Option
			' Strict Off converts back to a number: Null gives "0", which is 0, and 5 gives "05",
			' which is 5.
			mCodEmpresa = "" & mDset.Fields("CodEmpresa").Value
			mNroFilial = 0 & mDset.Fields("NroFilial").Value
			mCodEmpresaLotacao = "" & mDset.Fields("CodEmpresaLotacao").Value
			mCodLotacao = "" & mDset.Fields("CodLotacao").Value
			mTipoPessoa = "" & mDset.Fields("TipoPessoa").Value
			mCodEmpresaCargo = "" & mDset.Fields("CodEmpresacargo").Value
			mCodCargo = "" & mDset.Fields("CodCargo").Value
			mCompetencia = 0 & mDset.Fields("Competencia").Value
			' Quantidade and filNomeFilial have no Null prefix, so a Null there raises an error
			' that ends at TrataErro with mRetorno 2.
			mQuantidade = mDset.Fields("Quantidade").Value
			mRemuneracao = oLib.CR_fFormataValor(mDset.Fields("Remuneracao").Value)
			mEncargos = oLib.CR_fFormataValor(mDset.Fields("Encargos").Value)
			mNomeFilial = mDset.Fields("filNomeFilial").Value
			mNomeLotacao = "" & mDset.Fields("lotDenominacao").Value
			
			mNomeCargo = "" & mDset.Fields("Denominacao").Value
			mNomeTipoPessoa = "" & mDset.Fields("tppDenominacao").Value
			
		Else
			mCodCargo = "" & mDset.Fields("CodCargo").Value
			mNomeCargo = "" & mDset.Fields("Denominacao").Value
		End If
		
		mRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLPMoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Loads an existing-staff row together with the matching planned quantity, pay and charges and
	''' the admission, termination and absence counts.
	''' </summary>
	Private Sub sQLEMoveDados()
		
		On Error GoTo TrataErro
		
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		ElseIf mDset.EOF Then 
			mRetorno = 1
			Exit Sub
		End If
		
		' The key columns are read without Null prefixes, so a Null key goes to TrataErro and sets
		' mRetorno to 2.
		mCompetencia = mDset.Fields("Competencia").Value
		mCodEmpresa = mDset.Fields("CodEmpresa").Value
		mNroFilial = mDset.Fields("NroFilial").Value
		mCodEmpresaLotacao = mDset.Fields("CodEmpresaLotacao").Value
		mCodLotacao = mDset.Fields("CodLotacao").Value
		mTipoPessoa = mDset.Fields("TipoPessoa").Value
		mCodEmpresaCargo = mDset.Fields("CodEmpresacargo").Value
		mCodCargo = mDset.Fields("CodCargo").Value
		' The 0 prefix makes a Null value reach CR_fFormataValor as "0" rather than as Null.
		mQuantidade = oLib.CR_fFormataValor(0 & mDset.Fields("Quantidade").Value)
		mRemuneracao = oLib.CR_fFormataValor(0 & mDset.Fields("Remuneracao").Value)
		mEncargos = oLib.CR_fFormataValor(0 & mDset.Fields("Encargos").Value)
		
		mQLPQuantidade = oLib.CR_fFormataValor(0 & mDset.Fields("QuantPlanejada").Value)
		mQLPRemuneracao = oLib.CR_fFormataValor(0 & mDset.Fields("RemunPlanejada").Value)
		mQLPEncargos = oLib.CR_fFormataValor(0 & mDset.Fields("EncargosPlanejados").Value)
		
		mAdmissoes = 0 & mDset.Fields("Admissoes").Value
		mDesligamentos = 0 & mDset.Fields("Desligamentos").Value
		mAfastamentos = 0 & mDset.Fields("Afastamentos").Value
		
		mNomeFilial = mDset.Fields("filNomeFilial").Value
		mNomeLotacao = "" & mDset.Fields("lotDenominacao").Value
		mNomeCargo = "" & mDset.Fields("Denominacao").Value
		mNomeTipoPessoa = "" & mDset.Fields("tppDenominacao").Value
		
		mRetorno = 0
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLEMoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' Has no Nothing or EOF check, so a current row must already exist. QL_LeProximo calls it only
	''' after confirming that mDset is not at EOF.
	''' </summary>
	Private Sub sQLCMoveDados()
		
		On Error GoTo TrataErro
		
		mExercicio = mDset.Fields("Exercicio").Value
		mSituacao = mDset.Fields("Situacao").Value
		mRetorno = 0
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLCMoveDados", 0)
		mRetorno = 2
		
	End Sub
	
	''' <summary>
	''' pModo 0 also loads the filial and lotação. Any other mode reads only the counts and the
	''' competência, so NroFilial and CodLotacao keep their earlier values.
	''' </summary>
	Private Sub sROTMoveDados(ByVal pModo As Short)
		
		On Error GoTo TrataErro
		
		If mDset Is Nothing Then
			mRetorno = 1
			Exit Sub
		ElseIf mDset.EOF Then 
			mRetorno = 1
			Exit Sub
		End If
		
		If pModo = 0 Then
			mNroFilial = mDset.Fields("NroFilial").Value
			mCodLotacao = mDset.Fields("CodLotacao").Value
		End If
		
		mQuantidade = mDset.Fields("QTD").Value
		mAdmissoes = 0 & mDset.Fields("Adm").Value
		mDesligamentos = 0 & mDset.Fields("Dem").Value
		mCompetencia = mDset.Fields("Competencia").Value
		mRetorno = 0
		
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: ROTMoveDados", 0)
		mRetorno = 2
		Exit Sub
		Resume 
		
	End Sub
	
	''' <summary>
	''' Deletes the planned rows that match all eight key fields currently held in the fields. Load
	''' them first, for example through sQLPMoveDados.
	''' </summary>
	Public Sub QLP_Exclui()
		
		On Error GoTo TrataErro
		
		Dim wSQL As String
		wSQL = "DELETE FROM CES_QL_PLANEJADO"
		wSQL = wSQL & " WHERE Competencia = %" & CStr(mCompetencia)
		wSQL = wSQL & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		wSQL = wSQL & " AND NroFilial = %" & CStr(mNroFilial)
		wSQL = wSQL & " AND CodEmpresaLotacao =$[" & mCodEmpresaLotacao & "]"
		wSQL = wSQL & " AND CodLotacao =$[" & mCodLotacao & "]"
		wSQL = wSQL & " AND TipoPessoa =$[" & mTipoPessoa & "]"
		wSQL = wSQL & " AND CodEmpresaCargo =$[" & mCodEmpresaCargo & "]"
		wSQL = wSQL & " AND CodCargo =$[" & mCodCargo & "]"
		
		' Translação do SQL
		With oSQL
			' If translation fails, error 1019 is shown with the message and the generated SQL,
			' nothing is deleted, and mRetorno becomes 2.
			If .CR_Traduz(wSQL, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: QLP_Exclui", 0)
				mRetorno = 2
				Exit Sub
			End If
		End With
		
		
		
		mRetorno = 0
		Exit Sub
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_Exclui", 0)
		mRetorno = 2
	End Sub
	
	''' <summary>
	''' Moves first and loads afterwards, so the caller must already have used the current row. On
	''' Error Resume Next means a failing MoveNext is skipped silently instead of being reported.
	''' </summary>
	Public Sub QL_LeProximo(ByVal pQual As crEnumQLModoSet, Optional ByVal pModo As Short = 0)
		
		On Error Resume Next
		
		' With no recordset or at EOF, mRetorno is 1 and no fields change.
		If mDset Is Nothing Then
			mRetorno = 1
		Else
			mDset.MoveNext()
			If mDset.EOF Then
				mRetorno = 1
			Else
				If pQual = 0 Then
					Call sQLPMoveDados()
				ElseIf pQual = crEnumQLModoSet.cr1Existente Then 
					Call sQLEMoveDados()
				ElseIf pQual = crEnumQLModoSet.cr3Controle Then 
					Call sQLCMoveDados()
				Else
					Call sROTMoveDados(pModo)
				End If
			End If
		End If
	End Sub
	
	''' <summary>
	''' Returns True when at least one planned row exists for pCompet, the current mCodEmpresa,
	''' pCodLotacao and pFilial. It uses a local recordset, so mDset is left alone.
	''' </summary>
	Public Function QLP_TemPlanejado(ByVal pCompet As Integer, ByVal pFilial As Short, ByVal pCodLotacao As String) As Boolean
		
		On Error GoTo TrataErro
		
		Dim wSQL As String
		
		QLP_TemPlanejado = False
		wSQL = ""
		
		' Without a connection it reports error 1002 and returns False.
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: QLP_TemPlanejado", 1)
			Exit Function
		End If
		
		Dim mvarDset As ADODB.Recordset
		wSQL = "SELECT Quantidade "
		wSQL = wSQL & " FROM CES_QL_PLANEJADO"
		wSQL = wSQL & " WHERE Competencia =" & pCompet
		' Replace doubles any single quote so a value stays one SQL literal; for example O'X is
		' sent as 'O''X'.
		wSQL = wSQL & " AND CodEmpresa = '" & Replace(mCodEmpresa, "'", "''") & "'"
		wSQL = wSQL & " AND CodLotacao='" & Replace(pCodLotacao, "'", "''") & "'"
		wSQL = wSQL & " AND NroFilial = " & pFilial
		
		mvarDset = mCnx.Execute(wSQL, , 0)
		
		If mvarDset.EOF Then
		Else
			QLP_TemPlanejado = True
		End If
		
Retorno: 
		Exit Function
		
' The result was set to False at the start, so any error also yields False.
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_TemPlanejado", 0)
		Resume Retorno
	End Function
	
	''' <summary>
	''' Runs three queries in order: planned total into mQLPQuantidade, existing total into
	''' mQuantidade, and the responsible person's name into mQLPResponsavel.
	''' </summary>
	Public Function QLP_BuscaPosicao(ByVal pCompet As Integer, ByVal pFilial As Short, ByVal pCodLotacao As String) As Boolean
		
		On Error GoTo TrataErro
		
		Dim wSQL As String
		
		QLP_BuscaPosicao = False
		wSQL = ""
		
		If mCnx Is Nothing Then
			Call oErr.CR_ExibeErros(1002, "", 16, "Método: QLP_BuscaPosicao", 1)
			Exit Function
		End If
		
		' mDset is replaced, so any set being walked with QL_LeProximo is lost. After the call
		' mDset holds the responsible-person result.
		mDset = Nothing
		
		wSQL = "SELECT SUM(Quantidade) AS S "
		wSQL = wSQL & " FROM CES_QL_PLANEJADO"
		wSQL = wSQL & " WHERE Competencia =" & pCompet
		wSQL = wSQL & " AND CodEmpresa = '" & Replace(mCodEmpresa, "'", "''") & "'"
		wSQL = wSQL & " AND CodLotacao='" & Replace(pCodLotacao, "'", "''") & "'"
		wSQL = wSQL & " AND NroFilial = " & pFilial
		
		mDset = mCnx.Execute(wSQL, , 0)
		
		If mDset.EOF Then
			mQLPQuantidade = 0
		Else
			' SUM over no rows still returns one row holding Null, so EOF is False. The 0 prefix
			' turns that Null into "0", which is 0, and a sum of 12 into "012", which is 12.
			mQLPQuantidade = 0 & mDset.Fields("S").Value
		End If
		
		wSQL = "SELECT SUM(quantidade) AS S "
		wSQL = wSQL & " FROM CES_QL_EXISTENTE"
		wSQL = wSQL & " WHERE Competencia =" & pCompet
		wSQL = wSQL & " AND CodEmpresa = '" & Replace(mCodEmpresa, "'", "''") & "'"
		wSQL = wSQL & " AND CodLotacao='" & Replace(pCodLotacao, "'", "''") & "'"
		wSQL = wSQL & " AND NroFilial = " & pFilial
		
		mDset = mCnx.Execute(wSQL, , 0)
		
		If mDset.EOF Then
			mQuantidade = 0
		Else
			mQuantidade = 0 & mDset.Fields("S").Value
		End If
		
		wSQL = "SELECT P.pesNomeExtenso"
		wSQL = wSQL & " FROM PESSOA_PESS P, LOTACAO_RESPONSAVEL R"
		wSQL = wSQL & " WHERE P.pesCodPessoa = R.ltrCodPessoa"
		wSQL = wSQL & " AND R.ltrNroFilial = " & pFilial
		wSQL = wSQL & " AND R.ltrCodLotacao='" & Replace(pCodLotacao, "'", "''") & "'"
		
		mDset = mCnx.Execute(wSQL, , 0)
		
		If Not mDset.EOF Then
			' When several responsible people match, only the first row's name is kept.
			mQLPResponsavel = "" & mDset.Fields("pesNomeExtenso").Value
		Else
			mQLPResponsavel = ""
		End If
		
		' Returns True only when all three queries complete. After an error it returns False, and
		' any field set before the error keeps its new value.
		QLP_BuscaPosicao = True
		
Retorno: 
		Exit Function
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: QLP_BuscaPosicao", 0)
		Resume Retorno
	End Function
	
	''' <summary>
	''' Counts the distinct people with non-supplementary payroll headers (fihCaracFolha 0) on
	''' consolidating sheets for the current company and mCompetencia, filtered by the given filial,
	''' person type, lotação and cargo. There are three counts: contracts started between
	''' mCompetInicial and mCompetFinal, terminations in that range, and absences still open at
	''' mCompetFinal.
	''' </summary>
	Private Function fQLEContaMovimentacao(ByVal PNroFilial As Short, ByVal pCodLotac As String, ByVal pTpPessoa As String, ByVal pCodcargo As String) As  _
		Boolean
		
		On Error GoTo TrataErro
		
		Dim wSQL As String
		Dim mvarDsetMovimento As ADODB.Recordset
		
		fQLEContaMovimentacao = False
		wSQL = "SELECT DISTINCT fihCodPessoa"
		
		' The counts are zeroed first, so an early exit leaves 0 in every count not yet reached.
		mAdmissoes = 0
		mDesligamentos = 0
		mAfastamentos = 0
		
		wSQL = wSQL & " FROM FICHAFINANC_HEADER, PESSOA_FUNC, TIPOFOLHA"
		wSQL = wSQL & " WHERE fihCodPessoa=pfuCodPessoa"
		wSQL = wSQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
		wSQL = wSQL & " AND fihDataCompet=%" & CStr(mCompetencia)
		wSQL = wSQL & " AND fihNroFilial=%" & CStr(PNroFilial)
		wSQL = wSQL & " AND fihTipoPessoa=$[" & pTpPessoa & "]"
		wSQL = wSQL & " AND fihCodLotacao = $[" & pCodLotac & "]"
		wSQL = wSQL & " AND fihCodcargo=$[" & pCodcargo & "]"
		wSQL = wSQL & " AND fihTipoFolhaSecund=tflCodFolha"
		wSQL = wSQL & " AND tflFolhaConsolidadora = %1"
		wSQL = wSQL & " AND fihCaracFolha=%0"
		wSQL = wSQL & " AND pfuDtInicioContrato BETWEEN @" & mCompetInicial & " AND @" & mCompetFinal
		
		' Translação do SQL
		With oSQL
			If .CR_Traduz(wSQL, False) Then
				mvarDsetMovimento = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: fQLEContaMovimentacao", 0)
				GoTo Retorno
			End If
		End With
		
		
		mAdmissoes = 0
		If Not mvarDsetMovimento.EOF Then
			' Counts by stepping through the rows. DISTINCT gives one row per person, so each step
			' adds one person.
			Do While Not mvarDsetMovimento.EOF
				mAdmissoes = mAdmissoes + 1
				mvarDsetMovimento.MoveNext()
			Loop 
		End If
		
		wSQL = "SELECT DISTINCT fihCodPessoa"
		wSQL = wSQL & " FROM FICHAFINANC_HEADER, " &  _
			" PESSOA_FIS_FUNC, TIPOFOLHA"
		wSQL = wSQL & " WHERE fihCodPessoa=pffCodPessoa"
		wSQL = wSQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
		wSQL = wSQL & " AND fihDataCompet=%" & CStr(mCompetencia)
		wSQL = wSQL & " AND fihNroFilial=%" & CStr(PNroFilial)
		wSQL = wSQL & " AND fihTipoPessoa=$[" & pTpPessoa & "]"
		wSQL = wSQL & " AND fihCodLotacao = $[" & pCodLotac & "]"
		wSQL = wSQL & " AND fihCodcargo=$[" & pCodcargo & "]"
		wSQL = wSQL & " AND fihTipoFolhaSecund=tflCodFolha"
		wSQL = wSQL & " AND tflFolhaConsolidadora = %1"
		wSQL = wSQL & " AND fihCaracFolha=%0"
		wSQL = wSQL & " AND pffDtRescisao BETWEEN @" & mCompetInicial & " AND @" & mCompetFinal
		
		' Translação do SQL
		With oSQL
			If .CR_Traduz(wSQL, False) Then
				mvarDsetMovimento = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: fQLEContaMovimentacao", 0)
				GoTo Retorno
			End If
		End With
		
		mDesligamentos = 0
		If Not mvarDsetMovimento.EOF Then
			Do While Not mvarDsetMovimento.EOF
				mDesligamentos = mDesligamentos + 1
				mvarDsetMovimento.MoveNext()
			Loop 
		End If
		
		
		wSQL = "SELECT DISTINCT fihCodPessoa"
		wSQL = wSQL & " FROM FICHAFINANC_HEADER, " &  _
			"HIST_AFASTAMENTO, TIPOFOLHA"
		wSQL = wSQL & " WHERE fihCodPessoa=hafCodPessoa"
		wSQL = wSQL & " AND fihCodEmpresa=$[" & mCodEmpresa & "]"
		wSQL = wSQL & " AND fihDataCompet=%" & CStr(mCompetencia)
		wSQL = wSQL & " AND fihNroFilial=%" & CStr(PNroFilial)
		wSQL = wSQL & " AND fihTipoPessoa=$[" & pTpPessoa & "]"
		wSQL = wSQL & " AND fihCodLotacao = $[" & pCodLotac & "]"
		wSQL = wSQL & " AND fihCodcargo=$[" & pCodcargo & "]"
		wSQL = wSQL & " AND fihTipoFolhaSecund=tflCodFolha"
		wSQL = wSQL & " AND tflFolhaConsolidadora = %1"
		wSQL = wSQL & " AND fihCaracFolha=%0"
		wSQL = wSQL & " AND hafDataInicioAfast <= @" & mCompetFinal
		' An absence counts when it began by mCompetFinal and has no return date or returns after
		' mCompetFinal. An absence that returns on or before mCompetFinal is excluded.
		wSQL = wSQL & " AND (hafDataRetorno IS NULL OR hafDataRetorno > @" & mCompetFinal & ")"
		
		' Translação do SQL
		With oSQL
			If .CR_Traduz(wSQL, False) Then
				mvarDsetMovimento = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call oErr.CR_ExibeErros(1019, .CR_MsgErro & vbCrLf & .CR_SQLGerado, 16, "Método: fQLEContaMovimentacao", 0)
				GoTo Retorno
			End If
		End With
		
		mAfastamentos = 0
		If Not mvarDsetMovimento.EOF Then
			Do While Not mvarDsetMovimento.EOF
				mAfastamentos = mAfastamentos + 1
				mvarDsetMovimento.MoveNext()
			Loop 
		End If
		
		fQLEContaMovimentacao = True
		
Retorno: 
		' Both a failed translation and an error reach Retorno, so the movement recordset is
		' released on every exit after setup.
		mvarDsetMovimento = Nothing
		Exit Function
		
TrataErro: 
		Call oErr.CR_ExibeErros(Err.Number, Err.Description, 16, "Método: fQLEContaMovimentacao", 0)
		fQLEContaMovimentacao = False
		Resume Retorno
		Resume 
	End Function
End Class
