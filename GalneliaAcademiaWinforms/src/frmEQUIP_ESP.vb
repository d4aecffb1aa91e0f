Imports Galnelia.Comum
Imports Galnelia.Comum.EquipamentosEspeciais

''' <summary>
''' Special input/output boxes (EquipamentosEspeciais): the list, the record of the selected one,
''' and its sensor settings (frmCONFIG_HENRY_CONTROLADORA for type 1, frmCONFIG_COMMBOX for type 2).
''' </summary>
Public Class frmEQUIP_ESP

    ''' <summary>
    ''' Type codes stored in dados.Tipo and used as cboTIPO values. lnkCONFIG opens the Henry screen
    ''' only for 1, and any other value opens the Commbox screen.
    ''' </summary>
    Private Const TIPO_HENRY_CONTROLADORA As Integer = 1
    Private Const TIPO_COMMBOX As Integer = 2

    ''' <summary>
    ''' Id of the record shown in the fields. 0 means a new record, which makes SalvaDados call
    ''' IncluirEquipEsp instead of AlterarEquipEsp and makes Excluir only beep.
    ''' </summary>
    Private xID_EQUIP As Integer
    ''' <summary>
    ''' Set while Atualiza_Grade rebinds the grid, so SelectionChanged events raised by the rebind
    ''' don't load a record into the fields.
    ''' </summary>
    Private carregando As Boolean

    ''' <summary>
    ''' Each button is enabled only when VerificaRestricaoCadastro finds no restriction for this
    ''' user on this screen and action.
    ''' </summary>
    Private Sub frmEQUIP_ESP_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        DLLSessao.TraduzTela(Me, Nothing)

        Dim restricoes As New RestricoesCadastros(DLLSessao)
        btnINCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EquipamentosEspeciais, RestricoesCadastros.TiposAcao.Incluir)
        btnEXCLUIR.Enabled = Not restricoes.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, RestricoesCadastros.TiposTelasCadastro.EquipamentosEspeciais, RestricoesCadastros.TiposAcao.Excluir)

        ' Order matters: the combos must be filled before NovoRegistro sets their SelectedIndex
        ' values, since setting index 0 or 2 on an empty combo is out of range.
        EncheCombos()
        Atualiza_Grade()
        NovoRegistro()
    End Sub

    Private Sub EncheCombos()
        Dim tipos As New DataTable
        tipos.Columns.Add("id", GetType(Integer))
        tipos.Columns.Add("descricao", GetType(String))
        tipos.Rows.Add(TIPO_HENRY_CONTROLADORA, "Henry - Controladora")
        tipos.Rows.Add(TIPO_COMMBOX, "Commbox - MIO")
        cboTIPO.DisplayMember = "descricao"
        cboTIPO.ValueMember = "id"
        ' DisplayMember and ValueMember are set before DataSource, so the list shows descricao and
        ' SelectedValue returns the id column.
        cboTIPO.DataSource = tipos

        Dim comunicacao As New DataTable
        comunicacao.Columns.Add("id", GetType(Integer))
        comunicacao.Columns.Add("descricao", GetType(String))
        comunicacao.Rows.Add(CInt(TipoComunicacao.TcpIP), "TCP/IP")
        comunicacao.Rows.Add(CInt(TipoComunicacao.Serial), "Serial")
        comunicacao.Rows.Add(CInt(TipoComunicacao.Modem), "Modem")
        comunicacao.Rows.Add(CInt(TipoComunicacao.USB), "USB")
        cboCOMUNICACAO.DisplayMember = "descricao"
        cboCOMUNICACAO.ValueMember = "id"
        cboCOMUNICACAO.DataSource = comunicacao

        ' Speeds are plain strings, so SalvaDados reads the chosen one back with Val. For example,
        ' "19200" gives 19200.
        cboVELOCIDADE.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        ' Index 2 is "9600", the default speed. NovoRegistro restores the same default.
        cboVELOCIDADE.SelectedIndex = 2
    End Sub

    Public Sub Atualiza_Grade()
        Dim consultas As New Consultas(DLLSessao)
        carregando = True
        ' Columns are then addressed by position, so the select's column order is a rule. id must
        ' stay first, because SelectionChanged reads Cells(0).
        dgvGRADE.DataSource = consultas.RetornaTabela("select id, codigo, descricao, tipo from equips_especiais order by descricao", 0, False)
        With dgvGRADE
            .Columns(0).Visible = False
            .Columns(1).HeaderText = DLLSessao.TraduzPalavra("Código", False, False)
            .Columns(1).Width = 80
            .Columns(2).HeaderText = DLLSessao.TraduzPalavra("Descrição", False, False)
            .Columns(2).Width = 300
            .Columns(3).HeaderText = DLLSessao.TraduzPalavra("Tipo", False, False)
            .Columns(3).Width = 60
        End With
        ' No row looks selected after a reload. The fields keep whatever was last loaded or reset.
        dgvGRADE.ClearSelection()
        carregando = False
    End Sub

    Private Sub NovoRegistro()
        xID_EQUIP = 0
        txtCODIGO.Text = ""
        txtDESCRICAO.Text = ""
        cboTIPO.SelectedIndex = 0
        ' Index 0 is TCP/IP. When the index changes, the communication handler enables only the IP
        ' field.
        cboCOMUNICACAO.SelectedIndex = 0
        txtIP.Text = ""
        txtPORTA.Text = ""
        cboVELOCIDADE.SelectedIndex = 2
        ' Sensor settings need a saved id, so the link stays off until a record is loaded.
        lnkCONFIG.Enabled = False
        lblSTATUS.Text = DLLSessao.TraduzPalavra("Incluir", False, False)
    End Sub

    Private Sub CarregaDados(ByVal xID As Integer)
        Dim objEQUIP As New EquipamentosEspeciais(DLLSessao)
        Dim dados As New stuEQUIPESP
        ' When the record isn't found, the fields and xID_EQUIP keep their previous values.
        If Not objEQUIP.LocalizarEquipEsp(xID, dados) Then Exit Sub

        xID_EQUIP = xID
        txtCODIGO.Text = dados.Codigo
        txtDESCRICAO.Text = dados.Descricao
        cboTIPO.SelectedValue = dados.Tipo
        cboCOMUNICACAO.SelectedValue = CInt(dados.TipoComunicacao)
        txtIP.Text = dados.IP
        ' A port of 0 is shown as an empty box rather than "0".
        txtPORTA.Text = If(dados.PortaCOM > 0, dados.PortaCOM.ToString, "")
        ' FindStringExact returns -1 for a speed not in the list, such as 1200, which clears the
        ' selection. A speed of 0 leaves the previous choice in place.
        If dados.Velocidade > 0 Then cboVELOCIDADE.SelectedIndex = cboVELOCIDADE.FindStringExact(dados.Velocidade.ToString)
        lnkCONFIG.Enabled = True
        lblSTATUS.Text = DLLSessao.TraduzPalavra("Editar", False, False)
    End Sub

    Private Sub dgvGRADE_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgvGRADE.SelectionChanged
        ' Besides a rebind, ClearSelection can leave CurrentRow set with no selected rows, so only
        ' a real selection loads a record.
        If carregando OrElse dgvGRADE.CurrentRow Is Nothing OrElse dgvGRADE.SelectedRows.Count = 0 Then Exit Sub
        CarregaDados(CInt(dgvGRADE.CurrentRow.Cells(0).Value))
    End Sub

    Private Sub cboCOMUNICACAO_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCOMUNICACAO.SelectedIndexChanged
        If cboCOMUNICACAO.SelectedValue Is Nothing OrElse Not IsNumeric(cboCOMUNICACAO.SelectedValue) Then Exit Sub
        Dim tipo As TipoComunicacao = CType(CInt(cboCOMUNICACAO.SelectedValue), TipoComunicacao)
        ' Enabling works as follows: TcpIP enables IP only, Serial enables port and speed, Modem
        ' enables IP and port, and USB enables none. SalvaDados uses these Enabled states to
        ' decide what to store.
        Dim usaIP As Boolean = tipo = TipoComunicacao.TcpIP OrElse tipo = TipoComunicacao.Modem
        Dim usaPorta As Boolean = tipo = TipoComunicacao.Serial OrElse tipo = TipoComunicacao.Modem
        lblIP.Enabled = usaIP : txtIP.Enabled = usaIP
        lblPORTA.Enabled = usaPorta : txtPORTA.Enabled = usaPorta
        lblVELOCIDADE.Enabled = tipo = TipoComunicacao.Serial : cboVELOCIDADE.Enabled = tipo = TipoComunicacao.Serial
    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        ' With the selection cleared first, SelectionChanged exits on the empty selection and
        ' doesn't reload the old record.
        dgvGRADE.ClearSelection()
        NovoRegistro()
        txtCODIGO.Focus()
    End Sub

    Private Sub btnSALVAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSALVAR.Click
        SalvaDados()
    End Sub

    Private Function SalvaDados() As Boolean
        Dim objEQUIP As New EquipamentosEspeciais(DLLSessao)
        Dim dados As New stuEQUIPESP
        Dim resultado As ResultadoGravacaoEquipEsp

        ' When editing, the stored record is read first, so fields this screen doesn't edit, such
        ' as Config, keep their stored values. A new record starts from an empty structure.
        If xID_EQUIP <> 0 Then objEQUIP.LocalizarEquipEsp(xID_EQUIP, dados)
        dados.Codigo = txtCODIGO.Text.Trim
        dados.Descricao = txtDESCRICAO.Text.Trim
        dados.Tipo = If(cboTIPO.SelectedValue Is Nothing, 0, CInt(cboTIPO.SelectedValue))
        dados.TipoComunicacao = CType(CInt(cboCOMUNICACAO.SelectedValue), TipoComunicacao)
        dados.IP = If(txtIP.Enabled, txtIP.Text.Trim, "")
        ' Val reads leading digits, so "3a" gives 3 and "" gives 0. A value above 32767, such as
        ' 40000, overflows CShort and throws.
        dados.PortaCOM = If(txtPORTA.Enabled, CShort(Val(txtPORTA.Text)), 0S)
        dados.Velocidade = If(cboVELOCIDADE.Enabled, CInt(Val(cboVELOCIDADE.Text)), 0)
        ' A new record's Config is saved as an empty string rather than Nothing.
        If dados.Config Is Nothing Then dados.Config = ""

        If xID_EQUIP = 0 Then
            resultado = objEQUIP.IncluirEquipEsp(dados)
        Else
            resultado = objEQUIP.AlterarEquipEsp(xID_EQUIP, dados)
        End If

        ' Only OK returns True, which lnkCONFIG relies on. Each validation result shows a
        ' translated message and focuses the field it concerns.
        Select Case resultado
            Case ResultadoGravacaoEquipEsp.OK
                ' After an insert, the new id is found by description. This relies on the
                ' description matching a single record.
                If xID_EQUIP = 0 Then xID_EQUIP = objEQUIP.RetornaID(dados.Descricao)
                Dim id As Integer = xID_EQUIP
                Atualiza_Grade()
                ' Reloading from the stored record shows the values as saved, with trimmed text
                ' and zeroed disabled fields. It also switches the status to Editar and enables
                ' lnkCONFIG.
                CarregaDados(id)
                Return True
            Case ResultadoGravacaoEquipEsp.CodigoVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Código'", False, False), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case ResultadoGravacaoEquipEsp.CodigoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Código' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtCODIGO.Focus()
            Case ResultadoGravacaoEquipEsp.DescricaoVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Descrição'", False, False), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEquipEsp.DescricaoJaExistente
                MsgBox(DLLSessao.TraduzPalavra("Já existe um equipamento cadastrado com esta descrição", False, False), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEquipEsp.DescricaoCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Descrição' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtDESCRICAO.Focus()
            Case ResultadoGravacaoEquipEsp.TipoVazio
                MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente um tipo", False, False), MsgBoxStyle.Exclamation)
                cboTIPO.Focus()
            Case ResultadoGravacaoEquipEsp.IPVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Endereço IP'", False, False), MsgBoxStyle.Exclamation)
                txtIP.Focus()
            Case ResultadoGravacaoEquipEsp.IPCaracsInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo 'Endereço IP' contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtIP.Focus()
            Case ResultadoGravacaoEquipEsp.PortaComVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo 'Porta COM'", False, False), MsgBoxStyle.Exclamation)
                txtPORTA.Focus()
            Case ResultadoGravacaoEquipEsp.VelocidadeVazia
                MsgBox(DLLSessao.TraduzPalavra("Selecione corretamente a velocidade de comunicação para o equipamento", False, False), MsgBoxStyle.Exclamation)
                cboVELOCIDADE.Focus()
            Case ResultadoGravacaoEquipEsp.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoEquipEsp.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case Else
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível salvar o equipamento", False, False), MsgBoxStyle.Exclamation)
        End Select
        Return False
    End Function

    Private Sub btnEXCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        ' With nothing loaded there is nothing to delete, so it only beeps.
        If xID_EQUIP = 0 Then
            Beep()
            Exit Sub
        End If

        ' The delete password is checked before the confirmation question.
        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub
        If MsgBox(DLLSessao.TraduzPalavra("Deseja excluir o", False, False) & " '" & txtDESCRICAO.Text & "' ?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then Exit Sub

        ' Only these two results show a message here. Other results go straight to the refresh
        ' below.
        Select Case New EquipamentosEspeciais(DLLSessao).ExcluirEquipEsp(xID_EQUIP)
            Case ResultadoExclusaoEquipEsp.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Critical)
            Case ResultadoExclusaoEquipEsp.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Critical)
        End Select

        ' The grid reloads and the fields reset whatever the delete result was.
        Atualiza_Grade()
        NovoRegistro()
    End Sub

    ''' <summary>
    ''' Opens the sensor settings of the saved box: the Henry controller screen or the Commbox one.
    ''' </summary>
    Private Sub lnkCONFIG_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONFIG.LinkClicked
        ' Saving first guarantees a stored record and a nonzero xID_EQUIP before the settings
        ' screen opens. A failed validation stops here with its message.
        If Not SalvaDados() Then Exit Sub

        ' The type is read after saving. Any value other than 1 opens the Commbox screen.
        If CInt(cboTIPO.SelectedValue) = TIPO_HENRY_CONTROLADORA Then
            Using f As New frmCONFIG_HENRY_CONTROLADORA
                ' RecebeDados selects in the lists the form fills on Load, so it runs after it.
                AddHandler f.Load, Sub() f.RecebeDados(xID_EQUIP)
                ' ShowDialog blocks until the settings screen closes, and Using then disposes it.
                f.ShowDialog()
            End Using
        Else
            Using f As New frmCONFIG_COMMBOX
                ' Same Load hook as the Henry branch, so RecebeDados runs after that form fills
                ' its lists.
                AddHandler f.Load, Sub() f.RecebeDados(xID_EQUIP)
                f.ShowDialog()
            End Using
        End If
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
