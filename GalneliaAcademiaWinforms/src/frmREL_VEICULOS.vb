' Collects vehicle report filters, then builds and shows a Stimulsoft report. On load, the window
' is moved and the combo boxes are filled from distinct vehicle brands, models and colours, and
' from company and classification lists that are narrowed by the current user's restrictions. Each
' combo gets a synthetic "all" row at index 0, meaning no filter. A person can be chosen through
' the search dialog, and the chosen code is kept in the text box's Tag. On OK, every selection is
' copied into a stuREL_VEICULOS structure, and the report type index picks both the data method
' and the embedded template.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmREL_VEICULOS

#Region "Eventos do Form"
    Private Sub frmREL_VEICULOS_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmREL_VEICULOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        Me.EncheCombos()
    End Sub
#End Region

#Region "Ajusta tela"
    Private Sub AjustaTela()

        Me.Location = New Point(10, 10)

    End Sub

#End Region

#Region "Enche Combos"
    Private Sub EncheCombos()
        Dim objDLT As New Galnelia.Comum.Consultas(modPRINCIPAL.DLLSessao)
        Dim objDLU As New Galnelia.Comum.Usuarios(modPRINCIPAL.DLLSessao)
        Dim tabela As DataTable
        Dim linha As DataRow
        Dim WHERE As String

        tabela = objDLT.RetornaTabela("select distinct marca from veiculos order by marca", 0, False)
        linha = tabela.NewRow
        linha("marca") = "Todas"
        tabela.Rows.InsertAt(linha, 0)

        Me.cboMARCA.DataSource = tabela
        Me.cboMARCA.DisplayMember = "marca"
        Me.cboMARCA.SelectedIndex = 0


        tabela = objDLT.RetornaTabela("select distinct modelo from veiculos order by modelo", 0, False)
        linha = tabela.NewRow
        linha("modelo") = "Todos"
        tabela.Rows.InsertAt(linha, 0)

        Me.cboMODELO.DataSource = tabela
        Me.cboMODELO.DisplayMember = "modelo"
        Me.cboMODELO.SelectedIndex = 0


        tabela = objDLT.RetornaTabela("select distinct cor from veiculos order by cor", 0, False)
        linha = tabela.NewRow
        linha("cor") = "Todas"
        tabela.Rows.InsertAt(linha, 0)

        Me.cboCOR.DataSource = tabela
        Me.cboCOR.DisplayMember = "cor"
        Me.cboCOR.SelectedIndex = 0

        'Restrições para empresas --------------------------------------------------------
        WHERE = objDLU.RetornaRestricoesEmpresas(modPRINCIPAL.DLLSessao.DadosUsuario.ID)
        ' The restriction text is placed directly after "where id in", so it must already be a
        ' parenthesised id list. If it is empty or Nothing, no WHERE clause is added and every
        ' company is listed.
        If Not String.IsNullOrEmpty(WHERE) Then WHERE = " where id in " + WHERE

        tabela = objDLT.RetornaTabela("select id, nome from empresas" + WHERE + " order by nome", 0, False)
        linha = tabela.NewRow
        linha("nome") = "Todas"
        ' The "all" row carries id 0 because btnOK reads SelectedValue through CInt. Choosing
        ' "Todas" therefore sends 0 as EmpresaID, and the same holds for ClassificacaoID below.
        linha("id") = 0
        tabela.Rows.InsertAt(linha, 0)

        Me.cboEMPRESA.DataSource = tabela
        Me.cboEMPRESA.DisplayMember = "nome"
        Me.cboEMPRESA.ValueMember = "id"
        Me.cboEMPRESA.SelectedIndex = 0
        '---------------------------------------------------------------------------------

        'Restrições para classificações ------------------------------------------------------
        WHERE = objDLU.RetornaRestricoesClassif(modPRINCIPAL.DLLSessao.DadosUsuario.ID)
        If Not String.IsNullOrEmpty(WHERE) Then WHERE = " where id in " + WHERE

        tabela = objDLT.RetornaTabela("select id, descricao from classificacoes" + WHERE + " order by descricao", 0, False)
        linha = tabela.NewRow
        linha("descricao") = "Todas"
        linha("id") = 0
        tabela.Rows.InsertAt(linha, 0)

        Me.cboCLASSIFICACAO.DataSource = tabela
        Me.cboCLASSIFICACAO.DisplayMember = "descricao"
        Me.cboCLASSIFICACAO.ValueMember = "id"
        Me.cboCLASSIFICACAO.SelectedIndex = 0
        '-------------------------------------------------------------------------------------

        Me.cboTIPO_REL.DataSource = New String() {"Listagem Simples",
                                                  "Veículos agrupado por pessoas",
                                                  "Pessoas agrupado por veículos"
                                                  }
        Me.cboTIPO_REL.SelectedIndex = 0

    End Sub

