' Edits one equipment model record. Carrega_Dados fills the controls from a stored model and
' records its id. The finish button then validates the controls, copies them into a stuMODELO
' structure and inserts or updates the record through EquipamentosModelos. A panel starts hidden
' and centered; it holds the collection file name and the numeric _INI/_TAM layout boxes, and it
' opens from the link or automatically when a check fails on one of its controls. Three checkboxes
' enable the optional layout pairs and clear them when unticked, so an empty box and the value 0
' both mean "not used". Load runs Ajusta_Tela, and only Carrega_Dados sets the id; without that
' call the id stays 0 and saving inserts.
Imports Galnelia.Comum

Public Class frmEQUIPAMENTOS_MODELOS_DADOS

    ''' <summary>
    ''' Id of the model being edited. It keeps its default of 0 unless Carrega_Dados sets it.
    ''' Envia_Dados treats 0 as "insert a new model" and any other value as "update this one".
    ''' </summary>
    Dim xID_MODELO As Integer

    ''' <summary>
    ''' Called from the Load handler. The panel starts hidden and is centered once here; the Resize
    ''' handler centers it again whenever the form size changes.
    ''' </summary>
    Private Sub Ajusta_Tela()
        Me.Location = New Point(100, 100)

        pnlCOLETA.Visible = False

        CentralizaObjeto(pnlCOLETA, Me)
    End Sub

    Sub Carrega_Dados(ByVal xID As Integer)
        Cursor.Current = Cursors.WaitCursor

        ' The id is stored before the lookup. So even when LocalizarModelo returns False and the
        ' controls stay empty, a later save still goes to AlterarModelo with this id rather than
        ' inserting.
        xID_MODELO = xID

        Dim clsMODELO As New EquipamentosModelos(DLLSessao)
        Dim stuMOD As Comum.EquipamentosModelos.stuMODELO

        ' When the lookup fails, nothing is filled in and no message is shown.
        If clsMODELO.LocalizarModelo(xID, stuMOD) Then
            txtMARCA.Text = stuMOD.Marca
            txtMODELO.Text = stuMOD.Modelo
            txtPRG_CONFIG.Text = stuMOD.ProgramaConfiguracao
            txtPRG_DIGITAIS.Text = stuMOD.ProgramaDigitais
            txtPRG_ENVIO.Text = stuMOD.ProgramaEnvio
            txtPRG_COLETA.Text = stuMOD.ProgramaColeta
            txtJANELA_COLETA.Text = stuMOD.NomeJanelaColeta
            chkBUSCAR_DIRETORIO.Checked = stuMOD.BuscaDiretorio
            chkUSA_DIGITAIS.Checked = stuMOD.UsarDigitais
            txtARQUIVO_COLETA.Text = stuMOD.NomeArquivoColeta

            ' Numeric layout values are written only when greater than 0, so a stored 0 appears as
            ' an empty box. Envia_Dados turns an empty box back into 0, which keeps the round trip
            ' stable. Example: MatriculaInicio 0 shows blank and saves as 0 again; 7 shows "7" and
            ' saves as 7.
            If stuMOD.MatriculaInicio > 0 Then
                txtMAT_INI.Text = stuMOD.MatriculaInicio
            End If
            If stuMOD.MatricualTamanho > 0 Then
                txtMAT_TAM.Text = stuMOD.MatricualTamanho
            End If

            If stuMOD.DataInicio > 0 Then
                txtDATA_INI.Text = stuMOD.DataInicio
            End If
            If stuMOD.DataTamanho > 0 Then
                txtDATA_TAM.Text = stuMOD.DataTamanho
            End If

            If stuMOD.HoraInicio > 0 Then
                txtHORA_INI.Text = stuMOD.HoraInicio
            End If
            If stuMOD.HoraTamanho > 0 Then
                txtHORA_TAM.Text = stuMOD.HoraTamanho
            End If


            ' An optional pair counts as used only when its start value is above 0; a positive
            ' length alone does not tick the box. Example: EquipamentoIncio 0 with
            ' EquipamentoTamanho 5 leaves the box unticked and puts 5 in txtEQUIP_TAM, and the
            ' handler call below then clears it.
            chkEQUIPAMENTO.Checked = stuMOD.EquipamentoIncio > 0
            If stuMOD.EquipamentoIncio > 0 Then
                txtEQUIP_INI.Text = stuMOD.EquipamentoIncio
            End If
            If stuMOD.EquipamentoTamanho > 0 Then
                txtEQUIP_TAM.Text = stuMOD.EquipamentoTamanho
            End If

            chkSENTIDO.Checked = stuMOD.SentidoInicio > 0
            If stuMOD.SentidoInicio > 0 Then
                txtSENTIDO_INI.Text = stuMOD.SentidoInicio
            End If
            If stuMOD.SentidoTamanho > 0 Then
                txtSENTIDO_TAM.Text = stuMOD.SentidoTamanho
            End If

            chkFUNCAO.Checked = stuMOD.FuncaoInicio > 0
            If stuMOD.FuncaoInicio > 0 Then
                txtFUNCAO_INI.Text = stuMOD.FuncaoInicio
            End If
            If stuMOD.FuncaoTamanho > 0 Then
                txtFUNCAO_TAM.Text = stuMOD.FuncaoTamanho
            End If

            txtFORMATO_DATA.Text = stuMOD.DataFormato
            ' The date format box counts as in use whenever the stored text is not empty.
            chkCONFIGURAR_FORMATO_DATA.Checked = (txtFORMATO_DATA.Text <> "")

            txtPALAVRA_SAIDA.Text = stuMOD.PalavraSaida

            ' The handlers are called directly because setting Checked raises CheckedChanged only
            ' when the value actually changes. These calls make the enabled state and clearing of
            ' every dependent box match the loaded checkboxes in all cases. They run after all the
            ' text is filled, so an unticked pair is emptied even if a length was loaded into it.
            chkEQUIPAMENTO_CheckedChanged(Nothing, Nothing)
            chkSENTIDO_CheckedChanged(Nothing, Nothing)
            chkFUNCAO_CheckedChanged(Nothing, Nothing)
            chkCONFIGURAR_FORMATO_DATA_CheckedChanged(Nothing, Nothing)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' This accepts only text that parses as an Integer. On failure it opens the hidden layout panel before
    ''' focusing, because a control on a hidden panel cannot receive focus.
    ''' </summary>
    Private Function Consiste_Campo_Layout(ByVal Ctrl As Control) As Boolean
        Dim xValor As Integer
        ' Empty text fails TryParse too, so a required layout box cannot be left blank. Values
        ' such as "0" or "-3" do pass.
        If Integer.TryParse(Ctrl.Text, xValor) = False Then
            MsgBox("Preencha a configuração do arquivo de coleta corretamente", MsgBoxStyle.Information)
            ' Passing Nothing is harmless because the link handler does not read its arguments.
            ' That handler also moves focus to the file name box, which the Ctrl.Focus() call then
            ' overrides.
            lnkCONFIG_COLETA_LinkClicked(Nothing, Nothing)
            Ctrl.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Returns on the first failure, so the user sees one message at a time and focus lands on the
    ''' box that failed. The order is the MAT, DATA and HORA pairs, then the optional pairs.
    ''' </summary>
    Private Function Consiste_Dados() As Boolean
        ' The layout fields are fully checked only when a punch file name is given. With a blank
        ' name only the layout boxes that are not empty are validated here.
        If txtARQUIVO_COLETA.Text.Trim.Length > 0 Then
            'configuração do arquivo de coleta
            If Not Consiste_Campo_Layout(txtMAT_INI) Then
                Return False
            End If
            If Not Consiste_Campo_Layout(txtMAT_TAM) Then
                Return False
            End If

            If Not Consiste_Campo_Layout(txtDATA_INI) Then
                Return False
            End If
            If Not Consiste_Campo_Layout(txtDATA_TAM) Then
                Return False
            End If

            If Not Consiste_Campo_Layout(txtHORA_INI) Then
                Return False
            End If
            If Not Consiste_Campo_Layout(txtHORA_TAM) Then
                Return False
            End If

            ' Optional pairs are checked only while their checkbox is ticked. Unticking clears
            ' their boxes, and Envia_Dados then stores 0 for them.
            If chkEQUIPAMENTO.Checked Then
                If Not Consiste_Campo_Layout(txtEQUIP_INI) Then
                    Return False
                End If
                If Not Consiste_Campo_Layout(txtEQUIP_TAM) Then
                    Return False
                End If
            End If

            If chkSENTIDO.Checked Then
                If Not Consiste_Campo_Layout(txtSENTIDO_INI) Then
                    Return False
                End If
                If Not Consiste_Campo_Layout(txtSENTIDO_TAM) Then
                    Return False
                End If
                ' The exit word is required only when the SENTIDO pair is ticked and a file name
                ' is given; text made only of spaces counts as empty.
                If txtPALAVRA_SAIDA.Text.Trim.Length = 0 Then
                    MsgBox("Preencha a palavra que identifica o registro como saída corretamente", MsgBoxStyle.Information)
                    lnkCONFIG_COLETA_LinkClicked(Nothing, Nothing)
                    txtPALAVRA_SAIDA.Focus()
                    Return False
                End If
            End If
            If chkFUNCAO.Checked Then
                If Not Consiste_Campo_Layout(txtFUNCAO_INI) Then
                    Return False
                End If
                If Not Consiste_Campo_Layout(txtFUNCAO_TAM) Then
                    Return False
                End If
            End If
        Else
            ' Without a file name every layout box is optional, but any box that holds text must
            ' still parse as an Integer, because Envia_Dados converts each non-empty box with
            ' CInt. Example: txtDATA_TAM "" is skipped, while "x" fails and opens the panel.
            For Each xCampo As Control In New Control() {txtMAT_INI, txtMAT_TAM, txtDATA_INI, txtDATA_TAM, txtHORA_INI, txtHORA_TAM, txtEQUIP_INI, txtEQUIP_TAM, txtSENTIDO_INI, txtSENTIDO_TAM, txtFUNCAO_INI, txtFUNCAO_TAM}
                If xCampo.Text <> "" AndAlso Not Consiste_Campo_Layout(xCampo) Then
                    Return False
                End If
            Next
        End If
        Return True
    End Function

    ''' <summary>
    ''' Returns True only when validation passes and the save result matches none of the cases
    ''' below. The finish button closes the form on True and keeps it open on False.
    ''' </summary>
    Private Function Envia_Dados() As Boolean
        ' Validation runs before any field is read, so the CInt calls below see only checked text.
        If Consiste_Dados() = False Then Return False

        Dim clsMODELO As New EquipamentosModelos(DLLSessao)
        Dim stuMOD As Comum.EquipamentosModelos.stuMODELO
        Dim xResultado As EquipamentosModelos.ResultadoGravacaoModelo

        stuMOD.Marca = txtMARCA.Text
        stuMOD.Modelo = txtMODELO.Text
        stuMOD.ProgramaConfiguracao = txtPRG_CONFIG.Text
        stuMOD.ProgramaDigitais = txtPRG_DIGITAIS.Text
        stuMOD.ProgramaEnvio = txtPRG_ENVIO.Text
        stuMOD.ProgramaColeta = txtPRG_COLETA.Text
        stuMOD.NomeJanelaColeta = txtJANELA_COLETA.Text
        stuMOD.BuscaDiretorio = chkBUSCAR_DIRETORIO.Checked
        stuMOD.UsarDigitais = chkUSA_DIGITAIS.Checked
        stuMOD.NomeArquivoColeta = txtARQUIVO_COLETA.Text

        ' Each numeric property follows the same rule: non-empty text is converted with CInt and
        ' empty text becomes 0. This mirrors how Carrega_Dados shows 0 as blank.
        If txtMAT_INI.Text <> "" Then
            stuMOD.MatriculaInicio = CInt(txtMAT_INI.Text)
        Else
            stuMOD.MatriculaInicio = 0
        End If

        If txtMAT_TAM.Text <> "" Then
            stuMOD.MatricualTamanho = CInt(txtMAT_TAM.Text)
        Else
            stuMOD.MatricualTamanho = 0
        End If

        If txtDATA_INI.Text <> "" Then
            stuMOD.DataInicio = CInt(txtDATA_INI.Text)
        Else
            stuMOD.DataInicio = 0
        End If

        If txtDATA_TAM.Text <> "" Then
            stuMOD.DataTamanho = CInt(txtDATA_TAM.Text)
        Else
            stuMOD.DataTamanho = 0
        End If

        If txtHORA_INI.Text <> "" Then
            stuMOD.HoraInicio = CInt(txtHORA_INI.Text)
        Else
            stuMOD.HoraInicio = 0
        End If

        If txtHORA_TAM.Text <> "" Then
            stuMOD.HoraTamanho = CInt(txtHORA_TAM.Text)
        Else
            stuMOD.HoraTamanho = 0
        End If

        If txtEQUIP_INI.Text <> "" Then
            stuMOD.EquipamentoIncio = CInt(txtEQUIP_INI.Text)
        Else
            stuMOD.EquipamentoIncio = 0
        End If

        If txtEQUIP_TAM.Text <> "" Then
            stuMOD.EquipamentoTamanho = CInt(txtEQUIP_TAM.Text)
        Else
            stuMOD.EquipamentoTamanho = 0
        End If

        If txtSENTIDO_INI.Text <> "" Then
            stuMOD.SentidoInicio = CInt(txtSENTIDO_INI.Text)
        Else
            stuMOD.SentidoInicio = 0
        End If

        If txtSENTIDO_TAM.Text <> "" Then
            stuMOD.SentidoTamanho = CInt(txtSENTIDO_TAM.Text)
        Else
            stuMOD.SentidoTamanho = 0
        End If

        If txtFUNCAO_INI.Text <> "" Then
            stuMOD.FuncaoInicio = CInt(txtFUNCAO_INI.Text)
        Else
            stuMOD.FuncaoInicio = 0
        End If

        If txtFUNCAO_TAM.Text <> "" Then
            stuMOD.FuncaoTamanho = CInt(txtFUNCAO_TAM.Text)
        Else
            stuMOD.FuncaoTamanho = 0
        End If

        stuMOD.DataFormato = txtFORMATO_DATA.Text
        stuMOD.PalavraSaida = txtPALAVRA_SAIDA.Text

        ' 0 means no model was loaded, so a new one is inserted; otherwise the loaded id is
        ' updated.
        If xID_MODELO = 0 Then
            xResultado = clsMODELO.IncluirModelo(stuMOD)
        Else
            xResultado = clsMODELO.AlterarModelo(xID_MODELO, stuMOD)
        End If

        ' Each listed result shows a message, focuses the control involved and returns False.
        ' Results for controls on the collection panel (date format, file name, exit word) open
        ' the panel first, because a control on a hidden panel cannot take focus. Any result not
        ' listed here falls through to Return True.
        Select Case xResultado
            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.FormatoDataCarcsInvalidos
                ' The message joins the fixed field label, the phrase returned by
                ' DLLSessao.TraduzPalavra, a carriage return and MsgCaracteresInvalidos.
                MsgBox("O campo 'Formato Data' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                lnkCONFIG_COLETA_LinkClicked(Nothing, Nothing)
                txtFORMATO_DATA.Focus()
                Return False
            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.MarcaCaracsInvalidos
                MsgBox("O campo 'Marca' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtMARCA.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.MarcaVazia
                MsgBox("Preencha o campo 'Marca'", MsgBoxStyle.Exclamation)
                txtMARCA.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ModeloCaracsInvalidos
                MsgBox("O campo 'Modelo' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtMODELO.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ModeloJaExistente
                MsgBox("Já existe um modelo cadastrado com este nome", MsgBoxStyle.Exclamation)
                txtMODELO.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ModeloVazio
                MsgBox("Preencha o campo 'Modelo'", MsgBoxStyle.Exclamation)
                txtMODELO.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.NomeArquivoColetaCaracsInvalidos
                MsgBox("O campo 'Nome do Arquivo' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                lnkCONFIG_COLETA_LinkClicked(Nothing, Nothing)
                txtARQUIVO_COLETA.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.NomeJanelaColetaCaracsInvalidos
                MsgBox("O campo 'Janela Coleta' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtJANELA_COLETA.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.PalavraSaidaCaracsInvalidos
                MsgBox("O campo 'Palavra Saída' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                lnkCONFIG_COLETA_LinkClicked(Nothing, Nothing)
                txtPALAVRA_SAIDA.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ProgramaColetaCaracsInvalidos
                MsgBox("O campo 'Coleta' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtPRG_COLETA.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ProgramaConfiguracoesCaracsInvalidos
                MsgBox("O campo 'Configurações' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtPRG_CONFIG.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ProgramaDigitaisCaracsInvalidos
                MsgBox("O campo 'Digitais' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtPRG_DIGITAIS.Focus()
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.ProgramaEnvioCaracsInvalidos
                MsgBox("O campo 'Envio' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos, MsgBoxStyle.Exclamation)
                txtPRG_ENVIO.Focus()
                Return False

            ' These two results have no control to focus, so only the message is shown.
            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.RegistroNaoEncontrado
                MsgBox("Registro não encontrado", MsgBoxStyle.Exclamation)
                Return False

            Case Comum.EquipamentosModelos.ResultadoGravacaoModelo.UsuarioNaoEncontrado
                MsgBox("Usuário não encontrado", MsgBoxStyle.Exclamation)
                Return False
        End Select

        Return True
    End Function

    Private Sub frmEQUIPAMENTOS_MODELOS_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Ajusta_Tela()
    End Sub

    ''' <summary>
    ''' The dialog opens on the path already typed, and on Cancel the text box is left untouched.
    ''' The other three program buttons follow the same pattern, each with its own text box.
    ''' </summary>
    Private Sub btnABRIR_PRG_CONFIG_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR_PRG_CONFIG.Click
        Dim dlgArquivo As New OpenFileDialog

        dlgArquivo.FileName = txtPRG_CONFIG.Text
        dlgArquivo.Filter = "Programas (*.exe)|*.exe|Todos os arquivos (*.*)|*.*"

        If dlgArquivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPRG_CONFIG.Text = dlgArquivo.FileName
        End If

        ' The dialog is created on each click and disposed here after use.
        dlgArquivo.Dispose()
    End Sub

    Private Sub btnABRIR_PRG_DIGITAIS_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR_PRG_DIGITAIS.Click
        Dim dlgArquivo As New OpenFileDialog

        dlgArquivo.FileName = txtPRG_DIGITAIS.Text
        dlgArquivo.Filter = "Programas (*.exe)|*.exe|Todos os arquivos (*.*)|*.*"

        If dlgArquivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPRG_DIGITAIS.Text = dlgArquivo.FileName
        End If

        dlgArquivo.Dispose()
    End Sub

    Private Sub btnABRIR_PRG_ENVIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR_PRG_ENVIO.Click
        Dim dlgArquivo As New OpenFileDialog

        dlgArquivo.FileName = txtPRG_ENVIO.Text
        dlgArquivo.Filter = "Programas (*.exe)|*.exe|Todos os arquivos (*.*)|*.*"

        If dlgArquivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPRG_ENVIO.Text = dlgArquivo.FileName
        End If

        dlgArquivo.Dispose()
    End Sub

    Private Sub btnABRIR_PRG_COLETA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR_PRG_COLETA.Click
        Dim dlgArquivo As New OpenFileDialog

        dlgArquivo.FileName = txtPRG_COLETA.Text
        dlgArquivo.Filter = "Programas (*.exe)|*.exe|Todos os arquivos (*.*)|*.*"

        If dlgArquivo.ShowDialog = Windows.Forms.DialogResult.OK Then
            txtPRG_COLETA.Text = dlgArquivo.FileName
        End If

        dlgArquivo.Dispose()
    End Sub

    ''' <summary>
    ''' Unticking empties the format. Envia_Dados then stores an empty DataFormato, and
    ''' Carrega_Dados leaves this box unticked the next time that model is loaded.
    ''' </summary>
    Private Sub chkCONFIGURAR_FORMATO_DATA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCONFIGURAR_FORMATO_DATA.CheckedChanged
        Label7.Enabled = chkCONFIGURAR_FORMATO_DATA.Checked
        txtFORMATO_DATA.Enabled = chkCONFIGURAR_FORMATO_DATA.Checked

        If chkCONFIGURAR_FORMATO_DATA.Checked = False Then
            txtFORMATO_DATA.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Unticking empties both boxes, so validation skips them and Envia_Dados saves 0 for both.
    ''' Ticking only enables the boxes and leaves their text unchanged.
    ''' </summary>
    Private Sub chkEQUIPAMENTO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEQUIPAMENTO.CheckedChanged
        txtEQUIP_INI.Enabled = chkEQUIPAMENTO.Checked
        txtEQUIP_TAM.Enabled = chkEQUIPAMENTO.Checked

        If chkEQUIPAMENTO.Checked = False Then
            txtEQUIP_INI.Text = ""
            txtEQUIP_TAM.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' The exit word belongs to the SENTIDO group: it is enabled, disabled and cleared together
    ''' with that pair. This matches Consiste_Dados, which requires it only while this box is
    ''' ticked.
    ''' </summary>
    Private Sub chkSENTIDO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSENTIDO.CheckedChanged
        txtSENTIDO_INI.Enabled = chkSENTIDO.Checked
        txtSENTIDO_TAM.Enabled = chkSENTIDO.Checked
        txtPALAVRA_SAIDA.Enabled = chkSENTIDO.Checked
        Label11.Enabled = chkSENTIDO.Checked

        If chkSENTIDO.Checked = False Then
            txtSENTIDO_INI.Text = ""
            txtSENTIDO_TAM.Text = ""
            txtPALAVRA_SAIDA.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Same pattern as the EQUIPAMENTO pair, applied to the FUNCAO boxes.
    ''' </summary>
    Private Sub chkFUNCAO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFUNCAO.CheckedChanged
        txtFUNCAO_INI.Enabled = chkFUNCAO.Checked
        txtFUNCAO_TAM.Enabled = chkFUNCAO.Checked

        If chkFUNCAO.Checked = False Then
            txtFUNCAO_INI.Text = ""
            txtFUNCAO_TAM.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Hiding the panel does not discard its values. They stay in the boxes and are still validated
    ''' and saved by Envia_Dados.
    ''' </summary>
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        pnlCOLETA.Visible = False
    End Sub

    ''' <summary>
    ''' Consiste_Campo_Layout, Consiste_Dados and Envia_Dados also call this with Nothing arguments,
    ''' to show the panel before focusing one of its controls; the arguments are not read.
    ''' </summary>
    Private Sub lnkCONFIG_COLETA_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONFIG_COLETA.LinkClicked
        pnlCOLETA.Visible = True
        txtARQUIVO_COLETA.Focus()
    End Sub

    ''' <summary>
    ''' Same browse pattern for the collection file, with a text file filter. Any exception raised
    ''' inside the block is caught and ignored, so no message appears and the form stays open.
    ''' </summary>
    Private Sub btnABRIR_ARQUIVO_COLETA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnABRIR_ARQUIVO_COLETA.Click
        Dim dlgArquivo As New OpenFileDialog
        Try
            dlgArquivo.FileName = txtARQUIVO_COLETA.Text
            dlgArquivo.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"
            If dlgArquivo.ShowDialog = Windows.Forms.DialogResult.OK Then
                txtARQUIVO_COLETA.Text = dlgArquivo.FileName
            End If
            dlgArquivo.Dispose()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Keeps the collection panel centered on every resize; Ajusta_Tela does the first centering.
    ''' </summary>
    Private Sub frmEQUIPAMENTOS_MODELOS_DADOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        CentralizaObjeto(pnlCOLETA, Me)
    End Sub

    ''' <summary>
    ''' If Testa_Senha returns False, the method stops here before any validation or save. After a
    ''' successful save, the grid on frmEQUIPAMENTOS_MODELOS is refreshed and this form closes. On
    ''' failure the form stays open, with focus already moved by Envia_Dados.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If Testa_Senha(Comum.Usuarios.TipoSenha.Cadastro) = False Then
            Exit Sub
        End If

        If Envia_Dados() Then
            frmEQUIPAMENTOS_MODELOS.Atualiza_Grade()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Closes without calling Envia_Dados, so edits made in the form are not stored.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub lnkCONFIG_COLETA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkCONFIG_COLETA.LostFocus
        Me.btnCONCLUIR.Focus()
    End Sub
End Class
