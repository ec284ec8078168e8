Imports Xunit

''' <summary>Rules of the shared-library stand-ins that the program's jobs rest on.</summary>
Public Class CRStandInTests

    <Fact>
    Public Sub Licenca_sempre_recusa()
        TestSession.Abre()
        TestSession.Resposta = MsgBoxResult.Yes
        Assert.False(CR_f77VerificaLicenca(0, 0))
        Assert.Single(TestSession.Mensagens)
        Assert.False(fBuscaChaveClienteNaMitadex())
        Assert.False(fVerificaChaveCripto())
    End Sub

    <Fact>
    Public Sub ChecaUsrPriv_nivel_zero_passa_e_restrito_segue_a_string()
        TestSession.Abre()
        HSIS.UsrNivel = 0
        Assert.True(CR_f76ChecaUsrPriv("", CRSegMgr80.crEnumPrivilegios.crPrivExclusao, 0))

        HSIS.UsrNivel = 2
        Assert.True(CR_f76ChecaUsrPriv("LR", CRSegMgr80.crEnumPrivilegios.crPrivLeitura, 1))
        Assert.True(CR_f76ChecaUsrPriv("LR", crPrvImprime, 1))
        Assert.False(CR_f76ChecaUsrPriv("LR", PRIV_INC, 1))
        Assert.False(CR_f76ChecaUsrPriv("", CRSegMgr80.crEnumPrivilegios.crPrivLeitura, 1))
        Assert.Empty(TestSession.Mensagens)

        ' Mode 0 tells the user.
        Assert.False(CR_f76ChecaUsrPriv("LR", CRSegMgr80.crEnumPrivilegios.crPrivAlteracao, 0))
        Assert.Single(TestSession.Mensagens)
    End Sub

    <Fact>
    Public Sub RecursoSistema_le_os_privilegios_do_usuario()
        TestSession.Abre()
        TestSession.Sql("DELETE FROM CR_RECURSO_USUARIO WHERE CodUsuario IN ('RTESTE','OUTRO')",
                        "INSERT INTO CR_RECURSO_USUARIO (NroModulo, CodUsuario, CodRecurso, Privilegio) VALUES (15,'RTESTE','QLPLANEJ','LA'), (15,'RTESTE','CARGO','LAIE'), (5,'RTESTE','ROTAT','L'), (15,'OUTRO','RELAT','R')")
        Dim lidos As New Dictionary(Of String, String)
        Dim r As New CRSegMgr80.RecursoSistema
        r.NroModulo = 15
        r.CodUsuario = "rteste"
        r.BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaDirigida)
        Do While r.Retorno = CRSegMgr80.crEnumRetorno.crOK
            lidos.Add(r.ItemID, r.PrivilegioIndividual)
            r.BuscaProximo(CRSegMgr80.crEnumModoBusca.crBuscaDirigida)
        Loop
        Assert.Equal(CRSegMgr80.crEnumRetorno.crFim, r.Retorno)
        Assert.Equal(2, lidos.Count)
        Assert.Equal("LA", lidos("QLPLANEJ"))
        Assert.Equal("LAIE", lidos("CARGO"))

        ' A user without rows: no item, and not an error.
        r.CodUsuario = "NINGUEM"
        r.BuscaRecurso(CRSegMgr80.crEnumModoBusca.crBuscaDirigida)
        Assert.Equal(CRSegMgr80.crEnumRetorno.crFim, r.Retorno)
        TestSession.Sql("DELETE FROM CR_RECURSO_USUARIO WHERE CodUsuario IN ('RTESTE','OUTRO')")
    End Sub

    <Fact>
    Public Sub IniciaEmpresa_carrega_as_empresas_donas_do_descritor()
        TestSession.Abre("T91")
        TestSession.Sql("DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa IN ('T91','T92')",
                        "INSERT INTO EMPRESA_DESCRITOR (dcrCodEmpresa, dcrCodEmpCargo, dcrCodEmpLotac, dcrCodEmpRubrica) VALUES ('T91','000','T90',NULL)")
        Assert.True(CR_f77IniciaEmpresa())
        Assert.Equal("000", P_EmpCargo)
        Assert.Equal("T90", P_EmpLotac)
        Assert.Equal("T91", P_EmpRubrica)
        Assert.Equal("T91", P_EmpTpFolha)

        ' A company without a descriptor is refused.
        HSIS.CodEmpresa = "T92"
        Assert.False(CR_f77IniciaEmpresa())
        Assert.Single(TestSession.Mensagens)
        TestSession.Sql("DELETE FROM EMPRESA_DESCRITOR WHERE dcrCodEmpresa IN ('T91','T92')")
    End Sub

End Class
