' Lists, and starts adding, the fingerprint templates stored for one person in pessoas_digitais.
' InformaPessoa must set PessoaID before the form loads, because Load calls Atualiza_Grade, which
' filters by that ID. Load also fills tipos_scanner, which later drives inclusion: with one type
' the limit is checked against every row, and with several types only rows of
' tipo_biometria_selecionada count. While pnlDIGITAL is visible, a task counts as unfinished, so
' closing the form and starting another inclusion are both refused.
Imports Galnelia.Comum
Imports Galnelia.Comum.ScannersDigitais
Imports Galnelia.Comum.BiometriaGalnelia
Imports Galnelia.Academia
Imports Galnelia.Academia.Entidades
Imports Galnelia

Partial Public Class frmPESSOA_DIGITAIS
    Inherits System.Windows.Forms.Form

    Private Sub CONTROLE_Ativar(ByVal Controle As Control, ByVal acao As Boolean)
        Controle.Enabled = acao
    End Sub

    Private Sub CONTROLE_Visivel(ByVal Controle As Control, ByVal acao As Boolean)
        Controle.Visible = acao
    End Sub

    ''' <summary>
    ''' The panel is brought to the front because it shares the form's centre with the other centred
    ''' panels. The message is set even when the panel is being hidden.
    ''' </summary>
    Private Sub pnlPROCESSANDO_Ativar(ByVal visivel As Boolean, ByVal mensagem As String)
        Me.pnlPROCESSANDO.Visible = visivel
        Me.pnlPROCESSANDO.BringToFront()
        Me.lblPROC_AVISO.Text = mensagem
    End Sub

    ''' <summary>
    ''' Expects an existing person ID when Nome is omitted, because row 0 of the query is read
    ''' without checking the row count. When Nome is given, NIdentificador is stored as passed, even
    ''' if it is Nothing.
    ''' </summary>
    Public Sub InformaPessoa(
                             ByVal ID As Integer,
                             Optional ByVal Nome As String = Nothing,
                             Optional ByVal NIdentificador As String = Nothing
                            )
        PessoaID = ID

        DLLSessao.TraduzTela(Me, ToolTip)

        'essa informação vem da tela de biometria
        '(preencher quando o usuário for selecionado no comboBox na tela de Pessoa > Biometria
        If IsNothing(Nome) Then
            Dim consulta As New Consultas(DLLSessao)
            Dim dtPessoa As DataTable = consulta.RetornaTabela("select nome, n_identificador from pessoas where id = " & ID.ToString)

            ' Column 1 is n_identificador. When it is NULL, PessoaNIdentificador keeps whatever
            ' value it already had.
            If Not IsDBNull(dtPessoa.Rows(0).Item(1)) Then
                PessoaNIdentificador = dtPessoa.Rows(0).Item(1).ToString
            End If
            lblNOME.Text = dtPessoa.Rows(0).Item(0).ToString
            dtPessoa.Dispose()
        Else
            lblNOME.Text = Nome
            PessoaNIdentificador = NIdentificador
        End If


    End Sub

    ''' <summary>
    ''' Closing is blocked while the capture panel is open, or while the processing panel is shown
    ''' with cancel still enabled. Processing with cancel disabled lets the form close.
    ''' </summary>
    Private Sub frmPESSOA_DIGITAIS_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Me.pnlDIGITAL.Visible = True Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve terminar a tarefa atual antes de fechar a janela"), MsgBoxStyle.Exclamation)
            e.Cancel = True
        ElseIf Me.pnlPROCESSANDO.Visible And Me.btnCANCELAR.Enabled = True Then
            MsgBox(DLLSessao.TraduzPalavra("Você deve terminar a tarefa atual antes de fechar a janela"), MsgBoxStyle.Exclamation)
            e.Cancel = True
        Else

        End If
    End Sub

    Private Sub frmPESSOA_DIGITAIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Cursor.Current = Cursors.WaitCursor

        Me.telaCarregada = True


        CentralizaObjeto(Me.pnlDIGITAL, Me)
        CentralizaObjeto(Me.pnlEXCLUIR, Me)
        CentralizaObjeto(Me.pnlVER_DIGITAL, Me)
        CentralizaObjeto(Me.pnlCOMUNICAR, Me)
        CentralizaObjeto(Me.pnlPROCESSANDO, Me)
        CentralizaObjeto(Me.pnlDATAS_ENVIOS, Me)
        CentralizaObjeto(Me.pnlSELECIONAR_EQUIP, Me)
        CentralizaObjeto(Me.pnlCAPTURA, Me)


        Call Atualiza_Grade()

        Dim usuario_api As New ComunicacaoOffline(DLLSessao)
        Me.tipos_scanner = usuario_api.RetornaListaBiometrias()

        ' With no scanner types, only capture is disabled. The grid and the other panels still
        ' work.
        If Me.tipos_scanner.Length = 0 Then
            Me.lnkCAPTURAR.Enabled = False
        End If

        EncheComboBiometria(False)
        ' With exactly one type it is preselected. Master is only allowed for Henry7x, Tecnibra
        ' and NaoInformado, and for any other type it is unchecked so it is not saved.
        If Me.tipos_scanner.Length = 1 Then
            Me.tipo_biometria_selecionada = Me.tipos_scanner(0)

            If Me.tipo_biometria_selecionada = TiposBiometrias.Henry7x Or
               Me.tipo_biometria_selecionada = TiposBiometrias.TecnibraIhm Or
               Me.tipo_biometria_selecionada = TiposBiometrias.NaoInformado Then
                Me.chkMASTER.Enabled = True
            Else
                Me.chkMASTER.Checked = False
                Me.chkMASTER.Enabled = False
            End If

            ' Reached only when exactly one type exists, so with several types btnCOM_ABRIR keeps
            ' its designer state here.
            If Me.tipo_biometria_selecionada = TiposBiometrias.Galnelia Then
                Me.btnCOM_ABRIR.Enabled = False
            End If

        End If


        Me.lblAVISO.Text = MSG_Insira_Biometria()

        ' Places the name 8 pixels after Label15's right edge, so it follows that label whatever
        ' its width.
        Me.lblNOME.Left = Me.Label15.Left + Me.Label15.Width + 8

        Call EncheCombos()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads the person's templates ordered by type, then finger, and adds four display columns
    ''' filled per row. It then binds the table to dgvGRADE, hiding and renaming columns by index.
    ''' PessoaID is an Integer, so only digits are concatenated into the SQL.
    ''' </summary>
    Private Sub Atualiza_Grade()

        Dim consultas As New Consultas(DLLSessao)
        Dim sql As New System.Text.StringBuilder
        Dim dt As DataTable

        sql.Append("SELECT ID, template_codigo, dedo, master, panico, criacao_usu_id, criacao_data, ")
        sql.Append("alteracao_usu_id, alteracao_data, template_qualidade, tipo_biometria ")
        sql.Append("FROM pessoas_digitais ")
        sql.Append("WHERE pessoa_id = ")
        sql.Append(PessoaID)
        sql.Append(" ORDER BY tipo_biometria, dedo")

        dt = consultas.RetornaTabela(sql.ToString(), 0, False)

        With dt
            'coluna para mostrar o dedo de forma alfabetica
            .Columns.Add("dedo_nome", GetType(String))
            .Columns.Add("data", GetType(DateTime))
            .Columns.Add("biometria_nome", GetType(String))
            .Columns.Add("texto_qualidade", GetType(String))

            Dim i As Integer
            Dim tipo_biometria As TiposBiometrias

            ' Shows the latest change. A row never altered shows its creation date, and an altered
            ' row shows alteracao_data.
            For i = 0 To .Rows.Count - 1
                If IsDBNull(.Rows(i).Item("alteracao_data")) Then
                    .Rows(i).Item("data") = .Rows(i).Item("criacao_data")
                Else
                    .Rows(i).Item("data") = .Rows(i).Item("alteracao_data")
                End If

                ' Turns the 0-based finger number into a letter: dedo 0 gives "A" (65), and dedo 3
                ' gives "D".
                .Rows(i).Item("dedo_nome") = Chr(CInt(.Rows(i).Item("dedo")) + 65)

                ' A NULL type is shown as NaoInformado.
                If .Rows(i).Item("tipo_biometria") Is DBNull.Value Then
                    tipo_biometria = TiposBiometrias.NaoInformado
                Else
                    ' The stored text is converted implicitly to the enum, so a value such as "1"
                    ' becomes the member numbered 1.
                    tipo_biometria = .Rows(i).Item("tipo_biometria").ToString
                End If

                ' A value matching none of these cases leaves biometria_nome as DBNull, so the
                ' cell shows empty.
                Select Case tipo_biometria
                    Case TiposBiometrias.NaoInformado
                        .Rows(i).Item("biometria_nome") = "Não informado"

                    Case TiposBiometrias.Henry7x
                        .Rows(i).Item("biometria_nome") = "Henry 7x"

                    Case TiposBiometrias.Topdata
                        .Rows(i).Item("biometria_nome") = "Topdata"

                    Case TiposBiometrias.Handkey
                        .Rows(i).Item("biometria_nome") = "Handkey"

                    Case TiposBiometrias.DigiconSagem
                        .Rows(i).Item("biometria_nome") = "Digicon - Sagem"

                    Case TiposBiometrias.TecnibraIhm
                        .Rows(i).Item("biometria_nome") = "Tecnibra"

                    Case TiposBiometrias.TrixXTM
                        .Rows(i).Item("biometria_nome") = "Trix XTM"

                    Case TiposBiometrias.PrimmeArgos
                        .Rows(i).Item("biometria_nome") = "Primme / Argos"

                    Case TiposBiometrias.Galnelia
                        .Rows(i).Item("biometria_nome") = "Galnelia"

                    Case TiposBiometrias.Anviz
                        Dim nome_scanner As String = "Anviz"

                        Dim usar_bio_it As Boolean
                        ' A missing or unparsable USAR_BIOIT setting leaves usar_bio_it False, so
                        ' the name stays "Anviz".
                        Boolean.TryParse(DLLSessao.LerConfig("USAR_BIOIT"), usar_bio_it)

                        If usar_bio_it Then
                            nome_scanner = "BioIT"
                        End If

                        .Rows(i).Item("biometria_nome") = nome_scanner

                End Select

                ' Galnelia quality is shown as translated text, while other types show the raw
                ' stored number as a string.
                If tipo_biometria = TiposBiometrias.Galnelia Then
                    ' CByte throws for DBNull or for values outside 0 to 255, so Galnelia rows
                    ' need a stored quality in that range.
                    .Rows(i).Item("texto_qualidade") = DLLSessao.TraduzPalavra(TextoQualidadeBiometria(CByte(.Rows(i).Item("template_qualidade"))))
                Else
                    .Rows(i).Item("texto_qualidade") = .Rows(i).Item("template_qualidade").ToString
                End If
            Next

        End With

        With dgvGRADE
            .Columns.Clear()
            .DataSource = dt

            ' Indexes follow the SELECT order, then the added columns: 0 ID, 3 master, 4 panico, 9
            ' template_qualidade, 10 tipo_biometria, 11 dedo_nome, 12 data, 13 biometria_nome, 14
            ' texto_qualidade. Changing the SELECT shifts them all.
            .Columns(0).Visible = False
            .Columns(1).Visible = False
            .Columns(2).Visible = False

            .Columns(3).HeaderText = "Master"
            .Columns(3).Width = 60

            .Columns(4).HeaderText = "Pânico"
            .Columns(4).Width = 60

            .Columns(5).Visible = False
            .Columns(6).Visible = False
            .Columns(7).Visible = False
            .Columns(8).Visible = False

            .Columns(9).HeaderText = "Qualidade"
            .Columns(9).Width = 70

            ' tipo_biometria stays in the grid while hidden, because RetornaNomeDedo and
            ' VerificaLimiteMaximoCadastro read it by name.
            .Columns(10).Visible = False
            .Columns(10).DisplayIndex = 12
            .Columns(11).HeaderText = "Dedo"
            .Columns(11).Width = 60

            .Columns(12).HeaderText = "Data de Alteração"
            .Columns(12).Width = 140

            .Columns(13).Width = 140
            .Columns(13).HeaderText = "Tipo de Biometria"

            ' texto_qualidade takes over the header, width and position of the numeric quality
            ' column, which is hidden next.
            .Columns("texto_qualidade").HeaderText = .Columns(9).HeaderText
            .Columns("texto_qualidade").Width = .Columns(9).Width
            .Columns("texto_qualidade").DisplayIndex = .Columns(9).DisplayIndex

            .Columns(9).Visible = False

            ' For these three database types, panico and master are shown through checkbox columns
            ' bound to the same fields. Each new column copies the old column's header, width,
            ' position and alignment, and the old column is then hidden.
            If DLLSessao.TipoBancoDeDados = TiposBancoDeDados.NativeOracle10 Or
               DLLSessao.TipoBancoDeDados = TiposBancoDeDados.FirebirdServer Or
               DLLSessao.TipoBancoDeDados = TiposBancoDeDados.SQLServer Then
                Dim col_panico As New DataGridViewCheckBoxColumn
                col_panico.DataPropertyName = "panico"
                With col_panico
                    .HeaderText = dgvGRADE.Columns("panico").HeaderText
                    .Width = dgvGRADE.Columns("panico").Width
                    .DisplayIndex = dgvGRADE.Columns("panico").DisplayIndex
                    .HeaderCell.Style.Alignment = dgvGRADE.Columns("panico").HeaderCell.Style.Alignment
                End With
                dgvGRADE.Columns.Add(col_panico)

                dgvGRADE.Columns("panico").Visible = False

                Dim col_master As New DataGridViewCheckBoxColumn
                col_master.DataPropertyName = "master"
                With col_master
                    .HeaderText = dgvGRADE.Columns("master").HeaderText
                    .Width = dgvGRADE.Columns("master").Width
                    .DisplayIndex = dgvGRADE.Columns("master").DisplayIndex
                    .HeaderCell.Style.Alignment = dgvGRADE.Columns("master").HeaderCell.Style.Alignment
                End With
                dgvGRADE.Columns.Add(col_master)

                dgvGRADE.Columns("master").Visible = False
            End If
        End With

        ' Runs after the headers are set, so the translation applies to the final header texts.
        DLLSessao.TraduzGrid(dgvGRADE)

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click

        ' With several scanner types, the image controls are turned off for this inclusion.
        If Me.tipos_scanner.Length > 1 Then
            Me.cmbIMAGENS.Enabled = False
            Me.cmdABRIR_IMAGEM.Enabled = False
        End If

        If Me.pnlDIGITAL.Visible = True Then

            MsgBox(DLLSessao.TraduzPalavra("Você deve terminar a tarefa atual antes de incluir uma nova digital"), MsgBoxStyle.Exclamation)

        Else

            ' With exactly one type, the limit is checked here. If it is reached, the message is
            ' shown and the panel stays closed.
            EncheComboBiometria(True)

            If tipos_scanner.Length = 1 Then
                If VerificaLimiteMaximoCadastro() = False Then
                    Exit Sub
                End If
            End If

            ' The finger letter is computed before any new row exists, so it equals the current
            ' count of matching rows.
            Me.txtDEDO.Text = RetornaNomeDedo()

            Me.txtCODIGO.Text = ""
            Me.txtQUALIDADE.Text = ""
            Me.chkMASTER.Checked = False
            Me.chkPANICO.Checked = False

            Call LimparDigitais()
            Me.pnlUSUARIOS.Visible = False

            Me.pnlDIGITAL.Tag = 0
            Me.pnlDIGITAL.Height = 283
            CentralizaObjeto(Me.pnlDIGITAL, Me)

            Me.pnlDIGITAL.Visible = True
            LimpaPrimeiraDigital()

            ' Capture starts right away, as if the capture link had been clicked.
            Me.lnkCAPTURAR_LinkClicked(Nothing, Nothing)

        End If

    End Sub

    ''' <summary>
    ''' Returns the next finger letter as "A" plus the number of existing templates. With several
    ''' types, it counts rows whose type is NULL (DBNull.ToString gives an empty string) or equal to
    ''' the selected type. For example, two rows of that type plus one NULL row give 3, which is
    ''' "D". With one type, every row counts, so an empty grid gives "A".
    ''' </summary>
    Private Function RetornaNomeDedo() As Char

        If tipos_scanner.Length > 1 Then

            Dim total_mesmo_tipo As Integer = 0

            Dim linha As Integer
            For linha = 0 To dgvGRADE.RowCount - 1
                If String.IsNullOrEmpty(dgvGRADE.Rows(linha).Cells("tipo_biometria").Value.ToString) Then
                    total_mesmo_tipo += 1
                ElseIf CShort(dgvGRADE.Rows(linha).Cells("tipo_biometria").Value.ToString) = tipo_biometria_selecionada Then
                    total_mesmo_tipo += 1
                End If
            Next
            Return Convert.ToChar(total_mesmo_tipo + 65)
        Else
            Return Convert.ToChar(dgvGRADE.Rows.Count + 65)
        End If

    End Function

    ''' <summary>
    ''' Reads the device's maximum into quantidade_digitais and counts rows the same way
    ''' RetornaNomeDedo does. It returns False once the count reaches the maximum. For example, with
    ''' a limit of 2 and two matching rows, the user sees the message and inclusion stops.
    ''' </summary>
    Private Function VerificaLimiteMaximoCadastro() As Boolean
        Dim mensagem As String = DLLSessao.TraduzPalavra("Não é possível incluir biometrias, pois o limite máximo permitido pelo equipamento foi atingido")

        Dim usuario_api As New Galnelia.Academia.ComunicacaoOffline(DLLSessao)
        Me.quantidade_digitais = usuario_api.RetornaQuantidadeMaxDigitais(Me.tipo_biometria_selecionada)

        If tipos_scanner.Length = 1 Then
            If Me.dgvGRADE.Rows.Count >= quantidade_digitais Then
                MsgBox(mensagem, MsgBoxStyle.Exclamation)
                Return False
            End If
        Else
            ' Type NaoInformado has no limit check when several scanner types exist.
            If Me.tipo_biometria_selecionada <> TiposBiometrias.NaoInformado Then
                Dim total_mesmo_tipo As Integer = 0

                Dim linha As Integer
                For linha = 0 To dgvGRADE.RowCount - 1
                    If String.IsNullOrEmpty(dgvGRADE.Rows(linha).Cells("tipo_biometria").Value.ToString) Then
                        total_mesmo_tipo += 1
                    ElseIf CShort(dgvGRADE.Rows(linha).Cells("tipo_biometria").Value.ToString) = tipo_biometria_selecionada Then
                        total_mesmo_tipo += 1
                    End If
                Next

                If total_mesmo_tipo >= quantidade_digitais Then
                    MsgBox(mensagem, MsgBoxStyle.Exclamation)
                    Return False
                End If
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Drops the template and images held from an earlier capture, so a new inclusion starts
    ''' without them.
    ''' </summary>
    Private Sub LimpaPrimeiraDigital()
        tmp_antes = Nothing
        imagens_antes.Clear()
    End Sub

End Class
