' Handles editing of accounts-payable records on this form: it reformats amount boxes when they
' lose focus, mirrors planned values into the paid fields while auto-settle is checked, saves the
' edit panel through ContasPagar, loads a grid row into that panel, deletes selected rows, and
' copies selected accounts into a numbered installment series. pnlCONTA.Tag is the shared state
' between loading and saving: Nothing means the panel creates a new record, while an id means it
' edits that record. The grid double-click sets the id and btnREG_OK reads it. Each successful
' write ends by calling CarregaDados(False) to refresh the grid, and the save and delete paths
' also call EncheComboCredor first.
Imports Galnelia.Comum

Partial Public Class frmCONTAS_PAGAR
    Inherits System.Windows.Forms.Form

#Region "CAMPOS"

    ''' <summary>
    ''' The text is passed through AcertaSeparador before the length check, so the truncation below
    ''' applies to the reformatted text, not to what was typed.
    ''' </summary>
    Private Sub txtVALOR_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVALOR.LostFocus

        With txtVALOR
            .Text = AcertaSeparador(.Text)
            ' Text longer than MaxLength keeps only its first characters. With MaxLength 5,
            ' "123456" becomes "12345".
            If .Text.Length > .MaxLength Then
                .Text = .Text.Substring(0, .MaxLength)
            End If
        End With

    End Sub

    ''' <summary>
    ''' While auto-settle is checked, each edit of the planned value is copied into the paid value,
    ''' so the two stay equal. When it is unchecked, later edits are not propagated.
    ''' </summary>
    Private Sub txtVALOR_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtVALOR.TextChanged

        If chkAUTO_QUITAR.Checked Then txtVALOR_PAGO.Text = txtVALOR.Text

    End Sub

    ''' <summary>
    ''' When checked, the paid date, paid value and date button are disabled and greyed, so the user
    ''' cannot enter paid data that differs from the planned data. When unchecked, they are
    ''' re-enabled but keep whatever values were last copied into them.
    ''' </summary>
    Private Sub chkAUTO_QUITAR_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkAUTO_QUITAR.CheckedChanged

        If chkAUTO_QUITAR.Checked Then

            With mskDATA_PAGO
                .Enabled = False
                .BackColor = Drawing.Color.FromName("Control")
            End With

            With txtVALOR_PAGO
                .Enabled = False
                .BackColor = Drawing.Color.FromName("Control")
            End With

            btnDATA_PAGO.Enabled = False

            ' Both TextChanged handlers are run at once so the paid fields pick up the current
            ' planned date and value without waiting for the next edit.
            mskDATA_TextChanged(sender, e)
            txtVALOR_TextChanged(sender, e)

        Else

            With mskDATA_PAGO
                .Enabled = True
                .BackColor = Drawing.Color.FromName("Window")
            End With

            With txtVALOR_PAGO
                .Enabled = True
                .BackColor = Drawing.Color.FromName("Window")
            End With

            btnDATA_PAGO.Enabled = True

        End If

    End Sub

    ''' <summary>
    ''' Uses the same AcertaSeparador-then-truncate steps as txtVALOR_LostFocus. The multa, juros
    ''' and desconto handlers below repeat the same steps for their boxes.
    ''' </summary>
    Private Sub txtVALOR_PAGO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVALOR_PAGO.LostFocus

        With txtVALOR_PAGO
            .Text = AcertaSeparador(.Text)
            If .Text.Length > .MaxLength Then
                .Text = .Text.Substring(0, .MaxLength)
            End If
        End With

    End Sub

    Private Sub txtMULTA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMULTA.LostFocus

        With txtMULTA
            .Text = AcertaSeparador(.Text)
            If .Text.Length > .MaxLength Then
                .Text = .Text.Substring(0, .MaxLength)
            End If
        End With

    End Sub

    Private Sub txtJUROS_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJUROS.LostFocus

        With txtJUROS
            .Text = AcertaSeparador(.Text)
            If .Text.Length > .MaxLength Then
                .Text = .Text.Substring(0, .MaxLength)
            End If
        End With

    End Sub

    Private Sub txtDESCONTO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDESCONTO.LostFocus

        With txtDESCONTO
            .Text = AcertaSeparador(.Text)
            If .Text.Length > .MaxLength Then
                .Text = .Text.Substring(0, .MaxLength)
            End If
        End With

    End Sub

#End Region

#Region "PANEL CONTA"

    Private Sub btnREG_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREG_CANCELAR.Click

        pnlCONTA.Visible = False

    End Sub

    ''' <summary>
    ''' Saves the panel. A failed permission check for IncluirConta stops before anything is read or
    ''' written, in both insert and edit mode.
    ''' </summary>
    Private Sub btnREG_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnREG_OK.Click

        If Testa_Senha(Usuarios.TipoSenha.IncluirConta) = False Then Exit Sub

        Dim DadosContaPagar As New ContasPagar(DLLSessao)
        Dim stContaPagar As ContasPagar.stuCONTA_PAGAR = Nothing

        ' When editing, the stored record is loaded first, so struct members the form never sets,
        ' such as ControleReg, keep their stored values. For a new record the struct stays at its
        ' defaults.
        If pnlCONTA.Tag Is Nothing = False Then
            ' Alteração
            DadosContaPagar.LocalizarContaPagar(pnlCONTA.Tag, stContaPagar)
        End If

        ' Both creditor ids are cleared so that only one kind is set. Combo index 0 means a
        ' company; any other index means a person whose id was placed in txtNOME.Tag. With no
        ' company selected, EmpresaID stays 0.
        stContaPagar.PessoaID = 0
        stContaPagar.EmpresaID = 0
        If cboTIPO_CREDOR.SelectedIndex = 0 Then
            If cboEMPRESA.SelectedIndex > -1 Then stContaPagar.EmpresaID = cboEMPRESA.SelectedValue
        Else
            stContaPagar.PessoaID = txtNOME.Tag
        End If

        ' A blank or unparseable date is stored as Date.MinValue instead of raising an error here.
        ' Checking the fields is left to the ContasPagar call, whose result is handled below.
        If IsDate(mskDATA.Text) Then
            stContaPagar.PrevisaoData = mskDATA.Text
        Else
            stContaPagar.PrevisaoData = Date.MinValue
        End If
        stContaPagar.PrevisaoValor = AcertaSeparador(txtVALOR.Text)
        ' Vencimento is filled from the paid-date box. Date.MinValue here is the same value the
        ' loader treats as "no paid date" and shows as blank.
        If IsDate(mskDATA_PAGO.Text) Then
            stContaPagar.Vencimento = mskDATA_PAGO.Text
        Else
            stContaPagar.Vencimento = Date.MinValue
        End If
        stContaPagar.ValorTotal = AcertaSeparador(txtVALOR_PAGO.Text)
        stContaPagar.Multa = AcertaSeparador(txtMULTA.Text)
        stContaPagar.Juros = AcertaSeparador(txtJUROS.Text)
        stContaPagar.Desconto = AcertaSeparador(txtDESCONTO.Text)

        stContaPagar.PagamentoTipo = cboTIPO_PAGTO.SelectedValue
        stContaPagar.ContaCorrenteID = cboCONTA_CORRENTE.SelectedValue

        stContaPagar.Observacao = txtOBS.Text

        Dim Resultado As ContasPagar.ResultadoGravacaoContaPagar
        ' The Tag decides the operation: Nothing means insert, and any id means update that id.
        If pnlCONTA.Tag Is Nothing Then
            ' Inclusão
            Resultado = DadosContaPagar.IncluirContaPagar(stContaPagar)
        Else
            ' Alteração
            Resultado = DadosContaPagar.AlterarContaPagar(pnlCONTA.Tag, stContaPagar)
        End If

        ' Each validation result shows a translated message and, except for CredorIDVazio and the
        ' not-found cases, moves focus to the offending control. The panel stays open on every
        ' result except OK, which refreshes the creditor combo and grid and then hides it.
        Select Case Resultado
            Case ContasPagar.ResultadoGravacaoContaPagar.ContaCorrenteIDVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Conta Corrente") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower,
                       MsgBoxStyle.Exclamation)
                cboCONTA_CORRENTE.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.CredorIDVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Credor") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower,
                       MsgBoxStyle.Exclamation)
            Case ContasPagar.ResultadoGravacaoContaPagar.PrevisaoDataVazia
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Vencimento") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower,
                       MsgBoxStyle.Exclamation)
                mskDATA.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.PrevisaoValorVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Previsão Valor") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower,
                       MsgBoxStyle.Exclamation)
                txtVALOR.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.DescontoMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Desconto") & "' " & DLLSessao.TraduzPalavra("não pode ser menor do que zero").ToLower,
                       MsgBoxStyle.Exclamation)
                txtDESCONTO.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.JurosMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Juros") & "' " & DLLSessao.TraduzPalavra("não pode ser menor do que zero").ToLower,
                       MsgBoxStyle.Exclamation)
                txtJUROS.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.MultaMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Multa") & "' " & DLLSessao.TraduzPalavra("não pode ser menor do que zero").ToLower,
                       MsgBoxStyle.Exclamation)
                txtMULTA.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.ValorTotalMenorZero
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Valor Total") & "' " & DLLSessao.TraduzPalavra("não pode ser menor do que zero").ToLower,
                       MsgBoxStyle.Exclamation)
                txtVALOR_PAGO.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.ObservacoesCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Observações") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbNewLine & modPRINCIPAL.MsgCaracteresInvalidos.ToLower, MsgBoxStyle.Exclamation)
                txtOBS.Focus()
            Case ContasPagar.ResultadoGravacaoContaPagar.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case ContasPagar.ResultadoGravacaoContaPagar.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case ContasPagar.ResultadoGravacaoContaPagar.OK
                EncheComboCredor()
                CarregaDados(False)
                pnlCONTA.Visible = False
        End Select


    End Sub

#End Region

#Region "PANEL GRADE"

    ''' <summary>
    ''' Fills the edit panel from the current grid row. Storing the row id in pnlCONTA.Tag switches
    ''' btnREG_OK into update mode.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        Dim DadosContaPagar As New ContasPagar(DLLSessao), stContaPagar As ContasPagar.stuCONTA_PAGAR = Nothing
        Dim DadosUsuario As New Usuarios(DLLSessao)

        pnlCONTA.Tag = CInt(dgvGRADE.CurrentRow.Cells("id").Value)
        DadosContaPagar.LocalizarContaPagar(pnlCONTA.Tag, stContaPagar)

        ' An EmpresaID above 0 marks a company creditor, so the name box and its Tag are cleared.
        ' Otherwise the record is treated as a person: the company combo falls back to its first
        ' item, and the name is looked up from PessoaID.
        If stContaPagar.EmpresaID > 0 Then
            cboTIPO_CREDOR.SelectedIndex = 0
            Procura_Item_Combo(cboEMPRESA, stContaPagar.EmpresaID.ToString)
            txtNOME.Text = ""
            txtNOME.Tag = Nothing
        Else
            cboTIPO_CREDOR.SelectedIndex = 1
            If cboEMPRESA.Items.Count > 0 Then cboEMPRESA.SelectedIndex = 0
            Dim DadosPessoa As New Academia.Pessoas(DLLSessao)
            txtNOME.Text = DadosPessoa.RetornaNome(stContaPagar.PessoaID)
            txtNOME.Tag = stContaPagar.PessoaID
        End If

        ' The planned date is always formatted, even when it is Date.MinValue, whereas the paid
        ' date below is blanked in that case.
        mskDATA.Text = stContaPagar.PrevisaoData.ToString("dd/MM/yyyy")
        txtVALOR.Text = AcertaSeparador(stContaPagar.PrevisaoValor)
        If stContaPagar.Vencimento > Date.MinValue Then
            mskDATA_PAGO.Text = stContaPagar.Vencimento.ToString("dd/MM/yyyy")
        Else
            mskDATA_PAGO.Text = ""
        End If

        ' A total of zero or less is shown as an empty box. The penalty, interest and discount
        ' fields below follow the same rule.
        If stContaPagar.ValorTotal > 0 Then
            txtVALOR_PAGO.Text = AcertaSeparador(stContaPagar.ValorTotal)
        Else
            txtVALOR_PAGO.Text = ""
        End If

        ' Auto-settle is ticked only when both the date text and the value text match exactly. For
        ' example, planned "150,00" and paid "150,00" on the same date check it, while paid ""
        ' leaves it unchecked. A change of state runs chkAUTO_QUITAR_CheckedChanged, which may
        ' recopy the planned values.
        If mskDATA.Text = mskDATA_PAGO.Text And txtVALOR.Text = txtVALOR_PAGO.Text Then
            chkAUTO_QUITAR.Checked = True
        Else
            chkAUTO_QUITAR.Checked = False
        End If

        If stContaPagar.Multa > 0 Then
            txtMULTA.Text = AcertaSeparador(stContaPagar.Multa)
        Else
            txtMULTA.Text = ""
        End If

        If stContaPagar.Juros > 0 Then
            txtJUROS.Text = AcertaSeparador(stContaPagar.Juros)
        Else
            txtJUROS.Text = ""
        End If

        If stContaPagar.Desconto > 0 Then
            txtDESCONTO.Text = AcertaSeparador(stContaPagar.Desconto)
        Else
            txtDESCONTO.Text = ""
        End If
        ' PagamentoTipo is converted to Byte before ToString, so the search uses its numeric text
        ' when matching the combo entry.
        Procura_Item_Combo(cboTIPO_PAGTO, CByte(stContaPagar.PagamentoTipo).ToString)

        Procura_Item_Combo(cboCONTA_CORRENTE, stContaPagar.ContaCorrenteID.ToString)

        txtOBS.Text = stContaPagar.Observacao

        ' Shows who last changed the record and when, with the timestamp formatted to the second.
        txtALTERACAO.Text = DadosUsuario.RetornaNome(stContaPagar.ControleReg.AlteracaoIDUsuario) & " - " & stContaPagar.ControleReg.AlteracaoData.ToString("dd/MM/yyyy HH:mm:ss")

        MostraPanelConta()

    End Sub

    ''' <summary>
    ''' Reuses the double-click loader, passing Nothing as the event args, which the loader never
    ''' reads.
    ''' </summary>
    Private Sub lnkALTERAR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkALTERAR.LinkClicked

        dgvGRADE_CellDoubleClick(sender, Nothing)

    End Sub

    ''' <summary>
    ''' Deletes every selected row after a permission check and a confirmation. The loop stops at
    ''' the first not-found result; rows deleted before that point stay deleted, and the refresh
    ''' still runs.
    ''' </summary>
    Private Sub lnkEXCLUIR_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkEXCLUIR.LinkClicked

        If dgvGRADE.SelectedRows.Count = 0 Then Exit Sub

        If Testa_Senha(Usuarios.TipoSenha.ExcluirConta) = False Then Exit Sub

        If MsgBox(DLLSessao.TraduzPalavra("Tem certeza que deseja excluir os registros selecionados?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Cursor.Current = Cursors.WaitCursor

            Dim DadosContaPagar As New ContasPagar(DLLSessao)

            For Each row As DataGridViewRow In dgvGRADE.SelectedRows

                Select Case DadosContaPagar.ExcluirContaPagar(row.Cells("id").Value)
                    Case ContasPagar.ResultadoExclusaoContaPagar.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                    Case ContasPagar.ResultadoExclusaoContaPagar.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
                        Exit For
                End Select

            Next

            EncheComboCredor()
            CarregaDados(False)

            Cursor.Current = Cursors.Default

        End If

    End Sub

#End Region

#Region "PANEL COPIAR CONTAS"

    ''' <summary>
    ''' Bringing the copy panel to the front keeps it above the other panels before it is shown, and
    ''' the count box gets focus.
    ''' </summary>
    Private Sub lnkCOPIAR_CONTAS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCOPIAR_CONTAS.LinkClicked

        pnlCOPIAR_CONTAS.BringToFront()
        pnlCOPIAR_CONTAS.Visible = True
        txtCOPIAR_CONTA_VEZES.Focus()

    End Sub

    Private Sub btnCOPIAR_CONTA_CANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CONTA_CANCELAR.Click

        pnlCOPIAR_CONTAS.Visible = False

    End Sub

    Private Sub btnCOPIAR_CONTA_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCOPIAR_CONTA_OK.Click

        Dim Vezes As Integer = 0, Intervalo As Integer = 0
        ' Both the copy count and the day interval must parse as integers greater than zero;
        ' otherwise the handler stops with a message and focuses the bad box.
        If Integer.TryParse(txtCOPIAR_CONTA_VEZES.Text, Vezes) = False OrElse Vezes <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade de vezes que a conta será copiada corretamente"), MsgBoxStyle.Exclamation)
            txtCOPIAR_CONTA_VEZES.Focus()
            Exit Sub
        End If

        If Integer.TryParse(txtCOPIAR_CONTA_INTERVALO.Text, Intervalo) = False OrElse Intervalo <= 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Intervalo") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower,
                   MsgBoxStyle.Exclamation)
            txtCOPIAR_CONTA_INTERVALO.Focus()
            Exit Sub
        End If

        Dim DadosContaPagar As New ContasPagar(DLLSessao)
        Dim stContaPagar As ContasPagar.stuCONTA_PAGAR = Nothing

        ' Each selected record becomes part 1 of a series with Vezes+1 parts. With Vezes 3, the
        ' original ends with "1/4" and the copies end with "2/4", "3/4" and "4/4".
        For Each row As DataGridViewRow In dgvGRADE.SelectedRows

            ' The same struct is reused for every row. LocalizarContaPagar refills it, and only
            ' rows it finds are copied.
            If DadosContaPagar.LocalizarContaPagar(row.Cells("id").Value, stContaPagar) Then

                Dim TextoOriginal As String = stContaPagar.Observacao


                Dim NumeroSequencial As String = "1/" & (Vezes + 1).ToString

                ' If the note does not already end with the "1/N" marker, the marker is appended
                ' and the original record is updated. If it does, the marker is cut off
                ' TextoOriginal so the copies do not carry it twice.
                If stContaPagar.Observacao.EndsWith(NumeroSequencial) = False Then

                    If String.IsNullOrEmpty(stContaPagar.Observacao) = False Then stContaPagar.Observacao += " "
                    stContaPagar.Observacao += NumeroSequencial
                    DadosContaPagar.AlterarContaPagar(row.Cells("id").Value, stContaPagar)
                Else
                    TextoOriginal = TextoOriginal.Substring(0, TextoOriginal.Length - NumeroSequencial.Length)
                End If

                ' Copies start unpaid: the paid date is cleared to Date.MinValue and the total to
                ' zero. Each copy's date is counted from the original planned date, not from the
                ' previous copy.
                Dim DataOriginal As Date = stContaPagar.PrevisaoData
                stContaPagar.Vencimento = Date.MinValue
                stContaPagar.ValorTotal = 0

                For v As Integer = 1 To Vezes
                    stContaPagar.Observacao = TextoOriginal & " " & (v + 1).ToString & "/" & (Vezes + 1).ToString
                    ' Copy v is placed Intervalo*v days after the original. With Intervalo 30,
                    ' copy 2 is 60 days later.
                    stContaPagar.PrevisaoData = DataOriginal.AddDays(Intervalo * v)
                    If chkFORCAR_DATA.Checked Then
                        ' With forced dates, the copy is moved back to the original's day of the
                        ' month. For example, an original on day 10 plus 30 days that lands on day
                        ' 9 gives Dif -1, so one day is added to reach day 10. An original on day
                        ' 1 plus 20 days lands on day 21, giving Dif 20, so the copy becomes day 1
                        ' of the next month.
                        Dim Dif As Integer = (stContaPagar.PrevisaoData.Day - DataOriginal.Day)
                        ' A day gap over 15 is taken as a month boundary having been crossed. For
                        ' a positive gap Dif is subtracted before the month is added; for a
                        ' negative gap the month is removed first, then Dif is subtracted.
                        If Dif > 15 Then
                            stContaPagar.PrevisaoData = stContaPagar.PrevisaoData.AddDays(Dif * -1).AddMonths(1)
                        ElseIf Dif < -15 Then
                            stContaPagar.PrevisaoData = stContaPagar.PrevisaoData.AddMonths(-1).AddDays(Dif * -1)
                        Else
                            stContaPagar.PrevisaoData = stContaPagar.PrevisaoData.AddDays(Dif * -1)
                        End If
                    End If
                    ' Each pass inserts a new record from the modified struct, so one selected
                    ' account produces Vezes new rows.
                    DadosContaPagar.IncluirContaPagar(stContaPagar)
                Next v

            End If
        Next

        ' Only the grid is reloaded after copying; unlike save and delete, the creditor combo is
        ' not refilled.
        CarregaDados(False)
        pnlCOPIAR_CONTAS.Visible = False

    End Sub

#End Region

End Class
