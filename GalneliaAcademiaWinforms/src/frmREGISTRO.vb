''' <summary>
''' Shows and edits the system registration settings (people tier, equipment count, validity mode
''' and mini-access flag) and registers pending products, either with a typed key or through an
''' online request. CarregaDados is the central refresh. It asks objREG for pending registrations,
''' turns any failure status into a translated message and opens the configuration panel, or else
''' fills the grid, and then builds txtINFO from the company row and the stored settings. Load
''' chooses between that refresh and the configuration panel, and saving the settings or registering
''' successfully calls CarregaDados again. The grid rows and txtINFO feed the report preview, the
''' PDF export and the text file, while cmdOK_Click runs the online flow as a series of HTTP queries
''' whose pipe-separated replies PreencheDataTable parses.
''' </summary>
Public Class frmREGISTRO
    ''' <summary>
    ''' Single instance built with the session when the form is constructed; every settings read,
    ''' save, registration and pending-list query in this form goes through it.
    ''' </summary>
    Dim objREG As Galnelia.Comum.RegistroSistema = New Galnelia.Comum.RegistroSistema(DLLSessao)

    ''' <summary>
    ''' Hides the panel without saving; the controls keep their edited values until btnCONFIG_Click
    ''' reloads them from objREG.
    ''' </summary>
    Private Sub btnCONFIG_CANCELAR_Click(sender As Object, e As EventArgs) Handles btnCONFIG_CANCELAR.Click
        pnlCONFIG.Visible = False
    End Sub

    ''' <summary>
    ''' Refreshes the whole registration view. The grid, the name, number and key boxes are cleared
    ''' and registering is disabled before the status is read, so a failing status never leaves old
    ''' rows selectable.
    ''' </summary>
    Private Sub CarregaDados()
        Dim mQTD_EQUIPAMENTO As Integer
        Dim mDATA_VALIDADE As Date
        Dim mREGISTRO_VALIDADE, mREGISTRO_MENSALIDADE, mMINI_ACESSO As Boolean
        Dim registros As New DataTable()
        ' The pending rows are filled into registros and a status is returned; the table is bound
        ' only when the status matches none of the error cases below.
        Dim situacao As Galnelia.Comum.RegistroSistema.SituacoesRegistro = objREG.RetornaRegistrosPendentes(registros)
        Dim SERIAL_HD As String

        dgvGRADE.DataSource = Nothing
        txtNOME.Text = ""
        txtNREG.Text = ""
        txtCHAVE.Text = ""
        btnREGISTRAR.Enabled = False
        Dim ERRO As String = ""
        ' Each known error status gets its own translated message; any other status falls to the
        ' Else branch and binds the grid.
        If situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.ErroAoCriarDLL Then
            ERRO = DLLSessao.TraduzPalavra("Houve um erro ao utilizar a DLL de registro. O registro não pode ser verificado", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.ErroAoConectar Then
            ERRO = DLLSessao.TraduzPalavra("Houve um erro ao conectar com o banco de dados. O registro não pode ser verificado", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.RegistroNaoConfigurado Then
            ERRO = DLLSessao.TraduzPalavra("O registro ainda não foi configurado corretamente, faça a configuração para poder registrar o sistema", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.LimiteEquipamentosExcedido Then
            ERRO = DLLSessao.TraduzPalavra("O limite de equipamentos foi excedido, configure o registro para suportar mais equipamentos ou exclua alguns", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.LimitePessoasExcedido Then
            ERRO = DLLSessao.TraduzPalavra("O limite de pessoas foi excedido, configure o registro para suportar mais pessoas ou exclua algumas", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.LimiteVisitantesExcedido Then
            ERRO = DLLSessao.TraduzPalavra("O limite de visitantes foi excedido, configure o registro para suportar mais visitantes ou exclua alguns", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.ValidadeExcedida Then
            ERRO = DLLSessao.TraduzPalavra("A validade do registro foi excedida", False, False)
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.DataDoWindowsAlterada Then
            ERRO = DLLSessao.TraduzPalavra("A data do Windows foi alterada para uma data anterior à que estava sendo " & _
                   "utilizada. Isto não pode ocorrer quando se usa registro com validade. Será necessário reconfigurar e " & _
                   "registrar o sistema novamente.", False, False)
            ' Besides the message, this status clears the stored registration through objREG, so
            ' the settings and registration must be done again.
            objREG.LimparRegistro()
        ElseIf situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.LimiteDeTentativasExcedido Then
            ERRO = DLLSessao.TraduzPalavra("O limite de tentativas de registro foi excedido. O registro não pode ser verificado", False, False)
        Else
            ' Columns 0 and 1 are hidden; btnREGISTRAR_Click reads them by index as person and
            ' product, while RowEnter reads columns 2 and 3 as name and number, so the column
            ' order of the pending table matters.
            With dgvGRADE
                .DataSource = registros
                .Columns(0).Visible = False
                .Columns(1).Visible = False
                .Columns(2).Width = 350
                .Columns(3).Width = 320

                ' Making the first cell of row 0 current lets RowEnter fill the name and number
                ' boxes and enable registering; an empty table leaves the button disabled.
                If .Rows.Count <> 0 Then
                    .CurrentCell = .Rows(0).Cells(2)
                    .Focus()
                End If
            End With
            DLLSessao.TraduzGrid(dgvGRADE, False)
        End If

        ' A message box appears only after the form has been shown (tela_exibida is set in Shown),
        ' except for the changed Windows date, which is always reported. In every error case the
        ' configuration panel is opened.
        If ERRO.Length <> 0 Then
            If tela_exibida OrElse situacao = Galnelia.Comum.RegistroSistema.SituacoesRegistro.DataDoWindowsAlterada Then
                MsgBox(DLLSessao.TraduzPalavra(ERRO, False, False), MsgBoxStyle.Critical)
            End If
            ' Called with Nothing arguments; it reloads the configuration controls from objREG,
            ' shows the panel and repeats the non-administrator warning.
            btnCONFIG_Click(Nothing, Nothing)
        End If

        Dim sb As New System.Text.StringBuilder
        Dim Consulta As New Comum.Consultas(DLLSessao)
        ' Only the company with id 1 is read; when that row is missing, txtINFO simply starts at
        ' the people line.
        Dim dadoEMPRESA As DataTable = Consulta.RetornaTabela("select nome, cnpj from empresas where id = 1", 0, False)

        If dadoEMPRESA.Rows.Count <> 0 Then
            sb.Append(DLLSessao.TraduzPalavra("Empresa", False, False) & ": ")
            sb.Append(dadoEMPRESA.Rows(0).Item(0))
            sb.AppendLine("")

            sb.Append(DLLSessao.TraduzPalavra("CNPJ", False, False) & ": ")
            sb.Append(dadoEMPRESA.Rows(0).Item(1))
            sb.AppendLine("")
        End If
        dadoEMPRESA.Dispose()

        Dim PESSOAS As Galnelia.Comum.RegistroSistema.TiposQuantidadesPessoas

        ' Returns False when no settings are stored, and in that case only the company lines reach
        ' txtINFO.
        If objREG.RetornaConfigRegistro(PESSOAS, mQTD_EQUIPAMENTO, mQTD_EQUIPAMENTO, mREGISTRO_VALIDADE, mDATA_VALIDADE, mMINI_ACESSO, mREGISTRO_MENSALIDADE) Then
            sb.Append(DLLSessao.TraduzPalavra("Nº de Pessoas", False, False) & ": ")
            ' The people tier is shown through the combo's display text. The enum is passed as its
            ' integer code in text, and when nothing ends up selected the first item is used. This
            ' also changes the combo selection that btnCONFIG_OK_Click later saves.
            Procura_Item_Combo(cboPESSOAS, CType(PESSOAS, Integer).ToString)
            If cboPESSOAS.SelectedIndex = -1 Then
                cboPESSOAS.SelectedIndex = 0
            End If
            sb.AppendLine(cboPESSOAS.Text)

            sb.Append(DLLSessao.TraduzPalavra("Nº de Equipamentos", False, False) & ": ")
            sb.Append(mQTD_EQUIPAMENTO)
            sb.AppendLine("")

            ' A default Date means no validity date, so the line is left out for the normal
            ' registration mode.
            If mDATA_VALIDADE <> Nothing Then
                sb.Append(DLLSessao.TraduzPalavra("Validade", False, False) & ": ")
                sb.Append(mDATA_VALIDADE.ToString("dd/MM/yyyy"))
                sb.AppendLine("")
            End If

            sb.Append(DLLSessao.TraduzPalavra("HD Serial:", False, False) & " ")
            ' When objREG allows running without a disk serial, "0" is used; otherwise the serial
            ' from Serial_HD is turned into hexadecimal text.
            If objREG.PermiteSemHD() Then
                SERIAL_HD = "0"
            Else
                SERIAL_HD = Hex(Galnelia.Comum.modPUBLICO.Serial_HD(DLLSessao.CaminhoApp))
            End If

            ' Short values are padded to 8 digits and then printed as two groups of 4. For
            ' example, "1A2B3C" becomes "001A2B3C" and appears as "001A-2B3C"; "0" appears as
            ' "0000-0000".
            If SERIAL_HD.Length <> 8 Then
                SERIAL_HD = SERIAL_HD.PadLeft(8, "0"c)
            End If
            sb.Append(SERIAL_HD.Substring(0, 4))
            sb.Append("-")
            sb.AppendLine(SERIAL_HD.Substring(4, 4))
        End If

        txtINFO.Text = sb.ToString
    End Sub

    Private Sub frmREGISTRO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' Lays out and translates the screen, then uses the stored settings to decide whether there is
    ''' anything to show.
    ''' </summary>
    Private Sub frmREGISTRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()

        Dim mQTD_EQUIPAMENTO As Integer
        Dim mDATA_VALIDADE As Date
        Dim mREGISTRO_VALIDADE, mREGISTRO_MENSALIDADE, mMINI_ACESSO As Boolean
        Dim mqtdPessoas As Galnelia.Comum.RegistroSistema.TiposQuantidadesPessoas
        ' NADA ends up True only when settings exist and the equipment count is not zero. A zero
        ' count is treated like missing settings.
        Dim NADA As Boolean = objREG.RetornaConfigRegistro(mqtdPessoas, mQTD_EQUIPAMENTO, 0, mREGISTRO_VALIDADE, mDATA_VALIDADE, mMINI_ACESSO, mREGISTRO_MENSALIDADE)
        If NADA Then
            If mQTD_EQUIPAMENTO = 0 Then
                NADA = False
            End If
        End If

        ' The handler is called explicitly because assigning the same Checked value raises no
        ' CheckedChanged, and the people combo and mode options must be built either way.
        chkMINI_ACESSO.Checked = mMINI_ACESSO
        chkMINI_ACESSO_CheckedChanged(Nothing, Nothing)

        ' During Load tela_exibida is still False, so a failing status in CarregaDados opens the
        ' configuration panel without a message box.
        If NADA Then
            CarregaDados()
        Else
            btnCONFIG_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' The configuration panel gets a fixed position and size, the online panel is centred on the
    ''' form and the wait panel on the online panel, and then all control texts are translated.
    ''' </summary>
    Private Sub AjustaTela()
        pnlCONFIG.Location = New Point(12, 12)
        pnlCONFIG.Size = New Size(861, 320)

        CentralizaObjeto(pnlREGISTRO, Me)
        CentralizaObjeto(pnlAGUARDE, pnlREGISTRO)

        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' Saves the settings after validation. The equipment count must be numeric, and for the two
    ''' dated modes (validity and monthly fee) the date must parse and fall within that mode's
    ''' range.
    ''' </summary>
    Private Sub btnCONFIG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG_OK.Click
        Dim mQTD_PESSOAS As Byte
        Dim mQTD_EQUIPAMENTO As Integer
        Dim mDATA_VALIDADE As Date
        ' Stays Nothing in the normal mode, which CarregaDados and btnCONFIG_Click later read as
        ' "no validity date".
        Dim dataValidade As Date = Nothing
        Dim NOME_PESSOAS As String = ""

        If Not IsNumeric(txtEQUIPS.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Informe corretamente a quantidade de equipamentos", False, False), MsgBoxStyle.Exclamation)
            txtEQUIPS.Focus()
            Return
        ElseIf Not optT_REGISTRO_NORMAL.Checked Then
            If Not IsDate(mskDATA.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), MsgBoxStyle.Exclamation)
                mskDATA.Focus()
                Return
            End If

            Dim DATA_TMP As Date, dtatmp As Date
            Dim intDiferenca As Integer
            Dim aux As System.TimeSpan

            DATA_TMP = CDate(mskDATA.Text)
            dtatmp = Now
            ' Whole days from today's date with the time removed. For example, a date 20 days
            ' ahead gives intDiferenca = 20, and today's date gives 0.
            aux = DATA_TMP.Subtract(dtatmp.Date)
            intDiferenca = aux.Days

            If optT_REGISTRO_VALIDADE.Checked Then
                ' The validity mode accepts only differences from 1 to 150 days inclusive; 0 or
                ' less, or 151 or more, is rejected.
                If intDiferenca <= 0 Or intDiferenca >= 151 Then
                    MsgBox(DLLSessao.TraduzPalavra("A validade deve ser entre", False, False) & " 1 " & DLLSessao.TraduzPalavra("e", False, False).ToLower & " 60 " & DLLSessao.TraduzPalavra("dias", False, False), MsgBoxStyle.Exclamation)
                    mskDATA.Focus()
                    Return
                End If
            Else
                ' The monthly-fee mode needs more than 30 days: 31 passes and 30 is rejected.
                If intDiferenca <= 30 Then
                    MsgBox(DLLSessao.TraduzPalavra("A validade deve ser superior a", False, False) & " 30 " & DLLSessao.TraduzPalavra("dias", False, False), MsgBoxStyle.Exclamation)
                    mskDATA.Focus()
                    Return
                End If
            End If

            dataValidade = CDate(mskDATA.Text)
        End If

        ' SelectedValue is the "codigo" column built in CarregaComboRegistro, so the saved value
        ' is that code, not the row position.
        mQTD_PESSOAS = CType(cboPESSOAS.SelectedValue, Byte)

        ' The equipment count is converted from the text already checked by IsNumeric, and the
        ' monthly-fee flag comes straight from optMENSALIDADE.
        objREG.SalvarConfigRegistro(mQTD_PESSOAS, CInt(txtEQUIPS.Text), 0, False, dataValidade, chkMINI_ACESSO.Checked, optMENSALIDADE.Checked)
        ' The same mini-access flag is also written to the shared modPUBLICO setting.
        Galnelia.Comum.modPUBLICO.UsaMiniAcesso = chkMINI_ACESSO.Checked

        ' The panel is hidden before the refresh. Because the form is already shown, any error
        ' status from the new settings now appears as a message box.
        pnlCONFIG.Visible = False
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Copies the stored settings into the configuration controls and shows the panel. Load and
    ''' CarregaDados also call it with Nothing arguments.
    ''' </summary>
    Private Sub btnCONFIG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIG.Click
        Dim mQTD_PESSOAS As Galnelia.Comum.RegistroSistema.TiposQuantidadesPessoas
        Dim mQTD_EQUIPAMENTO As Integer
        Dim mDATA_VALIDADE As Date
        Dim mREGISTRO_VALIDADE, mREGISTRO_MENSALIDADE, mMINI_ACESSO As Boolean
        objREG.RetornaConfigRegistro(mQTD_PESSOAS, mQTD_EQUIPAMENTO, 0, mREGISTRO_VALIDADE, mDATA_VALIDADE, mMINI_ACESSO, mREGISTRO_MENSALIDADE)
        Procura_Item_Combo(cboPESSOAS, CType(mQTD_PESSOAS, Integer).ToString)
        If cboPESSOAS.SelectedIndex = -1 Then
            cboPESSOAS.SelectedIndex = 0
        End If
        txtEQUIPS.Text = mQTD_EQUIPAMENTO

        ' When a date is stored, the mode option follows the monthly-fee flag. Without a date, the
        ' normal mode is forced only when mini-access is checked; otherwise the options keep the
        ' state set by chkMINI_ACESSO_CheckedChanged.
        If mDATA_VALIDADE <> Nothing Then
            mskDATA.Text = mDATA_VALIDADE.ToString("dd/MM/yyyy")
            optT_REGISTRO_NORMAL.Checked = False

            If mREGISTRO_MENSALIDADE Then
                optMENSALIDADE.Checked = True
            Else
                optT_REGISTRO_VALIDADE.Checked = True
            End If
        ElseIf chkMINI_ACESSO.Checked Then
            optT_REGISTRO_NORMAL.Checked = True
            optT_REGISTRO_VALIDADE.Checked = False
            optMENSALIDADE.Checked = False
        End If

        pnlCONFIG.Visible = True

        Try
            txtEQUIPS.Focus()
        Catch ex As Exception
        End Try

        With DLLSessao.DadosUsuario
            ' Non-administrators can still view the panel, but saving is disabled, and nothing in
            ' this form enables btnCONFIG_OK again.
            If Not .Administrador Then
                MsgBox(DLLSessao.TraduzPalavra("Somente usuários administradores podem alterar informações desta tela", False, False), MsgBoxStyle.Exclamation)
                btnCONFIG_OK.Enabled = False
            End If
        End With
    End Sub

    Private Sub dgvGRADE_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellContentClick

    End Sub

    ''' <summary>
    ''' Copies the name and number of the entered row into the text boxes and allows registering
    ''' with a typed key.
    ''' </summary>
    Private Sub dgvGRADE_RowEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.RowEnter
        txtNOME.Text = dgvGRADE.Rows(e.RowIndex).Cells(2).Value.ToString
        txtNREG.Text = dgvGRADE.Rows(e.RowIndex).Cells(3).Value.ToString
        btnREGISTRAR.Enabled = True
    End Sub

    ''' <summary>
    ''' Manual registration with the key typed in txtCHAVE; without a current row it only beeps.
    ''' </summary>
    Private Sub btnREGISTRAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREGISTRAR.Click
        If IsNothing(dgvGRADE.CurrentRow) Then
            Beep()
            Return
        End If

        ' Column 0 of the pending table is passed to RegistraSistema together with the typed key.
        Dim PESSOA As Integer = CInt(dgvGRADE.CurrentRow.Cells(0).Value)
        Dim PRODUTO As Integer = CInt(dgvGRADE.CurrentRow.Cells(1).Value)

        ' On success, CarregaDados queries the pending list again and rebuilds the grid and
        ' txtINFO.
        If objREG.RegistraSistema(PESSOA, txtCHAVE.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("A empresa foi registrada com êxito!, ela será liberada na próxima vez " & _
                   "que o sistema for acessado.", False, False), MsgBoxStyle.Information)
            CarregaDados()
        Else
            MsgBox(DLLSessao.TraduzPalavra("Chave de registro inválida", False, False), MsgBoxStyle.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' The button stays disabled while Imprimir builds and shows the report.
    ''' </summary>
    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        btnIMPRIMIR.Enabled = False
        Imprimir(False)
        btnIMPRIMIR.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds a table with one row per grid row, each carrying the same txtINFO text. It then loads
    ''' the embedded report template, binds the table as "datatable", fills the label variables,
    ''' compiles and renders. Finally it either shows a preview or exports a PDF into the
    ''' application folder.
    ''' </summary>
    Private Sub Imprimir(ByVal GerarEmail As Boolean)
        Dim report As New Stimulsoft.Report.StiReport
        Dim dtRelatorio As New DataTable
        With dtRelatorio
            .Columns.Add("Nome", GetType(System.String))
            .Columns.Add("Registro", GetType(System.String))
            .Columns.Add("Info", GetType(System.String))

            For I As Integer = 0 To dgvGRADE.Rows.Count - 1
                ' Cells are read by column name, so the pending table must have "nome" and
                ' "registro" columns.
                .Rows.Add(dgvGRADE.Rows(I).Cells("nome").Value, _
                          dgvGRADE.Rows(I).Cells("registro").Value, _
                          txtINFO.Text)
            Next
        End With

        Try
            With report
                .Load(My.Resources.registro)

                .RegData("datatable", dtRelatorio)
                ' Synchronize runs after RegData so that the dictionary holds the registered table
                ' before its first data source is renamed to the name the template expects.
                .Dictionary.Synchronize()

                .Dictionary.DataSources.Item(0).Name = "datatable"
                .Dictionary.DataSources.Item(0).Alias = "datatable"

                ' Variáveis
                .Dictionary.Variables.Item("SubTitulo").Value = DLLSessao.TituloAplicacao
                .Dictionary.Variables.Item("Titulo").Value = DLLSessao.TraduzPalavra("Formulário para Registro do Software", False, False)
                .Dictionary.Variables.Item("OsSeguintesProdutos").Value = DLLSessao.TraduzPalavra("Os seguintes produtos ainda não possuem registro...", False, False)
                .Dictionary.Variables.Item("Nome").Value = DLLSessao.TraduzPalavra("NOME", False, False).ToUpper
                .Dictionary.Variables.Item("NumeroRegistro").Value = DLLSessao.TraduzPalavra("NÚMERO DE REGISTRO", False, False).ToUpper
                .Dictionary.Variables.Item("OutrasInformacoes").Value = "Outras informações sobre o registro:"

                ' The logo comes from the company with id 1, the same company that CarregaDados
                ' reads.
                Galnelia.Comum.modPUBLICO.ConfiguraRelatorio(report, New Galnelia.Academia.Empresas(DLLSessao, False, False).RetornaLogo(1), DLLSessao.CaminhoApp, NomePrograma, False)

                .Compile()
                .Render()
                .ReportName = DLLSessao.TraduzPalavra("Registro do sistema", False, False)

                ' In export mode the file is always written as registro.pdf under CaminhoApp, and
                ' no preview is shown.
                If GerarEmail Then
                    Dim service As New Stimulsoft.Report.Export.StiPdfExportService
                    .ExportDocument(service, DLLSessao.CaminhoApp & "registro.pdf", True)
                Else
                    .Show()
                End If
            End With
        Catch ex As Exception
            ' Any failure while loading, compiling, rendering or exporting ends in this single
            ' generic message.
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro inesperado na geração do relatório", False, False), MsgBoxStyle.Critical)
        End Try
    End Sub

    ''' <summary>
    ''' Runs Imprimir in export mode, which writes the PDF file instead of showing a preview.
    ''' </summary>
    Private Sub btnEMAIL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEMAIL.Click
        btnEMAIL.Enabled = False
        Imprimir(True)
        btnEMAIL.Enabled = True
    End Sub

    ''' <summary>
    ''' Writes the same content as the report to a plain text file chosen by the user.
    ''' </summary>
    Private Sub btnTEXTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTEXTO.Click
        btnTEXTO.Enabled = False
        Dim arquivo As New SaveFileDialog
        arquivo.FileName = DLLSessao.CaminhoApp & "registro.txt"
        arquivo.Filter = DLLSessao.TraduzPalavra("Arquivos Texto", False, False) & " (*.txt)|*.txt|" & DLLSessao.TraduzPalavra("Todos os arquivos", False, False) & " (*.*)|*.*"
        Dim dialogo As DialogResult = arquivo.ShowDialog()

        ' On cancel, the button is enabled again and nothing is written.
        If dialogo <> System.Windows.Forms.DialogResult.OK Then
            btnTEXTO.Enabled = True
            Return
        End If

        Try
            Dim relatorio As New IO.StreamWriter(arquivo.FileName)

            relatorio.WriteLine(DLLSessao.TraduzPalavra("Formulário para Registro do Software", False, False))
            relatorio.WriteLine(NomePrograma)
            relatorio.WriteLine("")
            relatorio.WriteLine(DLLSessao.TraduzPalavra("Os seguintes produtos ainda não possuem registro...", False, False))
            relatorio.WriteLine("")

            ' The name column is padded to 40 characters so the numbers line up; a 12-character
            ' name gets 28 trailing spaces. PadRight does not cut longer names.
            relatorio.Write(DLLSessao.TraduzPalavra("NOME", False, False).PadRight(40))
            relatorio.WriteLine(DLLSessao.TraduzPalavra("REGISTRO", False, False))

            For I As Integer = 0 To dgvGRADE.Rows.Count - 1
                relatorio.Write(dgvGRADE.Rows(I).Cells("nome").Value.ToString.PadRight(40))
                relatorio.WriteLine(dgvGRADE.Rows(I).Cells("registro").Value)
            Next

            relatorio.WriteLine("")
            relatorio.WriteLine(DLLSessao.TraduzPalavra("Outras informações sobre o registro:", False, False))
            relatorio.WriteLine("")

            ' txtINFO already ends with a line break from CarregaDados, so no extra WriteLine
            ' follows.
            relatorio.Write(txtINFO.Text)

            relatorio.Close()
            relatorio.Dispose()
        Catch ex As Exception
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao salvar arquivo de registro", False, False), MsgBoxStyle.Critical)
        End Try

        arquivo.Dispose()
        btnTEXTO.Enabled = True
    End Sub

    ''' <summary>
    ''' Stays False until the Shown event, which lets CarregaDados stay silent during Load.
    ''' </summary>
    Dim tela_exibida As Boolean

    Private Sub frmREGISTRO_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        tela_exibida = True
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnREG_ONLINE_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREG_ONLINE.Click
        pnlREGISTRO.Visible = True
    End Sub

    ''' <summary>
    ''' Fetches a URL and returns the whole body as text. The body is read in chunks of up to 128
    ''' bytes until Read returns 0, and each chunk is decoded as ASCII, so bytes above 127 become
    ''' '?'.
    ''' </summary>
    Private Function DownloadURL(ByVal URL_Pagina As String) As String
        Dim myWebRequest As System.Net.WebRequest
        Dim myWebResponse As System.Net.WebResponse
        Dim ReceiveStream As IO.Stream
        Dim ContLidos As Integer = 0
        Dim Buffer() As Byte
        Dim mPAGE As String

        'prepare a solicitacao
        myWebRequest = System.Net.WebRequest.Create(URL_Pagina)

        'executa a solicitacao
        myWebResponse = myWebRequest.GetResponse

        'recebe a resposta
        ReceiveStream = myWebResponse.GetResponseStream

        ' VB array bounds are inclusive, so this buffer has 129 bytes, of which each Read uses at
        ' most 128.
        Buffer = New Byte(128) {}
        ContLidos = ReceiveStream.Read(Buffer, 0, 128)
        Dim sb As New System.Text.StringBuilder("")

        'leio o conteudo da pagina
        Do While Not ContLidos = 0
            sb.Append(System.Text.Encoding.ASCII.GetString(Buffer, 0, ContLidos))
            ContLidos = ReceiveStream.Read(Buffer, 0, 128)
        Loop
        mPAGE = sb.ToString
        Return mPAGE
    End Function

    ''' <summary>
    ''' Online registration. It checks the login with the remote service, replaces each pending
    ''' number's request there, then polls until each request has an answer, and registers the
    ''' returned keys locally.
    ''' </summary>
    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim REG_STR As String = ""
        Try
            Dim SQL As String = ""
            Dim aux_URL As String = ""
            Dim REG_ERRO As String = ""
            Dim Consulta As New Comum.Consultas(DLLSessao)

            ' Each field that goes into remote query text must pass TestaAntiSQLInjection; a True
            ' result rejects the field and stops before any request is made.
            If Consulta.TestaAntiSQLInjection(txtEMAIL.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & "Email' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtEMAIL.Focus()
                Exit Sub
            End If

            If Consulta.TestaAntiSQLInjection(txtSENHA.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & "Senha' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtSENHA.Focus()
                Exit Sub
            End If

            If Consulta.TestaAntiSQLInjection(txtCOPIA.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & "Email Cópia' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtCOPIA.Focus()
                Exit Sub
            End If

            If Consulta.TestaAntiSQLInjection(txtOBSERVACOES.Text) Then
                MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & "OBS' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & " " & vbCr & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtOBSERVACOES.Focus()
                Exit Sub
            End If

            ' Refresh paints the wait panel before the blocking requests start.
            lblAGUARDE.Text = "** " & DLLSessao.TraduzPalavra("Aguarde, processando", False, False) & " **"
            pnlAGUARDE.Visible = True
            Cursor.Current = Cursors.WaitCursor

            cmdOK.Enabled = False
            Me.Refresh()

            ' Looks up the user by password and email, joined to the reseller; single quotes are
            ' doubled inside the literals.
            SQL = "select usuario.* , revenda.nome , revenda.preco  from usuario, revenda where usuario.revendaid = revenda.id AND senha='" & txtSENHA.Text.Trim.Replace("'", "''") & "' and email='" & txtEMAIL.Text.Trim.Replace("'", "''") & "'"
            ' The statement travels in the query string with only spaces encoded as %20, and the
            ' reply separates fields with "|".
            aux_URL = "http://www.registro-online.example/serv-reg/aspvb.asp?senha=SENHA_SERVIDOR&banco=bancosec.mdb&sbanco=&comando=" & SQL.Replace(" ", "%20") & "&sep=|"
            REG_STR = DownloadURL(aux_URL)

            ' A reply starting with "%c" counts as an answered query; any other reply is reported
            ' as a connection error.
            If REG_STR.StartsWith("%c") Then
                Dim sb As New System.Text.StringBuilder
                Dim dta As New DataTable
                dta = PreencheDataTable(REG_STR)

                If dta.Rows.Count = 0 Then
                    MsgBox(DLLSessao.TraduzPalavra("Email ou senha não encontrado", False, False), MsgBoxStyle.Critical)
                    GoTo SAIDA
                End If

                ' The reseller and user ids from the first row are later placed unquoted in the
                ' numeric parts of the statements.
                Dim mREVENDAID As String = dta.Rows.Item(0).Item("revendaid").ToString
                Dim mUSUARIOID As String = dta.Rows.Item(0).Item("id").ToString
                Dim rdr As New DataTable

                ' The pending list is read again here and its status is not checked; only the rows
                ' in rdr drive both passes.
                Dim LISTA As Comum.RegistroSistema.SituacoesRegistro = objREG.RetornaRegistrosPendentes(rdr)
                Dim dtaTMP As New DataTable

                ' First pass: for each pending number, an existing request with the same number,
                ' reseller and type is deleted, and then a new request is inserted.
                For Each drLISTA As DataRow In rdr.Rows
                    Application.DoEvents()
                    ' DoEvents lets btnCANCELAR hide the wait panel, and a hidden panel stops the
                    ' loop through SAIDA.
                    If pnlAGUARDE.Visible = False Then GoTo SAIDA
                    ' The type is CInt of a Boolean, which in VB gives -1 for True and 0 for
                    ' False, so the remote TIPO holds -1 or 0.
                    SQL = "SELECT * FROM REGISTRO WHERE registro = '" & drLISTA("registro").ToString & "' AND revendaid = " & mREVENDAID & " AND TIPO = " & CInt(chkTROCA.Checked)
                    aux_URL = "http://www.registro-online.example/serv-reg/aspvb.asp?senha=SENHA_SERVIDOR&banco=bancosec.mdb&sbanco=&comando=" & SQL.Replace(" ", "%20") & "&sep=|"
                    REG_STR = DownloadURL(aux_URL)

                    If Not REG_STR.StartsWith("%") Then
                        MsgBox(DLLSessao.TraduzPalavra("Erro na consulta ao servidor", False, False), MsgBoxStyle.Critical)
                        GoTo SAIDA
                    End If

                    dtaTMP = PreencheDataTable(REG_STR)

                    If dtaTMP.Rows.Count > 0 Then
                        ' Only the first matching row is deleted, by its id in column 0.
                        SQL = "DELETE FROM REGISTRO WHERE ID = " & dtaTMP.Rows(0).Item(0).ToString
                        aux_URL = "http://www.registro-online.example/serv-reg/aspvb.asp?senha=SENHA_SERVIDOR&banco=bancosec.mdb&sbanco=&comando=" & SQL.Replace(" ", "%20") & "&sep=|"
                        REG_STR = DownloadURL(aux_URL)
                    End If

                    ' Quotes are removed from the name and notes, and the name is cut to 50
                    ' characters; the copy field has its single quotes doubled instead.
                    Dim aux_NOME As String = drLISTA("nome").ToString.Replace("'", "").Replace("""", "")
                    Dim aux_OBS As String = txtOBSERVACOES.Text.Replace("'", "").Replace("""", "")

                    If aux_NOME.Length > 50 Then
                        aux_NOME = aux_NOME.Substring(0, 50)
                    End If

                    SQL = "INSERT INTO REGISTRO( nomecliente, registro, copia, tipo, obs, revendaid, usuarioid) " & _
                      "VALUES ('" & aux_NOME & "', '" & _
                      drLISTA("registro").ToString & "','" & _
                      txtCOPIA.Text.Replace("'", "''") & "', " & _
                      CInt(chkTROCA.Checked) & ", '" & _
                      aux_OBS & "', " & _
                      mREVENDAID & ", " & _
                      mUSUARIOID & ")"
                    aux_URL = "http://www.registro-online.example/serv-reg/aspvb.asp?senha=SENHA_SERVIDOR&banco=bancosec.mdb&sbanco=&comando=" & SQL.Replace(" ", "%20") & "&sep=|"
                    REG_STR = DownloadURL(aux_URL)

                    ' Only a reply starting with "%s" is taken as a successful insert.
                    If Not REG_STR.StartsWith("%s") Then
                        MsgBox(DLLSessao.TraduzPalavra("Erro ao gerar o registro", False, False), MsgBoxStyle.Critical)
                        GoTo SAIDA
                    End If
                Next

                ' Second pass: for each pending number, the newest request (highest ID) is polled
                ' until column 8 is filled. "ERRO" there means column 13 holds the error text; any
                ' other value is used as the key for that product.
                Dim NN As Boolean
                For Each drLISTA As DataRow In rdr.Rows
                    NN = False
                    ' There is no retry limit; the loop ends only when an answer arrives, a query
                    ' fails, or the wait panel is hidden.
                    While Not NN
                        Application.DoEvents()
                        If pnlAGUARDE.Visible = False Then GoTo SAIDA
                        SQL = "SELECT * FROM REGISTRO WHERE registro = '" & drLISTA("registro").ToString & "' AND revendaid = " & mREVENDAID & " ORDER BY ID DESC"
                        aux_URL = "http://www.registro-online.example/serv-reg/aspvb.asp?senha=SENHA_SERVIDOR&banco=bancosec.mdb&sbanco=&comando=" & SQL.Replace(" ", "%20") & "&sep=|"
                        REG_STR = DownloadURL(aux_URL)

                        If Not REG_STR.StartsWith("%") Then
                            MsgBox(DLLSessao.TraduzPalavra("Erro na consulta ao servidor", False, False), MsgBoxStyle.Critical)
                            GoTo SAIDA
                        End If
                        dtaTMP = PreencheDataTable(REG_STR)
                        If dtaTMP.Rows.Count <> 0 Then
                            If dtaTMP.Rows(0).Item(8).ToString <> "" Then
                                NN = True
                                If dtaTMP.Rows(0).Item(8).ToString.ToUpper = "ERRO" Then
                                    ' REG_ERRO is overwritten for each failed number, so only the
                                    ' last error text is shown.
                                    REG_ERRO = dtaTMP.Rows(0).Item(13).ToString
                                Else
                                    objREG.RegistraSistema(CType(drLISTA("idproduto"), Integer), dtaTMP.Rows(0).Item(8).ToString)
                                End If
                            End If
                        End If

                        ' Waits about one second between polls (101 sleeps of 10 ms) while still
                        ' pumping window messages.
                        For I As Integer = 0 To 100
                            Threading.Thread.Sleep(10)
                            Application.DoEvents()
                        Next
                    End While
                Next

                ' The refresh runs before the error check, so the grid already reflects any
                ' numbers that were registered.
                CarregaDados()

                If REG_ERRO.Length > 0 Then
                    MsgBox(DLLSessao.TraduzPalavra("Houve o seguinte erro ao registrar", False, False) & ":" & vbCr & vbCr & REG_ERRO, MsgBoxStyle.Critical)
                    GoTo SAIDA
                End If

                MsgBox(DLLSessao.TraduzPalavra("Processo concluído", False, False), MsgBoxStyle.Information)
                pnlREGISTRO.Visible = False
            Else
                MsgBox(DLLSessao.TraduzPalavra("Erro ao conectar ao servidor", False, False), MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
            MsgBox(DLLSessao.TraduzPalavra("Houve um erro inesperado ao registrar o sistema", False, False), MsgBoxStyle.Critical)
            pnlAGUARDE.Visible = False
        End Try
' Every path past the input checks reaches this label, by GoTo, by falling through, or after the
' Catch, so the cursor, wait panel and OK button are always restored.
SAIDA:
        Cursor.Current = Cursors.Default
        pnlAGUARDE.Visible = False
        cmdOK.Enabled = True
    End Sub

    ''' <summary>
    ''' Parses a reply such as "%c|id|nome|&lt;br&gt;7|abc|&lt;br&gt;". The 3-character prefix is
    ''' skipped, and the header up to the first "&lt;br&gt;" gives the columns "id" and "nome", with
    ''' empty pieces dropped. The rest is split on "&gt;", and each non-empty piece loses its last 4
    ''' characters ("|&lt;br&gt;" minus the "&gt;"), so "7|abc|&lt;br" becomes the values "7" and
    ''' "abc".
    ''' </summary>
    Private Function PreencheDataTable(ByVal ConteudoPagina As String) As DataTable
        Dim dta As New DataTable
        ' A reply without "<br>" makes IndexOf return -1 and Substring throw, which cmdOK_Click's
        ' Catch reports.
        Dim A As String = ConteudoPagina.Substring(3, ConteudoPagina.IndexOf("<br>") - 3)
        Dim B As String
        For Each B In A.Split("|"c)
            If B.Length > 0 Then
                dta.Columns.Add(B)
            End If
        Next
        A = ConteudoPagina.Substring(ConteudoPagina.IndexOf("<br>") + 4)
        For Each B In A.Split(">"c)
            If B.Length > 0 Then
                ' A value containing ">" would split its row in two, and a row with more values
                ' than columns makes Rows.Add throw.
                dta.Rows.Add(B.Substring(0, B.Length - 4).Split("|"c))
            End If
        Next
        PreencheDataTable = dta
    End Function

    Private Sub cmdFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFECHAR.Click
        pnlREGISTRO.Visible = False
    End Sub

    ''' <summary>
    ''' Hiding the wait panel is the signal that both loops in cmdOK_Click check to abort.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        pnlAGUARDE.Visible = False
    End Sub

    ''' <summary>
    ''' Opens the calendar at a fixed spot, preselecting the typed date when it parses.
    ''' </summary>
    Private Sub btnVALIDADE_INICIO_Click(sender As Object, e As EventArgs) Handles btnVALIDADE_INICIO.Click
        mc.Location = New Point(562, 109)
        If IsDate(mskDATA.Text) Then
            mc.SetDate(CType(mskDATA.Text, Date))
        End If
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(sender As Object, e As DateRangeEventArgs) Handles mc.DateSelected
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    ''' <summary>
    ''' Brings the calendar to the front each time its visibility changes, so it is drawn over the
    ''' configuration panel.
    ''' </summary>
    Private Sub mc_VisibleChanged(sender As Object, e As EventArgs) Handles mc.VisibleChanged
        mc.BringToFront()
    End Sub

    ''' <summary>
    ''' Rebuilds the people combo for the new mode, allows the normal and validity options only with
    ''' mini-access, and otherwise forces the monthly-fee option.
    ''' </summary>
    Private Sub chkMINI_ACESSO_CheckedChanged(sender As Object, e As EventArgs) Handles chkMINI_ACESSO.CheckedChanged
        CarregaComboRegistro()
        optT_REGISTRO_NORMAL.Enabled = chkMINI_ACESSO.Checked
        optT_REGISTRO_VALIDADE.Enabled = chkMINI_ACESSO.Checked

        If chkMINI_ACESSO.Checked Then
            optT_REGISTRO_NORMAL.Checked = True
        Else
            optMENSALIDADE.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' The date box, its label and the calendar button are needed only for the dated modes.
    ''' </summary>
    Private Sub optT_REGISTRO_NORMAL_CheckedChanged(sender As Object, e As EventArgs) Handles optT_REGISTRO_NORMAL.CheckedChanged
        mskDATA.Visible = Not optT_REGISTRO_NORMAL.Checked
        Label13.Visible = Not optT_REGISTRO_NORMAL.Checked
        btnVALIDADE_INICIO.Visible = Not optT_REGISTRO_NORMAL.Checked
    End Sub

    ''' <summary>
    ''' Builds the people tiers. Their codes are the stored enum values and are not in numeric
    ''' order; with mini-access only the 600-person tier and the unlimited tier are offered.
    ''' </summary>
    Private Sub CarregaComboRegistro()
        Dim dta As New DataTable
        With dta
            .Columns.Add("codigo", GetType(Integer))
            .Columns.Add("nome", GetType(String))

            Dim Ate As String = DLLSessao.TraduzPalavra("Até", True, False)
            Dim pessoas As String = DLLSessao.TraduzPalavra("pessoas", False, False).ToLower
            .Rows.Add("5", Ate & " 600 " & pessoas)

            If Not chkMINI_ACESSO.Checked Then
                .Rows.Add("6", Ate & " 800 " & pessoas)
                .Rows.Add("1", Ate & " 1000 " & pessoas)
                .Rows.Add("7", Ate & " 2000 " & pessoas)
                .Rows.Add("8", Ate & " 3000 " & pessoas)
                .Rows.Add("9", Ate & " 5000 " & pessoas)
                .Rows.Add("2", Ate & " 10000 " & pessoas)
            End If
            .Rows.Add("3", DLLSessao.TraduzPalavra("Ilimitado", False, False))
        End With

        Dim CBO As Galnelia.ControlsNet.secCOMBOBOX = cboPESSOAS
        ' The current text is kept so the same tier can be selected again after rebinding. For
        ' example, "Até 800 pessoas" has no match once mini-access is turned on, so index 0 (600)
        ' is selected.
        Dim TXT As String = CBO.Text
        With CBO
            .DataSource = Nothing
            .DataSource = dta
            .ValueMember = "codigo"
            .DisplayMember = "nome"
            ' FindString matches by prefix and returns -1 when no item starts with the text, which
            ' the next check turns into the first item.
            .SelectedIndex = .FindString(TXT)

            If .SelectedIndex = -1 Then
                .SelectedIndex = 0
            End If

        End With
    End Sub

End Class