#End Region

#Region "Botões da tela"
    Private Sub btnPROCURA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURA.Click
        ' A return of 0 is treated as no selection, which leaves the current person untouched.
        ' Otherwise the name is shown and the code is kept in Tag, which is where btnOK reads
        ' PessoaID from.
        Dim codigo As Integer = modPRINCIPAL.AbrePessoasProcura(False, False, 0)
        If codigo <> 0 Then
            Dim objDLP As New Galnelia.Academia.Pessoas(modPRINCIPAL.DLLSessao)
            Me.txtPESSOA.Text = objDLP.RetornaNome(codigo)
            Me.txtPESSOA.Tag = codigo
        End If
    End Sub

    Private Sub btnPESSOA_LIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESSOA_LIMPAR.Click
        Me.txtPESSOA.Text = ""
        ' Clearing Tag as well as Text means the next report receives Nothing as PessoaID instead
        ' of a stale code.
        Me.txtPESSOA.Tag = Nothing
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' OK is disabled while the report is produced to prevent a second run. The Finally block
        ' re-enables it even when loading or showing throws.
        Me.btnOK.Enabled = False

        Dim objDLR As Relatorios
        Dim dados As Relatorios.stuRELATORIO
        Dim param_REL As Relatorios.stuREL_VEICULOS

        param_REL = New Relatorios.stuREL_VEICULOS
        param_REL.Placa = Me.txtPLACA.Text
        ' Index 0 is the inserted "all" row, so an empty string is sent. Any other index sends the
        ' displayed text as the filter value.
        If Me.cboMARCA.SelectedIndex > 0 Then
            param_REL.Marca = Me.cboMARCA.Text
        Else
            param_REL.Marca = ""
        End If
        If Me.cboMODELO.SelectedIndex > 0 Then
            param_REL.Modelo = Me.cboMODELO.Text
        Else
            param_REL.Modelo = ""
        End If
        If Me.cboCOR.SelectedIndex > 0 Then
            param_REL.Cor = Me.cboCOR.Text
        Else
            param_REL.Cor = ""
        End If
        param_REL.PessoaID = Me.txtPESSOA.Tag
        param_REL.PessoaNome = Me.txtPESSOA.Text
        param_REL.EmpresaID = CInt(Me.cboEMPRESA.SelectedValue)
        param_REL.EmpresaNome = Me.cboEMPRESA.Text
        param_REL.ClassificacaoID = CInt(Me.cboCLASSIFICACAO.SelectedValue)
        param_REL.ClassificacaoNome = Me.cboCLASSIFICACAO.Text

        objDLR = New Galnelia.Academia.Relatorios(modPRINCIPAL.DLLSessao)
        dados = New Relatorios.stuRELATORIO
        Dim REL As Stimulsoft.Report.StiReport = New Stimulsoft.Report.StiReport

        Try
            If Me.cboTIPO_REL.SelectedIndex = 0 Then
                dados = objDLR.DtRelVeiculosListagemSimples(param_REL)
                REL.Load(My.Resources.rel_veiculos_listagem_simples)
            ElseIf Me.cboTIPO_REL.SelectedIndex = 1 Then
                dados = objDLR.DtRelVeiculosAgrupado(param_REL, 0)
                REL.Load(My.Resources.rel_veiculos_agrupado_veiculos)
                ' Only the grouped templates get the NomeNFolha variable. Its value is the
                ' configured field label, or "Nº Provisório" when none is configured, in upper
                ' case.
                REL.Dictionary.Variables("NomeNFolha").Value = modPRINCIPAL.DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper()
            ElseIf Me.cboTIPO_REL.SelectedIndex = 2 Then
                dados = objDLR.DtRelVeiculosAgrupado(param_REL, 1)
                REL.Load(My.Resources.rel_veiculos_agrupado_pessoas)
                REL.Dictionary.Variables("NomeNFolha").Value = modPRINCIPAL.DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper()
            End If
            ' Data is registered under the name "datatable", which the templates must use.
            ' Synchronize runs after RegData so the dictionary reflects the registered data, and
            ' SubTitulo is set after that.
            REL.RegData("datatable", dados.DT)
            REL.Dictionary.Synchronize()
            REL.Dictionary.Variables("SubTitulo").Value = dados.Subtitulo

            ' Logo and application settings are applied before Show. The Finally block then
            ' disposes the report whether or not an exception occurred.
            Galnelia.Comum.modPUBLICO.ConfiguraRelatorio(REL, dados.Logo, modPRINCIPAL.DLLSessao.CaminhoApp, modPRINCIPAL.NomePrograma, False)
            REL.Show(True)

        Finally
            If Not REL Is Nothing Then
                REL.Dispose()
                REL = Nothing
            End If
            Me.btnOK.Enabled = True
        End Try

    End Sub

#End Region

End Class
