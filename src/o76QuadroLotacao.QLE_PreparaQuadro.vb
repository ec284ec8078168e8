' Rebuilds the working table CES_QL_TEMPORARIO and its charges detail CES_QL_TEMPORARIO_DET_ENC
' for the current competence mCompetencia and company mCodEmpresa. It deletes both, copies each
' existing-staff row, merges each planned row of competence pQLPCompet onto the same key, then
' records planned and existing charge details through D_DES.pGravaEncargosDet. SQL is written with
' the markers %, # and $[...] around values and passed to CR77Lib.oSQL.CR_Traduz; the CR_SQLGerado
' output runs on mCnx. Both row loops share one insert-or-update block placed after Exit Sub: a
' loop pushes a return code onto loop0 and jumps there, and the block pops the code to jump back.
' The outcome is left in mRetorno: 0 on success and 2 on failure, with errors shown through
' CR_ExibeErros.
Option Strict Off
Option Explicit On

Imports ADODB
Imports VBLibrary
Partial Friend Class o76QuadroLotacao
	Implements IDisposable
	
	'===================================================================================================
	'Programa.: QLE_PreparaQuadro
	'Descriçao: Cria a Tabela temporária de apoio
	'===================================================================================================
	Public Sub QLE_PreparaQuadro(ByVal pQLPCompet As Integer)
		'INPUT    : pQLPCompet (Para averiguar se os planejados devem ser contabilizados)
		'OUTPUT   : Retorno do Metodo (Não retorna erro porque este procedimento e automatico)
		'Objetivo : Carregar as tabelas em memoria que iram criar o registro no arquivo temporario
		'------------------------------------------------------------------------------
		'Data...............: 01/08/02
		'Versao.............: 2.20.00
		'------------------------------------------------------------------------------
		Dim loop0 As New Stack(Of Integer)
		' Any runtime error from here on lands at QLE_PreparaQuadro_Error, including the
		' Err.Raise(3) of an empty loop0. The handler reports it, closes both recordsets and sets
		' mRetorno to 2.
		On Error GoTo QLE_PreparaQuadro_Error
		
		Dim pComando As String
		' rsExecSQLAux holds the source rows of the current step. rsExecSQLAux1 only holds the
		' lookup inside the shared block, so that lookup never moves the outer cursor.
		Dim rsExecSQLAux, rsExecSQLAux1 As ADODB.Recordset
		' CFSCompet chooses which columns the shared block writes: 0 for existing-staff figures, 1
		' for planned figures.
		Dim CFSCompet As Integer
		
		pComando = ""
		
		' These checks run before any SQL. Both return with mRetorno 2 and leave the tables
		' untouched.
		If mCnx Is Nothing Then
			Call CR77Lib.oErr.CR_ExibeErros(1002, "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		If mTipoBanco = -1 Then
			Call CR77Lib.oErr.CR_ExibeErros(1020, "", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 1)
			mRetorno = 2
			Exit Sub
		End If
		
		'-----------------------------------------------------------------------------------------
		'Inclusao de Registro- Limpeza do arquivo temporario
		pComando = "DELETE FROM CES_QL_TEMPORARIO"
		' Both temporary tables are emptied for this competence and company first, so rows from an
		' earlier run cannot survive into the merge below. pQLPCompet plays no part in this
		' cleanup.
		pComando = pComando & " WHERE Competencia=%" & CStr(mCompetencia)
		pComando = pComando & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With
		
		'------------------------------------------------------------------------------------------
		'Inclusao de Registro- Limpeza do arquivo temporario de Encargos
		pComando = "DELETE FROM CES_QL_TEMPORARIO_DET_ENC"
		pComando = pComando & " WHERE Competencia=%" & CStr(mCompetencia)
		pComando = pComando & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				mCnx.Execute(.CR_SQLGerado)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				mRetorno = 2
				Exit Sub
			End If
			
		End With
		
		'-----------------------------------------------------------------------------------------
		'1 - Primeiro canaliza os existentes que o usuario alterou, excluiu ou incluiu
		mRetorno = 2
		CFSCompet = 0
		
		pComando = "SELECT * FROM CES_QL_EXISTENTE"
		pComando = pComando & " WHERE Competencia=%" & CStr(mCompetencia)
		pComando = pComando & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				D_FechaRecordset(rsExecSQLAux)
				rsExecSQLAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				GoTo QLE_PreparaQuadro_Exit
			End If
			
		End With
		
		' For each existing row, push return code 1 and run the shared block at
		' QLE_PreparaQuadro_Continue2. Its Pop of 1 jumps back to QLE_PreparaQuadro_Begin0 to
		' advance the cursor. An empty result skips the loop.
		Do While Not rsExecSQLAux.EOF
			loop0.Push(1)
			GoTo QLE_PreparaQuadro_Continue2
QLE_PreparaQuadro_Begin0: 
			'-----------------------------------------------------------------------------------------
			'Verifica se o registro foi contabilizado pelo sistema ou não
			
			rsExecSQLAux.MoveNext()
			' Lets pending window messages run between rows during long loads.
			VB6Methods.DoEvents6()
		Loop 
		
		' From here the shared block writes planned columns. When a row with the same key already
		' exists, the block updates it instead of skipping it.
		CFSCompet = 1
		
		'--------------------------------------------------------------------------------------------------------
		'2 - Valida quadros planejados para lancar aquelas que não foram canalizadas
		pComando = "SELECT * FROM CES_QL_PLANEJADO"
		' Planned rows are read from competence pQLPCompet, but the shared block writes them under
		' mCompetencia. This merges planned figures of that competence into the current one.
		pComando = pComando & " WHERE Competencia=%" & CStr(pQLPCompet)
		pComando = pComando & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				D_FechaRecordset(rsExecSQLAux)
				rsExecSQLAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				GoTo QLE_PreparaQuadro_Exit
			End If
			
		End With
		
		' Same call pattern as step 1, with return code 2 so the Pop resumes at
		' QLE_PreparaQuadro_Begin1.
		Do While Not rsExecSQLAux.EOF
			loop0.Push(2)
			GoTo QLE_PreparaQuadro_Continue2
QLE_PreparaQuadro_Begin1: 
			rsExecSQLAux.MoveNext()
			VB6Methods.DoEvents6()
		Loop 
		
		'2a - obtem os encargos associados e grava a tabela temporaria
		pComando = "SELECT * FROM CES_QL_PLANEJADO_DET_ENC"
		pComando = pComando & " WHERE Competencia=%" & CStr(pQLPCompet)
		pComando = pComando & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				D_FechaRecordset(rsExecSQLAux)
				rsExecSQLAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				GoTo QLE_PreparaQuadro_Exit
			End If
			
		End With
		
		Do While Not rsExecSQLAux.EOF
			' Planned charge rows pass True as the second argument. ValorEncargo is first
			' formatted with ##0.00 and converted back with CDbl, so it is rounded to two
			' decimals: 10.456 becomes 10.46.
			Call D_DES.pGravaEncargosDet(2, True, mCompetencia, mCodEmpresa, CShort(VB6SpecialMethods.ByVal6(rsExecSQLAux("NroFilial").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodEmpresaLotacao").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodLotacao").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("TipoPessoa").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodEmpresacargo").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodCargo").Value)), CDbl(VB6Methods.Format6(rsExecSQLAux("ValorEncargo").Value, "##0.00", 0, 0)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodEncargo").Value)))
			rsExecSQLAux.MoveNext()
			VB6Methods.DoEvents6()
		Loop 
		
		' ===================================================================================================================
		'2b - obtem os encargos associados e grava a tabela temporaria dos Existentes
		pComando = "SELECT * FROM CES_QL_EXISTENTE_DET_ENC"
		pComando = pComando & " WHERE Competencia=%" & CStr(mCompetencia)
		pComando = pComando & " AND CodEmpresa=$[" & mCodEmpresa & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				D_FechaRecordset(rsExecSQLAux)
				rsExecSQLAux = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				GoTo QLE_PreparaQuadro_Exit
			End If
			
		End With
		
		Do While Not rsExecSQLAux.EOF
			' Existing charge rows pass False, and their ValorEncargo goes through without the
			' two-decimal rounding applied to planned rows.
			Call D_DES.pGravaEncargosDet(2, False, mCompetencia, mCodEmpresa, CShort(VB6SpecialMethods.ByVal6(rsExecSQLAux("NroFilial").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodEmpresaLotacao").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodLotacao").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("TipoPessoa").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodEmpresacargo").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodCargo").Value)), CDbl(VB6SpecialMethods.ByVal6(rsExecSQLAux("ValorEncargo").Value)), CStr(VB6SpecialMethods.ByVal6(rsExecSQLAux("CodEncargo").Value)))
			rsExecSQLAux.MoveNext()
			VB6Methods.DoEvents6()
		Loop 
		
		'====================================================================================================================
		mRetorno = 0
		
