' Saves the person currently edited in the form: it checks the input, copies every control into
' one person record, and inserts it or updates it through the Pessoas data class. Any failure code
' the data layer returns becomes a translated message that points at the matching control, and
' some messages first open the panel that holds it. Only after the main record is stored does it
' work out the person id. With that id it rewrites the dependent data: services, photos, vehicles,
' extra levels, schedules per function and classes. Most of that dependent data is rebuilt by
' deleting the old links and inserting them again.
Imports System.Windows.Forms
Imports Galnelia.Academia.Pessoas
Imports Galnelia.Comum

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

#Region " CÓDIGO DO USUÁRIO "

#Region " BIOMETRIA "

#Region " FUNÇÕES DE USO GERAL DO SISTEMA BIOMÉTRICO (FIM) "

#End Region

#Region " EVENTOS E SUBS DA INTERFACE "

#End Region

#End Region

#Region " BOTÕES DO LISTVIEW "

#End Region

    ''' <summary>
    ''' Returns True when the person and the dependent data were written, or when restri_alt makes
    ''' the form skip saving; returns False when a check, a confirmation or the data layer stops the
    ''' save. When it returns False the person record may still be unsaved, but nothing after the
    ''' main save has run.
    ''' </summary>
    Private Function EnviaDados() As Boolean

        ' With restri_alt set, the method reports success at once and writes nothing, so callers
        ' treat a read-only form as saved.
        If restri_alt Then Return True

        ' Local checks in Consiste_Dados run before any data object is created; a failure there
        ' ends the save with nothing written.
        If Consiste_Dados() = False Then Return False

        Dim Cons = New Comum.Consultas(DLLSessao)
        Dim DadosPessoas As New Galnelia.Academia.Pessoas(DLLSessao)
        ' Fields are assigned straight onto this variable after Nothing, so any field not set
        ' below keeps its starting default when sent to the data layer.
        Dim Dado_Pessoa As stuPESSOA = Nothing

        ' Holds the relay flags that are later turned into a single string by c7X.RetornaString
        ' and stored in H7xConfig.
        Dim config7xpes As Henry7x.Config7xPessoa = Nothing
        Dim c7X = New Comum.Henry7x(DLLSessao)
        Dim Classificacoes = New Comum.Classificacoes(DLLSessao)
