' Dialog that fills the public dadosCheque with one cheque's number, holder, bank, agency,
' account, value, place and optional date for the caller to read afterward. The caller sets
' dadosCheque (id -1 for a new cheque) and listaTemporaria before showing the form. Load fills the
' bank list; for an existing cheque it also copies the fields into the controls and drops that
' cheque's row from listaTemporaria. btnCONCLUIR_Click asks for a password, copies the controls
' back into dadosCheque and has Cheques.Checa_Dados judge them against listaTemporaria. Only when
' no listed failure comes back and the date is valid does it set retornoOK and close.
Option Explicit On
Imports Galnelia.Comum

Public Class frmCHEQUE_DADOS

    'Variáveis públicas
    Public dadosCheque As New Galnelia.Comum.Cheques.stuCHEQUE
    ''' <summary>
    ''' Rows whose "cheque" column holds a stuCHEQUE; it must be set before Load runs on the edit
    ''' path, which iterates it, and it is handed to Checa_Dados on confirm.
    ''' </summary>
    Public listaTemporaria As DataTable
    ''' <summary>
    ''' Set to True only at the end of a successful btnCONCLUIR_Click; cancelling or closing the
    ''' window never touches it.
    ''' </summary>
    Public retornoOK As Boolean

    Private Sub frmCHEQUE_DADOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        DLLSessao.TraduzTela(Me, Nothing, False, False)
        EncheCombos()

        ' Any id other than -1 is treated as an existing cheque being edited.
        If dadosCheque.id <> -1 Then
            CarregaDados()
            Dim fCheque As Comum.Cheques.stuCHEQUE

            ' The row matching number, bank, agency and account is removed, so the list later
            ' passed to Checa_Dados no longer contains the cheque being edited.
            For Each linha As DataRow In listaTemporaria.Rows
                If Not linha("cheque") Is Nothing Then
                    fCheque = CType(linha("cheque"), Comum.Cheques.stuCHEQUE)
                    If dadosCheque.n_cheque = fCheque.n_cheque AndAlso dadosCheque.banco_id = fCheque.banco_id AndAlso dadosCheque.agencia = fCheque.agencia AndAlso dadosCheque.n_conta_corrente = fCheque.n_conta_corrente Then
                        listaTemporaria.Rows.Remove(linha)
                        ' Leaving right after Remove stops the For Each before its enumerator
                        ' advances over the changed row collection.
                        Exit For
                    End If
                End If
            Next
            lblSTATUS.Text = modPRINCIPAL.DLLSessao.TraduzPalavra("Editar", False, False)
        Else
            ' A new cheque may still arrive with a preset value, which is shown in the value box.
            txtVALOR.Text = AcertaSeparador(dadosCheque.valor)

            lblSTATUS.Text = modPRINCIPAL.DLLSessao.TraduzPalavra("Incluir", False, False)
        End If


    End Sub

    Private Sub EncheCombos()

        Dim clsBuscas As New Comum.Consultas(DLLSessao)
        ' The combo shows descricao but yields id as SelectedValue, which btnCONCLUIR_Click reads
        ' with CInt as banco_id.
        cboBANCO.DataSource = clsBuscas.RetornaTabela("SELECT id, descricao FROM bancos ORDER BY descricao", 0, False)
        cboBANCO.DisplayMember = "descricao"
        cboBANCO.ValueMember = "id"

    End Sub

    Private Sub CarregaDados()

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        txtNUMERO.Text = dadosCheque.n_cheque
        txtTITULAR.Text = dadosCheque.titular
        ' Works only because EncheCombos already bound the list; an id absent from bancos leaves
        ' no selection.
        cboBANCO.SelectedValue = dadosCheque.banco_id
        txtAGENCIA.Text = dadosCheque.agencia
        txtCONTA_CORRENTE.Text = dadosCheque.n_conta_corrente
        txtVALOR.Text = AcertaSeparador(dadosCheque.valor)
        If Not dadosCheque.praca Is Nothing Then
            txtPRACA.Text = dadosCheque.praca
        End If
        ' An unset Date equals Nothing (the type's default), which is also what btnCONCLUIR_Click
        ' stores when the mask is empty, so no date stays blank on reload.
        If dadosCheque.bom_para <> Nothing Then
            mskDATA.Text = dadosCheque.bom_para.ToShortDateString
        End If

        txtNUMERO.Focus()

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        ' The data is left untouched unless the password check for AlterarPagto passes.
        If Testa_Senha(Usuarios.TipoSenha.AlterarPagto) = False Then Exit Sub

        Dim clsCheque As New Galnelia.Comum.Cheques(modPRINCIPAL.DLLSessao)
        dadosCheque.n_cheque = txtNUMERO.Text.Trim
        dadosCheque.titular = txtTITULAR.Text.Trim
        dadosCheque.banco_id = CInt(cboBANCO.SelectedValue)
        dadosCheque.agencia = txtAGENCIA.Text.Trim
        dadosCheque.n_conta_corrente = txtCONTA_CORRENTE.Text.Trim
        ' An empty box becomes 0 rather than reaching CDbl with an empty string.
        dadosCheque.valor = If(txtVALOR.Text.Trim = String.Empty, 0, CDbl(txtVALOR.Text))
        ' Blank place is stored as Nothing, which CarregaDados skips when filling txtPRACA.
        dadosCheque.praca = If(txtPRACA.Text.Trim = String.Empty, Nothing, txtPRACA.Text.Trim)

        ' Each listed failure shows a translated warning, focuses the field at fault and leaves
        ' the form open; any result not listed falls through to the date check.
        Select Case clsCheque.Checa_Dados(dadosCheque, listaTemporaria)

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.ChequeJaExistente
                MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um cheque cadastrado com estes dados", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNUMERO.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.RegistroNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.UsuarioNaoEncontrado
                MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.NChequeVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Número", False, False) & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNUMERO.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.NChequeCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Número", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtNUMERO.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.TitularVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Titular", False, False) & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtTITULAR.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.TitularCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Titular", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtTITULAR.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.BancoIDVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Selecione corretamente um banco", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                cboBANCO.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.AgenciaVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Agência", False, False) & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtAGENCIA.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.AgenciaCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Agência", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtAGENCIA.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.NContaCorrenteVazio
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " '" & DLLSessao.TraduzPalavra("Conta Corrente", False, False) & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCONTA_CORRENTE.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.NContaCorrenteCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Conta Corrente", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtCONTA_CORRENTE.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.ValorMenorOuIgualAZero
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Valor", False, False) & "' " & DLLSessao.TraduzPalavra("deve ser maior do que zero", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtVALOR.Focus()
                Exit Sub

            Case Galnelia.Comum.Cheques.ResultadoGravacaoCheque.PracaCaracsInvalidos
                MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & " '" & DLLSessao.TraduzPalavra("Praça", False, False) & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & Chr(13) & MsgCaracteresInvalidos(), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                txtPRACA.Focus()
                Exit Sub

        End Select

        'A data é opcional
        If mskDATA.Text <> "__/__/____" Then

            ' The mask text equals "__/__/____" only when nothing was typed, which makes the date
            ' optional. Otherwise it must parse and lie between the two limits; both literals read
            ' the same in day-first or month-first order.
            If IsDate(mskDATA.Text) = False OrElse CDate(mskDATA.Text) < CDate("01/01/1900") OrElse CDate(mskDATA.Text) > CDate("06/06/2079") Then
                MessageBox.Show(DLLSessao.TraduzPalavra("Preencha a data corretamente", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                mskDATA.Focus()
                Exit Sub
            Else
                dadosCheque.bom_para = CDate(mskDATA.Text)
            End If

        Else
            ' Stores the Date default, the value CarregaDados treats as no date.
            dadosCheque.bom_para = Nothing
        End If

        ' A new cheque leaves with id 0 instead of -1.
        If dadosCheque.id = -1 Then dadosCheque.id = 0
        retornoOK = True
        Me.Close()

    End Sub

    Private Sub txtVALOR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVALOR.LostFocus
        ' AcertaSeparador is run again here on whatever the user typed, as CarregaDados and Load
        ' do on stored values.
        Me.txtVALOR.Text = AcertaSeparador(Me.txtVALOR.Text)
        ' This keeps the first 10 characters to respect MaxLength 10. For example, "1234567890,00"
        ' becomes "1234567890".
        If Me.txtVALOR.Text.Length > 10 Then
            Me.txtVALOR.Text = Me.txtVALOR.Text.Substring(0, 10)
        End If
    End Sub

    Private Sub btnDATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDATA.Click

        ' mc is placed 80 pixels above btnDATA, left-aligned with it, and starts on the typed date
        ' when that date parses.
        mc.Top = btnDATA.Top - 80
        mc.Left = btnDATA.Left

        If IsDate(mskDATA.Text) Then
            mc.SetDate(CDate(mskDATA.Text))
        End If

        mc.BringToFront()
        mc.Visible = True
    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected

        ' Written as dd/MM/yyyy so it fits the mask that btnCONCLUIR_Click later checks with
        ' IsDate and CDate.
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        ' Closes without setting retornoOK; any row Load removed from listaTemporaria stays
        ' removed.
        Me.Close()

    End Sub
End Class