' Normal and failure exits both close and release the two recordsets here.
QLE_PreparaQuadro_Exit: 
		
		D_FechaRecordset(rsExecSQLAux)
		rsExecSQLAux = Nothing
		D_FechaRecordset(rsExecSQLAux1)
		rsExecSQLAux1 = Nothing
		Exit Sub
		
QLE_PreparaQuadro_Error: 
		
		' Reports the runtime error's own number and description, then forces the failure code.
		Call CR77Lib.oErr.CR_ExibeErros(Err.Number, Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
		D_FechaRecordset(rsExecSQLAux)
		D_FechaRecordset(rsExecSQLAux1)
		mRetorno = 2
		Exit Sub
		Resume 
' Shared per-row block, reached only by GoTo from the two loops while rsExecSQLAux is on the
' current row. It looks up the temporary row with the same competence, company, NroFilial,
' CodEmpresaLotacao, CodLotacao, TipoPessoa, CodEmpresaCargo and CodCargo.
QLE_PreparaQuadro_Continue2: 
		
		'----------------------------------------------------------------------------------------
		
		pComando = "SELECT * FROM CES_QL_TEMPORARIO"
		pComando = pComando & " WHERE Competencia = %" & mCompetencia
		pComando = pComando & " AND CodEmpresa =$[" & mCodEmpresa & "]"
		pComando = pComando & " AND NroFilial = %" & rsExecSQLAux("NroFilial").Value
		pComando = pComando & " AND CodEmpresaLotacao =$[" & rsExecSQLAux("CodEmpresaLotacao").Value & "]"
		pComando = pComando & " AND CodLotacao =$[" & rsExecSQLAux("CodLotacao").Value & "]"
		pComando = pComando & " AND TipoPessoa =$[" & rsExecSQLAux("TipoPessoa").Value & "]"
		pComando = pComando & " AND CodEmpresaCargo =$[" & rsExecSQLAux("CodEmpresacargo").Value & "]"
		pComando = pComando & " AND CodCargo =$[" & rsExecSQLAux("CodCargo").Value & "]"
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				D_FechaRecordset(rsExecSQLAux1)
				rsExecSQLAux1 = mCnx.Execute(.CR_SQLGerado, , 0)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				GoTo QLE_PreparaQuadro_Exit
			End If
			
		End With
		
		' No matching row, so one is inserted. With CFSCompet 0, the existing figures fill
		' Quantidade, Remuneracao, Encargos, Admissoes, Desligamentos and Afastamentos. With
		' CFSCompet 1, the planned Remuneracao, Encargos and Quantidade fill RemunPlanejada,
		' EncargosPlanejados and QuantPlanejada, and the other columns get the table's defaults.
		If rsExecSQLAux1.EOF Then 
			
			'-----------------------------------------------------------------------------------------
			'Inclusao de Registro
			
			pComando = "INSERT INTO CES_QL_TEMPORARIO ("
			
			pComando = pComando & "Competencia,"
			pComando = pComando & "CodEmpresa,"
			pComando = pComando & "NroFilial,"
			pComando = pComando & "CodEmpresaLotacao,"
			pComando = pComando & "CodLotacao,"
			pComando = pComando & "TipoPessoa,"
			pComando = pComando & "CodEmpresaCargo,"
			pComando = pComando & "CodCargo,"
			If CFSCompet = 0 Then
				pComando = pComando & "Quantidade,"
				pComando = pComando & "Remuneracao,"
				pComando = pComando & "Encargos,"
				pComando = pComando & "Admissoes,"
				pComando = pComando & "Desligamentos,"
				pComando = pComando & "Afastamentos"
			Else
				pComando = pComando & "RemunPlanejada,"
				pComando = pComando & "EncargosPlanejados,"
				pComando = pComando & "QuantPlanejada"
			End If
			
			pComando = pComando & ") VALUES ("
			
			pComando = pComando & "%" & CStr(mCompetencia) & ","
			pComando = pComando & "$[" & mCodEmpresa & "],"
			pComando = pComando & "%" & rsExecSQLAux("NroFilial").Value & ","
			pComando = pComando & "$[" & rsExecSQLAux("CodEmpresaLotacao").Value & "],"
			pComando = pComando & "$[" & rsExecSQLAux("CodLotacao").Value & "],"
			pComando = pComando & "$[" & rsExecSQLAux("TipoPessoa").Value & "],"
			pComando = pComando & "$[" & rsExecSQLAux("CodEmpresacargo").Value & "],"
			pComando = pComando & "$[" & rsExecSQLAux("CodCargo").Value & "]"
			
			' The value list must follow the column order chosen for the same CFSCompet above, or
			' values land in the wrong columns.
			If CFSCompet = 0 Then
				pComando = pComando & ",%" & rsExecSQLAux("Quantidade").Value
				pComando = pComando & ",#" & rsExecSQLAux("Remuneracao").Value
				pComando = pComando & ",#" & rsExecSQLAux("Encargos").Value
				pComando = pComando & ",%" & rsExecSQLAux("Admissoes").Value
				pComando = pComando & ",%" & rsExecSQLAux("Desligamentos").Value
				pComando = pComando & ",%" & rsExecSQLAux("Afastamentos").Value & ")"
			Else
				pComando = pComando & ",#" & rsExecSQLAux("Remuneracao").Value
				pComando = pComando & ",#" & rsExecSQLAux("Encargos").Value
				pComando = pComando & ",%" & rsExecSQLAux("Quantidade").Value & ")"
			End If
			
		Else
			' Example: step 1 inserted an existing row for filial 1, lotação L1, cargo C1 with
			' Quantidade 5. A planned row with that key and Quantidade 6 updates the row's
			' QuantPlanejada to 6, so one row carries both figures. A second existing row with an
			' already-present key is skipped, which keeps the first.
			If CFSCompet <> 0 Then
				
				'-----------------------------------------------------------------------------------------
				'Atualizacao de Registro
				
				pComando = "UPDATE CES_QL_TEMPORARIO"
				pComando = pComando & " SET RemunPlanejada= #" & rsExecSQLAux("Remuneracao").Value
				pComando = pComando & ",EncargosPlanejados=#" & rsExecSQLAux("Encargos").Value
				pComando = pComando & ",QuantPlanejada= %" & rsExecSQLAux("Quantidade").Value
				
				pComando = pComando & " WHERE Competencia = %" & CStr(mCompetencia)
				pComando = pComando & " AND CodEmpresa =$[" & mCodEmpresa & "]"
				pComando = pComando & " AND NroFilial = %" & rsExecSQLAux("NroFilial").Value
				pComando = pComando & " AND CodEmpresaLotacao =$[" & rsExecSQLAux("CodEmpresaLotacao").Value & "]"
				pComando = pComando & " AND CodLotacao =$[" & rsExecSQLAux("CodLotacao").Value & "]"
				pComando = pComando & " AND TipoPessoa =$[" & rsExecSQLAux("TipoPessoa").Value & "]"
				pComando = pComando & " AND CodEmpresaCargo =$[" & rsExecSQLAux("CodEmpresacargo").Value & "]"
				pComando = pComando & " AND CodCargo =$[" & rsExecSQLAux("CodCargo").Value & "]"
				
			Else
				' A skipped write still passes through the Pop below, which returns control to the
				' calling loop.
				GoTo QLE_PreparaQuadro_Continue3
			End If
		End If
		
		With CR77Lib.oSQL
			
			If .CR_Traduz(pComando, False) Then
				' Runs the translated INSERT or UPDATE. A translation failure reports the
				' generated text and exits with mRetorno 2.
				mCnx.Execute(.CR_SQLGerado, , -1)
			Else
				Call CR77Lib.oErr.CR_ExibeErros(1019, .CR_MsgErro & vbNewLine & .CR_SQLGerado, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly + MsgBoxStyle.ApplicationModal, "Método: QLE_PreparaQuadro", 0)
				mRetorno = 2
				GoTo QLE_PreparaQuadro_Exit
			End If
			
		End With
		
QLE_PreparaQuadro_Continue3: 
		
		' loop0 must hold the return code pushed by the calling loop. An empty stack raises error
		' 3, which is routed to the error handler.
		If loop0.Count = 0 Then
			Err.Raise(3)
		End If
		
		' The popped code picks the loop to resume: 1 continues the existing rows, 2 the planned
		' rows.
		Select Case loop0.Pop
			Case 1
				GoTo QLE_PreparaQuadro_Begin0
			Case 2
				GoTo QLE_PreparaQuadro_Begin1
		End Select
		
	End Sub
End Class