#Region "PESSOAS"
        ' The flag is cleared before the check, so the service requirement is tested once per
        ' click on the finish action and not on later saves from other paths.
        If clicou_concluir Then

            clicou_concluir = False

            ' The save stops when the chosen classification demands services and the person has no
            ' row in pessoas_servicos; for a new person xID_PESSOA is still 0, so the lookup finds
            ' no row.
            If Classificacoes.VerificaExigirServicos(cboCLASSIF.SelectedValue) AndAlso Cons.TemRegistros("select pessoa_id from pessoas_servicos where pessoa_id = " & xID_PESSOA.ToString(), 0) = False Then
                MsgBox(DLLSessao.TraduzPalavra("Para utilizar a classificação") + " '" + cboCLASSIF.Text + "' " + DLLSessao.TraduzPalavra("é necessário vincular a pessoa a um serviço"), MsgBoxStyle.Exclamation)
                ' Opens the services screen through its own click handler, passing no sender or
                ' arguments, so the user can link a service before trying again.
                lnkSERVICOS_LinkClicked(Nothing, Nothing)
                Return False
            End If

        End If

        ' These defaults stay in place unless the person is Ativo and the combos have a selection.
        ' A Bloqueado person is therefore saved with schedule 1 and level 1. EstadoCivilID keeps
        ' Integer.MinValue unless the marital-status combo has text.
        Dado_Pessoa.HorarioID = 1
        Dado_Pessoa.NivelID = 1
        Dado_Pessoa.EstadoCivilID = Integer.MinValue
        Dado_Pessoa.NIdentificador = txtMATRICULA.Text
        Dado_Pessoa.Nome = txtNOME.Text
        Dado_Pessoa.EmpresaID = cboEMPRESA.SelectedValue
        Dado_Pessoa.ClassificacaoID = cboCLASSIF.SelectedValue
        Dado_Pessoa.NFolha = txtFOLHA.Text
        ' The combo index order must stay 0 Ativo, 1 Bloqueado, 2 Livre, 3 Desligado. With no
        ' selection (-1), Estado keeps its default value.
        Select Case cboESTADO.SelectedIndex
            Case 0
                Dado_Pessoa.Estado = TipoEstadoPessoa.Ativo
            Case 1
                Dado_Pessoa.Estado = TipoEstadoPessoa.Bloqueado
            Case 2
                Dado_Pessoa.Estado = TipoEstadoPessoa.Livre
            Case 3
                Dado_Pessoa.Estado = TipoEstadoPessoa.Desligado
        End Select

        ' Only an active person takes schedule and level from the combos; a combo with no
        ' selection (index -1) leaves the default of 1.
        If Dado_Pessoa.Estado = TipoEstadoPessoa.Ativo Then

            If cboHORARIO.SelectedIndex <> -1 Then
                Dado_Pessoa.HorarioID = cboHORARIO.SelectedValue
            End If

            If cboNIVEL.SelectedIndex <> -1 Then
                Dado_Pessoa.NivelID = cboNIVEL.SelectedValue
            End If

        End If

        ' The confirmation shows only when the state moves into Desligado from a different
        ' estado_antigo. Saving a person who is already Desligado asks nothing, and answering No
        ' aborts the whole save.
        If Dado_Pessoa.Estado = TipoEstadoPessoa.Desligado And (estado_antigo <> TipoEstadoPessoa.Desligado) Then

            If MsgBox(
                    DLLSessao.TraduzPalavra("Configurar o estado para 'Desligado' irá fazer a pessoa ficar invisível no sistema. Tem certeza que deseja continuar?"),
                    MsgBoxStyle.YesNo + MsgBoxStyle.Question) <> MsgBoxResult.Yes Then

                Return False

            End If

        End If

        ' Each date mask that does not parse, an empty mask included, is stored as
        ' DateTime.MinValue. The text is converted to a date only when IsDate accepts it.
        If IsDate(mskDATA_INI.Text) Then
            Dado_Pessoa.ValidadeDataIni = mskDATA_INI.Text
        Else
            Dado_Pessoa.ValidadeDataIni = System.DateTime.MinValue
        End If
        If IsDate(mskDATA_FIM.Text) Then
            Dado_Pessoa.ValidadeDataFim = mskDATA_FIM.Text
        Else
            Dado_Pessoa.ValidadeDataFim = System.DateTime.MinValue
        End If

        ' Unlike the dates, an invalid or empty hour leaves the field at its starting default
        ' instead of setting an explicit minimum.
        If IsDate(mskHORA_INI.Text) Then
            Dado_Pessoa.ValidadeHoraIni = mskHORA_INI.Text
        End If
        If IsDate(mskHORA_FIM.Text) Then
            Dado_Pessoa.ValidadeHoraFim = mskHORA_FIM.Text
        End If

        Dado_Pessoa.Obs = txtOBS.Text
        Dado_Pessoa.SemDigital = chkN_DIGITAL.Checked
        Dado_Pessoa.Master = chkMASTER.Checked
        Dado_Pessoa.Endereco = txtENDERECO.Text
        Dado_Pessoa.Bairro = txtBAIRRO.Text
        Dado_Pessoa.Cidade = txtCIDADE.Text
        Dado_Pessoa.UF = txtESTADO.Text

        ' The masked text equals this pattern when no digit was typed; in that case Cep keeps its
        ' default instead of storing the placeholder.
        If mskCEP.Text <> "_____-___" Then
            Dado_Pessoa.Cep = mskCEP.Text
        End If

        Dado_Pessoa.Telefone = txtTELEFONE.Text
        Dado_Pessoa.Celular = txtCELULAR.Text
        Dado_Pessoa.EMail = txtEMAIL.Text

        Dado_Pessoa.RG = txtRG.Text
        If IsDate(mskEXPEDICAO.Text) Then
            Dado_Pessoa.RGExped = mskEXPEDICAO.Text
        Else
            Dado_Pessoa.RGExped = System.DateTime.MinValue
        End If
        Dado_Pessoa.RGSSP = txtSSP.Text
        Dado_Pessoa.CPF = txtCPF.Text
        Dado_Pessoa.NomePai = txtPAI.Text
        Dado_Pessoa.NomeMae = txtMAE.Text

        Dado_Pessoa.Cargo = txtCARGO.Text
        Dado_Pessoa.EmpresaNome = txtNOME_EMPRESA.Text
        Dado_Pessoa.EmpresaFone = txtEMPRESA_FONE.Text
        Dado_Pessoa.Ramal = txtEMPRESA_RAMAL.Text
        If IsDate(mskNASCIMENTO.Text) Then
            Dado_Pessoa.Nascimento = mskNASCIMENTO.Text
        Else
            Dado_Pessoa.Nascimento = System.DateTime.MinValue
        End If

        ' Index 1 is the only choice that saves a non-male person; index 0 and no selection (-1)
        ' both save SexoMasculino as True.
        If cboSEXO.SelectedIndex = 1 Then
            Dado_Pessoa.SexoMasculino = False
        Else
            Dado_Pessoa.SexoMasculino = True
        End If

        ' The combo text is tested instead of SelectedIndex, so a combo showing any text sends its
        ' SelectedValue and an empty one keeps Integer.MinValue.
        If cboESTADO_CIVIL.Text.Length <> 0 Then
            Dado_Pessoa.EstadoCivilID = cboESTADO_CIVIL.SelectedValue
        End If

        ' A filter is saved only when its label has text and its combo has text; otherwise its
        ' Filtro ID keeps the record default.
        If lblFILTRO1.Text <> "" Then
            If cboFILTRO1.Text.Length <> 0 Then Dado_Pessoa.Filtro1ID = cboFILTRO1.SelectedValue
        End If
        If lblFILTRO2.Text <> "" Then
            If cboFILTRO2.Text.Length <> 0 Then Dado_Pessoa.Filtro2ID = cboFILTRO2.SelectedValue
        End If
        If lblFILTRO3.Text <> "" Then
            If cboFILTRO3.Text.Length <> 0 Then Dado_Pessoa.Filtro3ID = cboFILTRO3.SelectedValue
        End If
        If lblFILTRO4.Text <> "" Then
            If cboFILTRO4.Text.Length <> 0 Then Dado_Pessoa.Filtro4ID = cboFILTRO4.SelectedValue
        End If
        If lblFILTRO5.Text <> "" Then
            If cboFILTRO5.Text.Length <> 0 Then Dado_Pessoa.Filtro5ID = cboFILTRO5.SelectedValue
        End If

        Dado_Pessoa.Pais = txtNACIONALIDADE.Text
        Dado_Pessoa.Naturalidade = txtNATURALIDADE.Text
        Dado_Pessoa.Pais = txtNACIONALIDADE.Text
        Dado_Pessoa.NProvisorio = txtPROVISORIO.Text
        If IsDate(mskPROVISORIO_INICIO.Text) Then
            Dado_Pessoa.ProvisorioInicio = mskPROVISORIO_INICIO.Text
        Else
            Dado_Pessoa.ProvisorioInicio = System.DateTime.MinValue
        End If
        If IsDate(mskPROVISORIO_FIM.Text) Then
            Dado_Pessoa.ProvisorioFim = mskPROVISORIO_FIM.Text
        Else
            Dado_Pessoa.ProvisorioFim = System.DateTime.MinValue
        End If

        ' The three relay checkboxes are packed into the Henry7x config and serialized, so adding
        ' a relay here also needs the matching field in that config.
        config7xpes.Rele1 = chk7XRELE1.Checked
        config7xpes.Rele2 = chk7XRELE2.Checked
        config7xpes.Rele3 = chk7XRELE3.Checked
        Dado_Pessoa.H7xConfig = c7X.RetornaString(config7xpes)

        If cboPROC_LIBERADO.Text.Length <> 0 Then
            Dado_Pessoa.ProcessoLiberadoID = cboPROC_LIBERADO.SelectedValue
        End If
        If cboPROC_NEGADO.Text.Length <> 0 Then
            Dado_Pessoa.ProcessoNegadoID = cboPROC_NEGADO.SelectedValue
        End If

        ' A hidden checkbox always saves False, whatever state it was left in.
        If chkNAO_UTILIZAR_TECLADO.Visible Then
            Dado_Pessoa.NaoUtilizarTeclado = chkNAO_UTILIZAR_TECLADO.Checked
        Else
            Dado_Pessoa.NaoUtilizarTeclado = False
        End If

        Dado_Pessoa.GerarBoletoAutomaticamente = chkGERAR_AUTO_COBRANCA.Checked

        Dado_Pessoa.UsarEnderecoCobranca = chkUSAR_ENDERECO_COBRANCA.Checked
        ' The boleto account is copied with no emptiness check, unlike the process combos above,
        ' so whatever SelectedValue holds is sent, including nothing.
        Dado_Pessoa.ContaBoletoID = cboCONTA_BOLETO.SelectedValue

        Dado_Pessoa.CobrancaBairro = txtCOBRANCA_BAIRRO.Text
        Dado_Pessoa.CobrancaCEP = txtCOBRANCA_CEP.Text
        Dado_Pessoa.CobrancaCidade = txtCOBRANCA_CIDADE.Text
        Dado_Pessoa.CobrancaEndereco = txtCOBRANCA_ENDERECO.Text
        Dado_Pessoa.CobrancaUF = txtCOBRANCA_ESTADO.Text

        Dado_Pessoa.SenhaConsumo = txtSENHA_CONSUMO.Text

        ' An id of 0 marks a person not yet stored, so the record is inserted; any other id
        ' updates that row.
        Dim resultadoEnvio As ResultadoGravacaoPessoa
        If xID_PESSOA = 0 Then
            resultadoEnvio = DadosPessoas.IncluirPessoa(Dado_Pessoa)
        Else
            resultadoEnvio = DadosPessoas.AlterarPessoa(xID_PESSOA, Dado_Pessoa)
        End If

        ' Each failure code gets one translated message and a control to focus. Field names that
        ' are configurable come from RetornaNomeCampo with a fallback text. Cases for hidden areas
        ' (provisional number, billing, consumption) make their panel visible before or after the
        ' message so the focused control can be seen.
        Select Case resultadoEnvio
            Case ResultadoGravacaoPessoa.NomeVazio
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " " + DLLSessao.TraduzPalavra("nome") + " " + DLLSessao.TraduzPalavra("corretamente"), False, txtNOME)
                Exit Select
            Case ResultadoGravacaoPessoa.BairroCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Bairro") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtBAIRRO)
                Exit Select
            Case ResultadoGravacaoPessoa.CargoCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Cargo") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtCARGO)
                Exit Select
            Case ResultadoGravacaoPessoa.CelularCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Celular") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtCELULAR)
                Exit Select
            Case ResultadoGravacaoPessoa.CepCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("CEP") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, mskCEP)
                Exit Select
            Case ResultadoGravacaoPessoa.CidadeCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Cidade") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtCIDADE)
                Exit Select
            Case ResultadoGravacaoPessoa.ClassificacaoIDVazia
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " " + "'" + DLLSessao.TraduzPalavra("Classificação") + "'", False, cboCLASSIF)
                Exit Select
            Case ResultadoGravacaoPessoa.CPFCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Cpf") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtCPF)
                Exit Select
            Case ResultadoGravacaoPessoa.EmailCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("E-Mail") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtEMAIL)
                Exit Select
            Case ResultadoGravacaoPessoa.EmpresaFoneCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Fone da Empresa") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtEMPRESA_FONE)
                Exit Select
            Case ResultadoGravacaoPessoa.EmpresaIDVazia
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " " + "'" + DLLSessao.TraduzPalavra("Empresa") + "'", False, cboEMPRESA)
                Exit Select
            Case ResultadoGravacaoPessoa.EmpresaNomeCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nome da Empresa") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtNOME_EMPRESA)
                Exit Select
            Case ResultadoGravacaoPessoa.EnderecoCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Endereço") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtENDERECO)
                Exit Select
            Case ResultadoGravacaoPessoa.EstadoCivilIDVazio
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " " + "'" + DLLSessao.TraduzPalavra("Estado Civil") + "'", True, cboESTADO_CIVIL)
                Exit Select
            Case ResultadoGravacaoPessoa.HorarioIDVazio
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " " + "'" + DLLSessao.TraduzPalavra("Horário") + "'", False, cboHORARIO)
                Exit Select
            Case ResultadoGravacaoPessoa.InconsistenciaDatasProvisorio
                pnlPROVISORIO.Visible = True
                ' The configurable field name is joined inside the TraduzPalavra call, so the
                ' whole phrase, name included, is looked up as one translation key.
                Mens_erro(DLLSessao.TraduzPalavra("Inconsistência nas datas do " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório")), False, mskPROVISORIO_INICIO)
                Exit Select
            Case ResultadoGravacaoPessoa.InconsistenciaDatasValidade
                Mens_erro(DLLSessao.TraduzPalavra("Inconsistência nas datas de validade"), False, mskDATA_INI)
                Exit Select
            Case ResultadoGravacaoPessoa.NaturalidadeCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Naturalidade") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtNATURALIDADE)
                Exit Select
            Case ResultadoGravacaoPessoa.NFolhaCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, txtFOLHA)
                Exit Select
            Case ResultadoGravacaoPessoa.NFolhaJaExistente
                Mens_erro(DLLSessao.TraduzPalavra("Já existe uma pessoa cadastrada com este") + " " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório"), False, txtFOLHA)
                Exit Select
            Case ResultadoGravacaoPessoa.NIdentificadorCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")) + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, txtMATRICULA)
                Exit Select
            Case ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNIdentificador
                Mens_erro(DLLSessao.TraduzPalavra("Já existe uma pessoa cadastrada com este") + " " + DLLSessao.TraduzPalavra(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")), False, txtMATRICULA)
                Exit Select
            Case ResultadoGravacaoPessoa.NIdentificadorJaExistenteEmNProvisorio
                Mens_erro(DLLSessao.TraduzPalavra("Já existe uma pessoa cadastrada com este") + " " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " em " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório"), False, txtPROVISORIO)
                Exit Select
            Case ResultadoGravacaoPessoa.NivelIDVazio
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " " + "'Nível'", False, cboNIVEL)
                Exit Select
            Case ResultadoGravacaoPessoa.NomeCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nome") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, txtNOME)
                Exit Select
            Case ResultadoGravacaoPessoa.NomeMaeCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nome da Mãe") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtMAE)
                Exit Select
            Case ResultadoGravacaoPessoa.NomePaiCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Nome do Pai") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtPAI)
                Exit Select
            Case ResultadoGravacaoPessoa.NProvisorioCaracsInvalidos
                pnlPROVISORIO.Visible = True
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, txtPROVISORIO)
                Exit Select
            Case ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNIdentificador
                pnlPROVISORIO.Visible = True
                Mens_erro(DLLSessao.TraduzPalavra("Esse " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower + " já está sendo utilizado") + " " + DLLSessao.TraduzPalavra("como") + " " + DLLSessao.TraduzPalavra(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")), False, txtPROVISORIO)
                Exit Select
            Case ResultadoGravacaoPessoa.NProvisorioJaExistenteEmNProvisorio
                pnlPROVISORIO.Visible = True
                Mens_erro(DLLSessao.TraduzPalavra("Esse " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório").ToLower + " já está sendo utilizado"), False, txtPROVISORIO)
                Exit Select
            Case ResultadoGravacaoPessoa.OBSCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Obs") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, txtOBS)
                Exit Select
            Case ResultadoGravacaoPessoa.PaisCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("País") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtNACIONALIDADE)
                Exit Select
            Case ResultadoGravacaoPessoa.RamalCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Ramal") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtEMPRESA_RAMAL)
                Exit Select
            Case ResultadoGravacaoPessoa.RegistroNaoEncontrado
                Mens_erro(DLLSessao.TraduzPalavra("Registro não encontrado"), False, Nothing)
                Exit Select
            Case ResultadoGravacaoPessoa.RGCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("RG") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtRG)
                Exit Select
            Case ResultadoGravacaoPessoa.RGJaExistente
                Mens_erro(DLLSessao.TraduzPalavra("Já existe um registro com o RG informado"), True, txtRG)
                Exit Select
            Case ResultadoGravacaoPessoa.RGSSPCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("SSP") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtSSP)
                Exit Select
            Case ResultadoGravacaoPessoa.SenhaCaracsInvalidos

                Exit Select
            Case ResultadoGravacaoPessoa.TelefoneCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Telefone") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtTELEFONE)
                Exit Select
            Case ResultadoGravacaoPessoa.UFCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("UF") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), True, txtESTADO)
                Exit Select
            Case ResultadoGravacaoPessoa.UsuarioNaoEncontrado
                Mens_erro(DLLSessao.TraduzPalavra("Usuário não encontrado"), False, Nothing)
            Case ResultadoGravacaoPessoa.ValidadeHoraFimCaracsInvalidos

            Case ResultadoGravacaoPessoa.ValidadeHoraIniCaracsInvalidos

            Case ResultadoGravacaoPessoa.NFolhaVazio
                Mens_erro(DLLSessao.TraduzPalavra("Preencha o campo") + " '" + DLLSessao.TraduzPalavra(DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")) + "' " + DLLSessao.TraduzPalavra("corretamente"), True, txtFOLHA)
                Exit Select
            Case ResultadoGravacaoPessoa.NIdentificadorIgualProvisorio
                Mens_erro(DLLSessao.TraduzPalavra("O") + " " + lblN_IDENTIFICADOR.Text + " " + DLLSessao.TraduzPalavra("deve ser diferente de") + " " + lblPROVISORIO.Text, False, txtMATRICULA)
                Exit Select
            Case ResultadoGravacaoPessoa.CobrancaBairroCaracsInvalidos
                ' Billing errors pass no control to Mens_erro and instead open the additional and
                ' billing panels, then focus the field themselves, because those controls sit in
                ' panels that may be hidden.
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Bairro") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, Nothing)
                pnlADICIONAIS.Visible = True
                pnlCOBRANCA.Visible = True
                txtCOBRANCA_BAIRRO.Focus()
                Exit Select
            Case ResultadoGravacaoPessoa.CobrancaCEPCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("CEP") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, Nothing)
                pnlADICIONAIS.Visible = True
                pnlCOBRANCA.Visible = True
                txtCOBRANCA_CEP.Focus()
                Exit Select
            Case ResultadoGravacaoPessoa.CobrancaCidadeCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Cidade") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, Nothing)
                pnlADICIONAIS.Visible = True
                pnlCOBRANCA.Visible = True
                txtCOBRANCA_CIDADE.Focus()
                Exit Select
            Case ResultadoGravacaoPessoa.CobrancaEnderecoCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Endereco") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, Nothing)
                pnlADICIONAIS.Visible = True
                pnlCOBRANCA.Visible = True
                txtCOBRANCA_ENDERECO.Focus()
                Exit Select
            Case ResultadoGravacaoPessoa.CobrancaEstadoCaracsInvalidos
                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Estado") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, Nothing)
                pnlADICIONAIS.Visible = True
                pnlCOBRANCA.Visible = True
                txtCOBRANCA_ESTADO.Focus()
                Exit Select
            Case ResultadoGravacaoPessoa.PerigoDigitaisCadastradas
                Mens_erro(DLLSessao.TraduzPalavra("Não é possível limpar o campo") + " " + DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório") + " " + DLLSessao.TraduzPalavra("enquanto houver biometrias cadastradas para esta pessoa."), False, Nothing)
                Exit Select
            Case ResultadoGravacaoPessoa.SenhaConsumoCaracteresInvalidos
                ' Both panels are brought to the front and shown before the message, so the
                ' consumption password box is on screen when Mens_erro gets it.
                pnlADICIONAIS.BringToFront()
                pnlADICIONAIS.Visible = True

                pnlCONSUMO.BringToFront()
                pnlCONSUMO.Visible = True

                Mens_erro(DLLSessao.TraduzPalavra("O campo") + " '" + DLLSessao.TraduzPalavra("Senha Consumo") + "' " + DLLSessao.TraduzPalavra("contém caracteres inválidos") + Chr(13) + MsgCaracteresInvalidos(), False, txtSENHA_CONSUMO)
                Exit Select
        End Select

        ' Every result other than OK stops here, including codes that matched a case with no
        ' message, so nothing below runs after a failed save.
        If resultadoEnvio <> ResultadoGravacaoPessoa.OK Then Return False

        'Seta id da Pessoa
        If txtMATRICULA.ReadOnly And txtMATRICULA.Text = "(" + DLLSessao.TraduzPalavra("Automático") + ")" Then

            ' When the identifier is generated automatically, the new id is read back and the
            ' number the database assigned is loaded into the textbox. A later save then shows and
            ' sends the real value instead of the automatic placeholder text.
            xID_PESSOA = DadosPessoas.RetornaUltimoID

            Dim tabelaDados = Cons.RetornaTabela("select n_identificador from pessoas where id = " & xID_PESSOA.ToString, 0)
            txtMATRICULA.Text = tabelaDados.Rows(0)(0).ToString
            tabelaDados.Dispose()

        End If

        ' A new person whose identifier was typed by hand gets its id here. Every step below
        ' depends on xID_PESSOA, so this must run before them.
        If xID_PESSOA = 0 Then xID_PESSOA = DadosPessoas.RetornaUltimoID
        GC.Collect()

        'exclui os serviços da pessoa quando ela mudar de tipo
        If xID_PESSOA <> 0 And cboCLASSIF.SelectedValue = 1 Then
            Dim pesServ = New Comum.PessoasServicos(DLLSessao)
            pesServ.ExcluirPessoaServico(xID_PESSOA)
        End If

        If xID_PESSOA <> 0 Then
            ' arrFOTOS and mudouFoto are indexed in step with the rows of the photo combo's
            ' DataTable. Only rows marked as changed are written, and a changed row with no image
            ' sends Nothing to SalvaFoto.
            Dim dtFOTOS As DataTable = cboFOTOS.DataSource
            Dim bmp As Bitmap
            Dim i As Integer
            For i = 0 To dtFOTOS.Rows.Count - 1
                If arrFOTOS(i) Is Nothing Then
                    bmp = Nothing
                Else
                    ' A copy of the stored image is passed to SalvaFoto and disposed at the end of
                    ' the iteration, so SalvaFoto must be finished with it when it returns.
                    bmp = New Bitmap(arrFOTOS(i))
                End If

                If mudouFoto(i) Then
                    DadosPessoas.SalvaFoto(xID_PESSOA, dtFOTOS.Rows(i)("id"), bmp)
                End If
                If bmp IsNot Nothing Then bmp.Dispose()

            Next
        End If

        ' Vehicle links are rebuilt only while the vehicles link is visible. Every existing link
        ' is removed, then one link is added for each id found in veiculos.
        If xID_PESSOA <> 0 And lnkVEICULOS.Visible Then
            Dim veic = New Comum.Veiculos(DLLSessao)
            Using dtVeiculos = Cons.RetornaTabela("select veiculo_id from pessoas_veiculos where pessoa_id = " & xID_PESSOA.ToString, 0)
                For Each dtRow As DataRow In dtVeiculos.Rows
                    veic.ApagaVeiculosPessoas(dtRow("veiculo_id"), xID_PESSOA)
                Next
            End Using

            If String.IsNullOrEmpty(veiculos) = False Then
                ' The veiculos text is placed right after "in", so it must already be a
                ' parenthesized id list such as "(3,7)". Ids that no longer exist in veiculos are
                ' dropped by the query.
                Using dtVeic = Cons.RetornaTabela("select id from veiculos where id in " + veiculos, 0)
                    For Each dtRow As DataRow In dtVeic.Rows
                        veic.IncluiVeiculosPessoas(dtRow("id"), xID_PESSOA)
                    Next
                End Using
            End If

        End If

        If xID_PESSOA <> 0 Then
            ' Extra levels are always cleared. They are re-added only when the checkbox is ticked
            ' and the level combo is enabled, so otherwise the person ends with no extra levels.
            DadosPessoas.ApagarNiveisPessoa(xID_PESSOA)

            If chkOUTROS_NIVEIS.Checked And cboNIVEL.Enabled Then
                For Each r As DataRow In dtOUTROS_NIVEIS.Rows
                    DadosPessoas.IncluirNivelPessoa(xID_PESSOA, r("id"))
                Next
            End If
        End If

        ' Unlike the blocks around it, this one is gated on the grid having rows, not on the id.
        ' An empty grid leaves the stored function schedules untouched, while a filled grid
        ' replaces them all.
        If dgvFUNCOES_HORARIOS.Rows.Count <> 0 Then

            Dim horarios = New Academia.Horarios(DLLSessao)

            DadosPessoas.ApagaHorarioFuncao(xID_PESSOA)

            For Each r As DataGridViewRow In dgvFUNCOES_HORARIOS.Rows
                ' Rows set to NENHUM_HORARIO are skipped, so choosing that option removes the
                ' function's schedule. Other rows turn the schedule name shown in the combo back
                ' into an id through RetornaID.
                If r.Cells("combo_horario").Value.ToString <> NENHUM_HORARIO Then
                    DadosPessoas.IncluiHorarioFuncao(xID_PESSOA, horarios.RetornaID(r.Cells("combo_horario").Value.ToString), r.Cells("funcao_id").Value)
                End If
            Next

        End If

        If xID_PESSOA <> 0 Then

            Dim turmas = New Comum.Turmas(DLLSessao)
            ' Class links are always deleted first. Only a person whose classification is not 1
            ' gets the rows of dtTURMAS back, so switching to classification 1 and saving removes
            ' all classes.
            turmas.ExcluirPessoasTurmas(xID_PESSOA)

            If cboCLASSIF.SelectedValue <> 1 Then
                For Each r As DataRow In dtTURMAS.Rows
                    turmas.IncluirPessoaTurma(xID_PESSOA, r("id"))
                Next
            End If

        End If

#End Region

        ' Reached only after the main record and all dependent data were written, which tells the
        ' caller the form may close or continue.
        Return True
    End Function


#End Region

End Class
