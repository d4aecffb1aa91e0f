' Imports data from another program's database into the current one, using a
' Galnelia.Academia.ImportarBancos object built with the session. The user picks a source program
' in cboPROGRAMA, and that choice rebuilds the database type list, the restart step list and the
' enabled state of the access import option. Picking a database type then enables only the
' connection fields that type needs. cmdIMPORTAR_Click copies the fields into the importer, runs
' the import method chosen by the program index, and treats any returned text as an error. While
' that call blocks, Progresso events update the progress panel, and DoEvents lets the cancel
' button reach CancelarProcesso.
Imports Galnelia.Comum
Imports Galnelia.Academia
Public Class frmIMPORTAR_BANCOS

    ''' <summary>
    ''' WithEvents lets objIMPORTAR_Progresso receive the importer's Progresso event; the same
    ''' instance is reused for every import run while the form is open.
    ''' </summary>
    Private WithEvents objIMPORTAR As New Galnelia.Academia.ImportarBancos(DLLSessao)

    Private Sub cmdIMPORTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cmdIMPORTAR.Click

        ' For programs 2 and 4 the type list has no "Microsoft Access" entry, so the raw combo
        ' index is shifted by one to line up with the 0..4 mapping below. For example, with
        ' program 4 and "Firebird" at combo index 2, this gives 3, which is FirebirdServer.
        Dim selectedIndice As Integer = cboTIPO_BANCO.SelectedIndex
        If cboPROGRAMA.SelectedIndex = 2 Or cboPROGRAMA.SelectedIndex = 4 Then
            selectedIndice += 1
        End If

        Dim Mensagem As String

        ' The button is disabled and the wait cursor shown before the import call blocks the UI
        ' thread; both are restored at the end of this method.
        cmdIMPORTAR.Enabled = False
        Cursor.Current = Cursors.WaitCursor

        ' 0 is ADONet, which is the "Microsoft Access" slot when the list has one, then 1
        ' SQLServer, 2 OracleMS, 3 FirebirdServer and 4 SQLServerCE, matching the lists built in
        ' PreencheTiposBancos.
        If selectedIndice = 0 Then
            objIMPORTAR.BancoExterno = TiposBancoDeDados.ADONet
        ElseIf selectedIndice = 1 Then
            objIMPORTAR.BancoExterno = TiposBancoDeDados.SQLServer
        ElseIf selectedIndice = 2 Then
            objIMPORTAR.BancoExterno = TiposBancoDeDados.OracleMS
        ElseIf selectedIndice = 3 Then
            objIMPORTAR.BancoExterno = TiposBancoDeDados.FirebirdServer
        ElseIf selectedIndice = 4 Then
            objIMPORTAR.BancoExterno = TiposBancoDeDados.SQLServerCE
        End If

        objIMPORTAR.NomeBanco = txtBANCO.Text
        objIMPORTAR.Usuario = txtUSUARIO.Text
        objIMPORTAR.Senha = txtSENHA.Text
        objIMPORTAR.Servidor = txtSERVIDOR.Text
        objIMPORTAR.CaminhoFotos = txtCAMINHO_FOTO.Text
        objIMPORTAR.ImportarAcessos = chkIMPORTAR_ACESSOS.Checked

        ' Cancel is enabled here and disabled again by its own handler, so a cancel request is
        ' sent at most once per run.
        cmdCANCELAR.Enabled = True
        lblPROC_AVISO.Text = ""
        prbPROC.Value = 0
        pnlPROCESSANDO.Visible = True
        ' Refresh and DoEvents let the processing panel paint before the long synchronous import
        ' starts; without them it could stay blank until the call returns.
        pnlPROCESSANDO.Refresh()
        Application.DoEvents()

        Mensagem = ""
        ' Only programs 0, 3 and 4 take a restart step and line, which are the same programs for
        ' which AtivaImportaAcessos enables lnkREINICIO.
        If cboPROGRAMA.SelectedIndex = 0 Or cboPROGRAMA.SelectedIndex = 3 Then
            ' The step value is the position of the entry in cmbRE_PASSO, so the order of items in
            ' CorrigeComboReinicio decides which step an index selects.
            objIMPORTAR.PassoInicialImportacaoAcessos1x = Me.cmbRE_PASSO.SelectedIndex
            ' Passing a property ByRef makes VB copy the parsed value back into LinhaImportacao;
            ' on text that does not parse, TryParse yields 0, so the line becomes 0.
            Integer.TryParse(txtRE_LINHA.Text, objIMPORTAR.LinhaImportacao)

            If cboPROGRAMA.SelectedIndex = 0 Then
                Mensagem = objIMPORTAR.ImportarAcessoEmpresa1x
            Else
                Mensagem = objIMPORTAR.ImportarAcessoAcademia1x
            End If

        ElseIf cboPROGRAMA.SelectedIndex = 1 Then
            Mensagem = objIMPORTAR.ImportarPontoGalnelia4
        ElseIf cboPROGRAMA.SelectedIndex = 2 Then
            Mensagem = objIMPORTAR.ImportarAcessoNet
        ElseIf cboPROGRAMA.SelectedIndex = 4 Then

            objIMPORTAR.PassoInicialImportacaoDotNet = Me.cmbRE_PASSO.SelectedIndex
            Integer.TryParse(txtRE_LINHA.Text, objIMPORTAR.LinhaImportacao)

            Mensagem = objIMPORTAR.ImportarAcademiaNet
        End If

        ' The import methods report failure as non-empty text. A nonzero Length converts to True
        ' and shows the message as an error, while an empty string counts as success.
        If Mensagem.Length Then
            MsgBox(Mensagem, MsgBoxStyle.Critical)
        Else
            MsgBox("Importação concluída com êxito. Para que algumas configurações tenham efeito, será necessário reiniciar o sistema.", MsgBoxStyle.Information)
        End If

        pnlPROCESSANDO.Visible = False
        cmdIMPORTAR.Enabled = True
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Raised by the importer during the blocking import call. It shows the message plus a "step /
    ''' total" line, for example "Pessoas" followed by "15 / 200".
    ''' </summary>
    Private Sub objIMPORTAR_Progresso(ByVal Mensagem As String, ByVal Passo As Integer, ByVal Total As Integer) _
        Handles objIMPORTAR.Progresso

        lblPROC_AVISO.Text = Mensagem & Chr(13) & Chr(10) & Passo.ToString & " / " & Total.ToString
        ' Maximum is set before Value so the new step is checked against the current total rather
        ' than the previous one.
        prbPROC.Maximum = Total
        prbPROC.Value = Passo
        pnlPROCESSANDO.Refresh()
        ' DoEvents here is what lets clicks on cmdCANCELAR be processed while the import is still
        ' running.
        Application.DoEvents()

    End Sub

    Private Sub frmIMPORTAR_BANCOS_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) _
        Handles Me.FormClosing

        ' The processing panel is only visible during an import, so closing the form mid-run sends
        ' the same cancel request as the button.
        If pnlPROCESSANDO.Visible Then
            cmdCANCELAR_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub frmIMPORTAR_BANCOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles Me.Load

        ' The processing panel is centred and brought to the front so it covers the input controls
        ' while an import runs.
        CentralizaObjeto(pnlPROCESSANDO, Me)
        pnlPROCESSANDO.BringToFront()

        ' The order of these entries is what every SelectedIndex test in the form relies on: 0
        ' Acesso Empresa 1.x, 1 Ponto, 2 Acesso.Net, 3 Acesso Academia 1.x and 4 Academia.Net.
        With cboPROGRAMA.Items
            .Clear()
            .Add("Acesso Empresa 1.x")
            ' Only the caption changes with the application title; the entry stays at index 1,
            ' which cmdIMPORTAR_Click maps to ImportarPontoGalnelia4.
            If DLLSessao.TituloAplicacao = "Academia.Net" Then
                .Add("Ponto Galnelia 4")
            Else
                .Add("Sistema de Ponto")
            End If
            .Add("Acesso.Net")
            .Add("Acesso Academia 1.x")
            .Add("Academia.Net")
            ' Selecting index 3 raises cboPROGRAMA_SelectedIndexChanged, which already rebuilds
            ' the dependent lists; the calls below then run the same rebuilds once more.
            cboPROGRAMA.SelectedIndex = 3
        End With

        PreencheTiposBancos()

        ' The restart list must be filled before chkREINICIO_CheckedChanged runs, because that
        ' handler sets cmbRE_PASSO.SelectedIndex to 0, which needs at least one item.
        CorrigeComboReinicio()
        Me.Location = New Point(30, 30)

        ' Applies the unchecked restart state at startup: step and line inputs are disabled and
        ' reset to the first step and line "0".
        chkREINICIO_CheckedChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Rebuilds the list of starting steps for the selected program. Academia.Net gets translated
    ''' step names, while the other programs get a shared list. Program 3 adds its financial and
    ''' notice steps after "Acessos", so the shared steps keep the same indexes for programs 0 and
    ''' 3.
    ''' </summary>
    Private Sub CorrigeComboReinicio()
        With cmbRE_PASSO.Items
            .Clear()

            If cboPROGRAMA.SelectedIndex = 4 Then

                .Add(DLLSessao.TraduzPalavra("Ambientes", False, False))
                .Add(DLLSessao.TraduzPalavra("Modelos de Equipamentos", False, False))
                .Add(DLLSessao.TraduzPalavra("Equipamentos", False, False))
                .Add(DLLSessao.TraduzPalavra("Empresas", False, False))
                .Add(DLLSessao.TraduzPalavra("Feriados", False, False))
                .Add(DLLSessao.TraduzPalavra("Classificacoes", False, False))
                .Add(DLLSessao.TraduzPalavra("Bancos", False, False))
                .Add(DLLSessao.TraduzPalavra("Contas Correntes", False, False))
                .Add(DLLSessao.TraduzPalavra("Cheques", False, False))
                .Add(DLLSessao.TraduzPalavra("Usuários", False, False))
                .Add(DLLSessao.TraduzPalavra("Plantas Baixas", False, False))
                .Add(DLLSessao.TraduzPalavra("Números Especiais", False, False))
                .Add(DLLSessao.TraduzPalavra("Layout de Acesso Pessoal", False, False))
                .Add(DLLSessao.TraduzPalavra("Processos", False, False))
                .Add(DLLSessao.TraduzPalavra("Eventos Registros", False, False))
                .Add(DLLSessao.TraduzPalavra("Agendamento de Comunicação", False, False))
                .Add(DLLSessao.TraduzPalavra("Câmeras", False, False))
                .Add(DLLSessao.TraduzPalavra("Eventos Imagens", False, False))
                .Add(DLLSessao.TraduzPalavra("Horários", False, False))
                .Add(DLLSessao.TraduzPalavra("Níveis de acesso", False, False))
                .Add(DLLSessao.TraduzPalavra("Estados Civis", False, False))
                .Add(DLLSessao.TraduzPalavra("Filtro de Pessoas", False, False))
                .Add(DLLSessao.TraduzPalavra("Tipos de Fotos", False, False))
                .Add(DLLSessao.TraduzPalavra("Pessoas", False, False))
                .Add(DLLSessao.TraduzPalavra("Arquivos Fotos", False, False))
                .Add(DLLSessao.TraduzPalavra("Biometrias", False, False))
                .Add(DLLSessao.TraduzPalavra("Veículos", False, False))
                .Add(DLLSessao.TraduzPalavra("Perguntas Adicionais", False, False))
                .Add(DLLSessao.TraduzPalavra("Liberações Extras", False, False))
                .Add(DLLSessao.TraduzPalavra("Bloqueios extras", False, False))
                .Add(DLLSessao.TraduzPalavra("Histórico de Números", False, False))
                .Add(DLLSessao.TraduzPalavra("Funções de Equipamentos", False, False))
                .Add(DLLSessao.TraduzPalavra("Acessos", False, False))

                .Add(DLLSessao.TraduzPalavra("Anamnese", False, False))
                .Add(DLLSessao.TraduzPalavra("Questões Anamnese", False, False))
                .Add(DLLSessao.TraduzPalavra("Alternativas Anamnese", False, False))
                .Add(DLLSessao.TraduzPalavra("Respostas Anamnese", False, False))
                .Add(DLLSessao.TraduzPalavra("Tipos de Serviços", False, False))
                .Add(DLLSessao.TraduzPalavra("Serviços", False, False))
                .Add(DLLSessao.TraduzPalavra("Pessoas x Serviços", False, False))
                .Add(DLLSessao.TraduzPalavra("Boletos", False, False))
                .Add(DLLSessao.TraduzPalavra("Layouts de Boletos", False, False))
                .Add(DLLSessao.TraduzPalavra("Histórico de Boletos", False, False))
                .Add(DLLSessao.TraduzPalavra("Ficha de Inscrição", False, False))
                .Add(DLLSessao.TraduzPalavra("Tipos de Produtos", False, False))
                .Add(DLLSessao.TraduzPalavra("Produtos", False, False))
                .Add(DLLSessao.TraduzPalavra("Estoque", False, False))
                .Add(DLLSessao.TraduzPalavra("Contas a Receber", False, False))
                .Add(DLLSessao.TraduzPalavra("Contas a Pagar", False, False))
                .Add(DLLSessao.TraduzPalavra("Turmas", False, False))
                .Add(DLLSessao.TraduzPalavra("Turmas x Pessoas", False, False))
                .Add(DLLSessao.TraduzPalavra("Agendas", False, False))
                .Add(DLLSessao.TraduzPalavra("Exercícios", False, False))
                .Add(DLLSessao.TraduzPalavra("Fichas de Treino", False, False))
                .Add(DLLSessao.TraduzPalavra("Fichas de Avaliação", False, False))

            Else


                .Add("Usuários")
                .Add("Ambientes")
                .Add("Equipamentos")
                .Add("Consistências")
                .Add("Empresas")
                .Add("Classificações")
                .Add("Horários")
                .Add("Niveis de acesso")
                .Add("Estados Civis")
                .Add("Pessoas")
                .Add("Estruturas")
                .Add("Biometria")
                .Add("Acessos")
                If cboPROGRAMA.SelectedIndex = 3 Then
                    .Add("Serviços")
                    .Add("Pessoas x Serviços")
                    .Add("Contas a Receber")
                    .Add("Credores")
                    .Add("Contas a Pagar")
                    .Add("Feriados")
                    .Add("Avisos")
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Adapts the connection fields to the chosen database type, using the same offset as
    ''' cmdIMPORTAR_Click. Labels and the browse button are first reset to the server layout, so
    ''' each branch only states how it differs.
    ''' </summary>
    Private Sub cboTIPO_BANCO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles cboTIPO_BANCO.SelectedIndexChanged

        Dim indice As Integer = cboTIPO_BANCO.SelectedIndex
        If cboPROGRAMA.SelectedIndex = 2 Or cboPROGRAMA.SelectedIndex = 4 Then
            indice += 1
        End If

        Label4.Text = DLLSessao.TraduzPalavra("Servidor", False, False)
        lblNOME_BANCO.Text = DLLSessao.TraduzPalavra("Nome do banco", False, False)
        btnABRIR.Enabled = False
        btnABRIR.Top = txtSERVIDOR.Top

        txtSERVIDOR.Enabled = True

        ' Access: the file path goes in txtSERVIDOR, relabelled as a path. Name, user and password
        ' are cleared so stale values are not sent to the importer.
        If indice = 0 Then
            Label4.Text = DLLSessao.TraduzPalavra("Caminho", False, False)
            txtBANCO.Enabled = False
            txtBANCO.Text = ""
            txtUSUARIO.Enabled = False
            txtUSUARIO.Text = ""
            txtSENHA.Enabled = False
            txtSENHA.Text = ""
            btnABRIR.Enabled = True
        ElseIf indice = 1 Then

            txtBANCO.Enabled = True
            txtUSUARIO.Enabled = True
            txtSENHA.Enabled = True

        ElseIf indice = 2 Then
            txtBANCO.Enabled = False
            txtBANCO.Text = ""
            txtUSUARIO.Enabled = True
            txtSENHA.Enabled = True

        ElseIf indice = 3 Then
            lblNOME_BANCO.Text = DLLSessao.TraduzPalavra("Caminho do banco", False, False)
            txtBANCO.Enabled = True
            txtUSUARIO.Enabled = True
            txtSENHA.Enabled = True
            btnABRIR.Top = txtBANCO.Top
            btnABRIR.Enabled = True
        ElseIf indice = 4 Then
            lblNOME_BANCO.Text = DLLSessao.TraduzPalavra("Caminho do banco", False, False)
            txtBANCO.Enabled = True
            txtUSUARIO.Enabled = False
            txtSENHA.Enabled = False
            txtSERVIDOR.Enabled = False
            btnABRIR.Top = txtBANCO.Top
            btnABRIR.Enabled = True
        End If

        ' Re-evaluated here because the access import option also depends on the database type
        ' index.
        AtivaImportaAcessos()
    End Sub

    Private Sub btnABRIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnABRIR.Click

        ' Same offset as cmdIMPORTAR_Click, so the file filter matches the type actually selected.
        Dim selectedIndice As Integer = cboTIPO_BANCO.SelectedIndex
        If cboPROGRAMA.SelectedIndex = 2 Or cboPROGRAMA.SelectedIndex = 4 Then
            selectedIndice += 1
        End If

        Dim openFd As New OpenFileDialog

        If selectedIndice = 0 Then
            openFd.Filter = DLLSessao.TraduzPalavra("Arquivo DAT", False, False) & " (*.dat)|*.dat|" & DLLSessao.TraduzPalavra("Todos os arquivos", False, False) & " (*.*)|*.*"
        ElseIf selectedIndice = 3 Then
            openFd.Filter = DLLSessao.TraduzPalavra("Arquivo FDB", False, False) & " (*.fdb)|*.fdb|" & DLLSessao.TraduzPalavra("Todos os arquivos", False, False) & " (*.*)|*.*"
        ElseIf selectedIndice = 4 Then
            openFd.Filter = DLLSessao.TraduzPalavra("Arquivo SDF", False, False) & " (*.sdf)|*.sdf|" & DLLSessao.TraduzPalavra("Todos os arquivos", False, False) & " (*.*)|*.*"
        End If

        If openFd.ShowDialog = DialogResult.OK Then
            ' Only the Access type keeps its file path in txtSERVIDOR; the file-based types 3 and
            ' 4 keep it in txtBANCO, matching the fields enabled in
            ' cboTIPO_BANCO_SelectedIndexChanged.
            If selectedIndice = 0 Then
                txtSERVIDOR.Text = openFd.FileName
            Else
                txtBANCO.Text = openFd.FileName
            End If
        End If

        openFd.Dispose()

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub cmdCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCANCELAR.Click
        ' Disabling first keeps a second click from issuing another cancel; DoEvents then lets the
        ' running import's event loop see the request.
        cmdCANCELAR.Enabled = False
        objIMPORTAR.CancelarProcesso()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Builds the database type list for the selected program. Programs 2 and 4 start at SQL
    ''' Server, which is why the other handlers add one to the index. SQL Server CE is offered only
    ''' when the session itself is not on SQL Server CE, so that list has three or four entries.
    ''' </summary>
    Private Sub PreencheTiposBancos()
        Dim tiposBanco As String()

        If cboPROGRAMA.SelectedIndex = 2 Or cboPROGRAMA.SelectedIndex = 4 Then
            Dim tiposBancoProg As New List(Of String)

            tiposBancoProg.Add("Microsoft SQL Server")
            tiposBancoProg.Add("Oracle")
            tiposBancoProg.Add("Firebird")

            If Not DLLSessao.TipoBancoDeDados = TiposBancoDeDados.SQLServerCE Then
                tiposBancoProg.Add("SQL Server CE")
            End If

            tiposBanco = tiposBancoProg.ToArray
        ElseIf cboPROGRAMA.SelectedIndex = 3 Then
            tiposBanco = New String() {"Microsoft Access", "Microsoft SQL Server"}
        Else
            tiposBanco = New String() {"Microsoft Access", "Microsoft SQL Server", "Oracle"}
        End If

        ' Replacing the DataSource and selecting the first entry can raise
        ' cboTIPO_BANCO_SelectedIndexChanged, which refreshes the connection fields for the new
        ' list.
        cboTIPO_BANCO.DataSource = tiposBanco
        cboTIPO_BANCO.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Sets which options apply to the current program and type. This uses the raw type index, with
    ''' no offset, so for programs 0 and 3 index 0 is Access, where the access import option is
    ''' turned off.
    ''' </summary>
    Private Sub AtivaImportaAcessos()

        If cboPROGRAMA.SelectedIndex = 0 Or cboPROGRAMA.SelectedIndex = 3 Or cboPROGRAMA.SelectedIndex = 4 Then
            Me.lnkREINICIO.Enabled = True
        Else
            Me.lnkREINICIO.Enabled = False
        End If

        Dim habilitar As Boolean

        If (cboPROGRAMA.SelectedIndex = 0 Or cboPROGRAMA.SelectedIndex = 3) _
               And cboTIPO_BANCO.SelectedIndex <> 0 Then
            habilitar = True
        End If

        If cboPROGRAMA.SelectedIndex = 2 Or cboPROGRAMA.SelectedIndex = 4 Then
            habilitar = True
        End If

        chkIMPORTAR_ACESSOS.Enabled = habilitar

        ' Unchecking the disabled box ensures cmdIMPORTAR_Click never passes ImportarAcessos =
        ' True for a combination that does not allow it.
        If Not habilitar Then
            chkIMPORTAR_ACESSOS.Checked = False
        End If

    End Sub

    Private Sub cboPROGRAMA_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPROGRAMA.SelectedIndexChanged

        ' AtivaImportaAcessos runs before the type list is rebuilt, so it first sees the previous
        ' type index. The type change raised by PreencheTiposBancos can then run it again with the
        ' new list.
        CorrigeComboReinicio()
        AtivaImportaAcessos()
        PreencheTiposBancos()

    End Sub

    Private Sub chkREINICIO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkREINICIO.CheckedChanged

        If chkREINICIO.Checked Then
            Me.cmbRE_PASSO.Enabled = True
            Me.txtRE_LINHA.Enabled = True
        Else
            Me.cmbRE_PASSO.Enabled = False
            Me.cmbRE_PASSO.SelectedIndex = 0
            Me.txtRE_LINHA.Enabled = False
            Me.txtRE_LINHA.Text = "0"
        End If

    End Sub

    Private Sub SecBOTAO2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SecBOTAO2.Click

        Me.pnlREINICIO.Visible = False

    End Sub

    Private Sub lnkREINICIO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkREINICIO.LinkClicked

        ' The restart options panel is centred over the form each time it is opened;
        ' SecBOTAO2_Click hides it again without changing the chosen values.
        CentralizaObjeto(Me.pnlREINICIO, Me)
        Me.pnlREINICIO.Visible = True

    End Sub
End Class
