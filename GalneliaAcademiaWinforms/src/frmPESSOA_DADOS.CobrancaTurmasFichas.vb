' Drives the person form's secondary panels and the actions that open related forms or the
' enrollment report. Link and button clicks show the billing, class, consumption, extras and
' sheets panels, and the matching close buttons hide them. Class membership is held in the
' dtTURMAS table. The add and remove buttons pass the selected ids to AdicionarTurma and
' RemoverTurma, which edit that table by id. The actions that open a person-specific form or the
' report first call EnviaDados and go on only when it returns True, then pass xID_PESSOA along.
Imports Galnelia.Comum

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The five billing fields are enabled only while the checkbox is checked. Unchecking also
    ''' clears them so no billing data stays behind, and the CEP field goes back to its underscore
    ''' pattern instead of an empty string.
    ''' </summary>
    Private Sub chkUSAR_ENDERECO_COBRANCA_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkUSAR_ENDERECO_COBRANCA.CheckedChanged
        txtCOBRANCA_BAIRRO.Enabled = chkUSAR_ENDERECO_COBRANCA.Checked
        txtCOBRANCA_CEP.Enabled = chkUSAR_ENDERECO_COBRANCA.Checked
        txtCOBRANCA_CIDADE.Enabled = chkUSAR_ENDERECO_COBRANCA.Checked
        txtCOBRANCA_ENDERECO.Enabled = chkUSAR_ENDERECO_COBRANCA.Checked
        txtCOBRANCA_ESTADO.Enabled = chkUSAR_ENDERECO_COBRANCA.Checked
        If chkUSAR_ENDERECO_COBRANCA.Checked = False Then
            txtCOBRANCA_BAIRRO.Text = ""
            txtCOBRANCA_CEP.Text = "_____-___"
            txtCOBRANCA_CIDADE.Text = ""
            txtCOBRANCA_ENDERECO.Text = ""
            txtCOBRANCA_ESTADO.Text = ""
        End If
    End Sub

    Private Sub lnkCOBRANCA_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCOBRANCA.LinkClicked
        pnlCOBRANCA.Visible = True
    End Sub

    Private Sub btnFECHAR_COBRANCA_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAR_COBRANCA.Click
        pnlCOBRANCA.Visible = False
    End Sub

    Private Sub lnkTURMAS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTURMAS.LinkClicked
        ' BringToFront puts the panel at the top of its parent's z-order, so it is drawn over
        ' sibling controls before it becomes visible.
        pnlTURMA.BringToFront()
        pnlTURMA.Visible = True
    End Sub

    Private Sub btnTURMA_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnTURMA_FECHAR.Click
        pnlTURMA.Visible = False
    End Sub

    Private Sub btnADD_TURMA_Click(sender As System.Object, e As System.EventArgs) Handles btnADD_TURMA.Click
        pnlTURMA_ADD.BringToFront()
        pnlTURMA_ADD.Visible = True
        ' The class combo gets focus so a class can be picked as soon as the panel opens.
        cboTURMA.Focus()
    End Sub

    Private Sub btnADD_TURMA_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles btnADD_TURMA_FECHAR.Click
        pnlTURMA_ADD.Visible = False
    End Sub

    ''' <summary>
    ''' Rejects a duplicate id with a warning and returns False; otherwise it appends an id and name
    ''' row and returns True. For example, with rows 3 and 7, adding 7 warns and adds nothing, while
    ''' adding 5 gives three rows. The cast to Integer requires every existing row to hold a
    ''' non-null integer id.
    ''' </summary>
    Private Function AdicionarTurma(ByVal ID As Integer, ByVal Nome As String) As Boolean
        For Each turma As DataRow In dtTURMAS.Rows
            If CType(turma.Item("id"), Integer) = ID Then
                MsgBox(DLLSessao.TraduzPalavra("A turma selecionada já está incluida na lista", False, False), MsgBoxStyle.Exclamation)
                Return False
            End If
        Next
        Dim turma_nova As DataRow = dtTURMAS.NewRow
        turma_nova("id") = ID
        turma_nova("nome") = Nome
        dtTURMAS.Rows.Add(turma_nova)
        Return True
    End Function

    ''' <summary>
    ''' Removes the first row whose id matches and returns True. The Return right after Remove means
    ''' the loop never advances over the changed collection. An id not in the list leaves the table
    ''' as it is and returns False.
    ''' </summary>
    Private Function RemoverTurma(ByVal ID As Integer) As Boolean
        For Each turma As DataRow In dtTURMAS.Rows
            If CType(turma.Item("id"), Integer) = ID Then
                dtTURMAS.Rows.Remove(turma)
                Return True
            End If
        Next
        Return False
    End Function

    Private Sub btnADD_TURMA_OK_Click(sender As System.Object, e As System.EventArgs) Handles btnADD_TURMA_OK.Click
        Dim Selecionou As Boolean

        ' When nothing is selected, it warns and refocuses the combo. Otherwise the add panel
        ' closes only when AdicionarTurma accepted the class, so after a duplicate warning the
        ' user can pick another class.
        If cboTURMA.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Seleciona uma", False, False) & " '" & DLLSessao.TraduzPalavra("Turma", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower(), MsgBoxStyle.Exclamation)
            cboTURMA.Focus()
        Else
            ' SelectedValue is an Object converted implicitly to the Integer parameter, and the
            ' combo's visible text becomes the stored name.
            Selecionou = AdicionarTurma(cboTURMA.SelectedValue, cboTURMA.Text)
            If Selecionou = True Then
                pnlTURMA_ADD.Visible = False
            End If
        End If
    End Sub


    Private Sub btnREM_TURMA_Click(sender As System.Object, e As System.EventArgs) Handles btnREM_TURMA.Click
        If lstTURMA.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Seleciona uma", False, False) & " '" & DLLSessao.TraduzPalavra("Turma", False, False) & "' " & DLLSessao.TraduzPalavra("corretamente", False, False).ToLower(), MsgBoxStyle.Exclamation)
            lstTURMA.Focus()
        Else
            ' The Boolean result is discarded, so a value with no matching row gives no message.
            Call RemoverTurma(lstTURMA.SelectedValue)
        End If
    End Sub

    ''' <summary>
    ''' Opens the receivables form only after EnviaDados succeeds. The form is opened first and then
    ''' told which person to show.
    ''' </summary>
    Private Sub lnkVER_CONTAS_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkVER_CONTAS.LinkClicked
        Dim Continua As Boolean

        Continua = EnviaDados()
        If Continua = False Then
            Exit Sub
        End If

        Abre_Form(frmCONTAS_RECEBER)
        frmCONTAS_RECEBER.InformaPessoa(xID_PESSOA)
    End Sub

    ''' <summary>
    ''' DtRelFichaInscricao returns a result code and a table for xID_PESSOA. A FalhaAoAcessarRTF
    ''' code shows a warning and stops before any report is built.
    ''' </summary>
    Private Sub lnkREL_FICHA_INSCRICAO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkREL_FICHA_INSCRICAO.LinkClicked
        Dim Continua As Boolean

        Continua = EnviaDados()

        If Continua Then
            Dim rel As New Academia.Relatorios(DLLSessao)
            Dim stuListaRet As Academia.Relatorios.stuLISTAPESSOAS = rel.DtRelFichaInscricao(Nothing, Me.xID_PESSOA)

            If stuListaRet.resultado = Academia.Relatorios.ResultadoListagemPessoas.FalhaAoAcessarRTF Then
                MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao abrir o arquivo. Certifique-se de que o mesmo seja um arquivo válido no formato RTF e não esteja sendo usado", False, False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim report As New Stimulsoft.Report.StiReport

            With report
                ' The template comes from the embedded rel_ficha_inscricao resource, and the
                ' person table is registered under the name datatable.
                .Load(My.Resources.rel_ficha_inscricao)

                .RegData("datatable", stuListaRet.dt)
                ' Synchronize runs after RegData so that the dictionary gains a data source from
                ' the registered table. The next two lines assume at least one source exists and
                ' set both its name and alias to datatable.
                .Dictionary.Synchronize()
                .Dictionary.DataSources(0).Name = "datatable"
                .Dictionary.DataSources(0).Alias = "datatable"

                ConfiguraRelatorio(report, Nothing, DLLSessao.CaminhoApp, NomePrograma, False)
                .Show(True)
            End With

        End If
    End Sub

    Private Sub cboCLASSIF_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboCLASSIF.SelectedValueChanged
        ' Any classification value other than 1 shows the five links, and value 1 hides them. For
        ' example, 2 gives True and shows them. CInt requires SelectedValue to be numeric.
        Dim VisivelInvisivel As Boolean = CInt(cboCLASSIF.SelectedValue) <> 1

        lnkSERVICOS.Visible = VisivelInvisivel
        lnkTURMAS.Visible = VisivelInvisivel
        lnkFichas.Visible = VisivelInvisivel
        lnkVER_CONTAS.Visible = VisivelInvisivel
        lnkCOBRANCA.Visible = VisivelInvisivel
    End Sub

    ''' <summary>
    ''' Tells the anamnesis answers form which person to use before opening it.
    ''' </summary>
    Private Sub lnkFICHA_ANAMNESE_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFICHA_ANAMNESE.LinkClicked
        If EnviaDados() = True Then
            With frmRESPOSTAS_ANAMNESE
                .InformaPessoa(xID_PESSOA)
                Abre_Form(frmRESPOSTAS_ANAMNESE)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Both counters are reset to 0 first, so a cleared selection or an empty query result shows
    ''' zeros rather than the previous class's figures.
    ''' </summary>
    Private Sub cboTURMA_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboTURMA.SelectedIndexChanged
        lblTURMA_QTD_ATUAL.Text = "0"
        lblTURMA_QTD_MAXIMA.Text = "0"

        If cboTURMA.SelectedIndex = -1 Then
            Exit Sub
        End If

        Dim Consulta As New Comum.Consultas(DLLSessao)

        ' CInt followed by ToString means only an integer's text is placed in the two SQL strings.
        Dim TurmaID As String = CInt(cboTURMA.SelectedValue).ToString()
        Dim dtQTD_ATUAL = Consulta.RetornaTabela("select count(*) as c from pessoas_turmas where turma_id = " + TurmaID, 0, False)

        ' Each table is disposed after its single value is read. A label changes only when the
        ' query returned a row with a non-null value.
        Using (dtQTD_ATUAL)
            If dtQTD_ATUAL.Rows.Count > 0 AndAlso dtQTD_ATUAL.Rows(0).Item("c") IsNot DBNull.Value Then
                lblTURMA_QTD_ATUAL.Text = dtQTD_ATUAL.Rows(0).Item("c").ToString()
            End If
        End Using

        ' Reads the class capacity from turmas for comparison with the member count from
        ' pessoas_turmas shown above.
        Dim dtQTD_MAXIMA = Consulta.RetornaTabela("select quantidade_max from turmas where id = " + TurmaID, 0, False)

        Using (dtQTD_MAXIMA)
            If dtQTD_MAXIMA.Rows.Count > 0 AndAlso dtQTD_MAXIMA.Rows(0).Item("quantidade_max") IsNot DBNull.Value Then
                lblTURMA_QTD_MAXIMA.Text = dtQTD_MAXIMA.Rows(0).Item("quantidade_max").ToString()
            End If
        End Using
    End Sub

    Private Sub lnkCONSUMO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkCONSUMO.LinkClicked
        pnlCONSUMO.BringToFront()
        pnlCONSUMO.Visible = True
    End Sub

    Private Sub chkEXIGIR_SENHA_CONSUMO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkEXIGIR_SENHA_CONSUMO.CheckedChanged
        ' Checking enables only the first password box. The repeat box is enabled later by typing
        ' in it (see the TextChanged handler below).
        If chkEXIGIR_SENHA_CONSUMO.Checked Then
            txtSENHA_CONSUMO.Enabled = True
        Else
            txtSENHA_CONSUMO.Enabled = False
            txtSENHA_CONSUMO.Text = ""
            ' The repeat box is disabled after the password is cleared, because clearing can raise
            ' TextChanged on the first box, which would enable it again.
            txtREPETIR_SENHA_CONSUMO.Enabled = False
            txtREPETIR_SENHA_CONSUMO.Text = ""
        End If
    End Sub

    Private Sub txtSENHA_CONSUMO_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtSENHA_CONSUMO.TextChanged
        ' Any change, even to an empty text, enables the repeat box.
        txtREPETIR_SENHA_CONSUMO.Enabled = True
    End Sub

    Private Sub cmdCC_FECHAR_Click(sender As System.Object, e As System.EventArgs) Handles cmdCC_FECHAR.Click
        pnlCONSUMO.Visible = False
    End Sub

    ''' <summary>
    ''' Passes ConsultaLimitePessoas the flag that the classification is 1. Only when the call
    ''' returns True is the limit warning form opened, with its Visitante flag set by the same
    ''' comparison.
    ''' </summary>
    Private Sub TestaLimitePessoas()
        Dim Registro As New Comum.RegistroSistema(DLLSessao)

        With Registro
            If .ConsultaLimitePessoas(0, 0, CInt(cboCLASSIF.SelectedValue) = 1) Then
                'Caso seja um visitante
                frmAVISO_LIMITE_PESSOAS_REGISTRO.Visitante = CInt(cboCLASSIF.SelectedValue) = 1
                Abre_Form(frmAVISO_LIMITE_PESSOAS_REGISTRO)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Opens the training sheet form for the person once EnviaDados succeeds, informing the person
    ''' before opening.
    ''' </summary>
    Private Sub lnkFICHATREINO_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFICHATREINO.LinkClicked
        Dim Continua As Boolean

        Continua = EnviaDados()
        If Continua = False Then
            Exit Sub
        End If

        frmFICHA_TREINO.InformaPessoa(xID_PESSOA)
        Abre_Form(frmFICHA_TREINO)
    End Sub

    Private Sub lnkExtras_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkExtras.LinkClicked
        pnlEXTRAS.Visible = True
        pnlEXTRAS.BringToFront()
    End Sub

    Private Sub lnkFichas_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFichas.LinkClicked
        pnlFICHAS.Visible = True
        pnlFICHAS.BringToFront()
    End Sub

    Private Sub btnFECHAREXTRAS_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHAREXTRAS.Click
        pnlEXTRAS.Visible = False
    End Sub

    Private Sub btnFECHARFICHAS_Click(sender As System.Object, e As System.EventArgs) Handles btnFECHARFICHAS.Click
        pnlFICHAS.Visible = False
    End Sub

    ''' <summary>
    ''' Picture-box counterpart of the training sheet link, with the same steps.
    ''' </summary>
    Private Sub pcbFICHASTREINO_Click(sender As Object, e As System.EventArgs) Handles pcbFICHASTREINO.Click
        Dim Continua As Boolean

        Continua = EnviaDados()
        If Continua = False Then
            Exit Sub
        End If

        frmFICHA_TREINO.InformaPessoa(xID_PESSOA)
        Abre_Form(frmFICHA_TREINO)
    End Sub

    ''' <summary>
    ''' Picture-box counterpart of the enrollment report link. It runs the same sequence:
    ''' EnviaDados, the RTF check, then template load, data registration and renaming of
    ''' DataSources(0).
    ''' </summary>
    Private Sub PictureBox6_Click(sender As Object, e As System.EventArgs) Handles PictureBox6.Click
        Dim Continua As Boolean

        Continua = EnviaDados()

        If Continua Then
            Dim rel As New Academia.Relatorios(DLLSessao)
            Dim stuListaRet As Academia.Relatorios.stuLISTAPESSOAS = rel.DtRelFichaInscricao(Nothing, Me.xID_PESSOA)

            If stuListaRet.resultado = Academia.Relatorios.ResultadoListagemPessoas.FalhaAoAcessarRTF Then
                MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao abrir o arquivo. Certifique-se de que o mesmo seja um arquivo válido no formato RTF e não esteja sendo usado", False, False), MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            Dim report As New Stimulsoft.Report.StiReport

            With report
                .Load(My.Resources.rel_ficha_inscricao)

                .RegData("datatable", stuListaRet.dt)
                .Dictionary.Synchronize()
                .Dictionary.DataSources(0).Name = "datatable"
                .Dictionary.DataSources(0).Alias = "datatable"

                ConfiguraRelatorio(report, Nothing, DLLSessao.CaminhoApp, NomePrograma, False)
                .Show(True)
            End With

        End If
    End Sub

    ''' <summary>
    ''' Picture-box counterpart of the anamnesis link.
    ''' </summary>
    Private Sub PictureBox4_Click(sender As Object, e As System.EventArgs) Handles PictureBox4.Click
        If EnviaDados() = True Then
            With frmRESPOSTAS_ANAMNESE
                .InformaPessoa(xID_PESSOA)
                Abre_Form(frmRESPOSTAS_ANAMNESE)
            End With
        End If
    End Sub

    ''' <summary>
    ''' Opens the specific extra release form, but only after EnviaDados succeeds.
    ''' </summary>
    Private Sub PictureBox2_Click(sender As Object, e As System.EventArgs) Handles PictureBox2.Click
        Dim Continua As Boolean

        Continua = EnviaDados()
        If Continua = False Then
            Exit Sub
        End If

        Abre_Form(frmLIBERACAOEXTRA_ESPECIFICA)

        'Inicializa o form passando o id da pessoa
        frmLIBERACAOEXTRA_ESPECIFICA.InformaPessoa(xID_PESSOA)
    End Sub

    ''' <summary>
    ''' Opens the specific extra block form, but only after EnviaDados succeeds.
    ''' </summary>
    Private Sub PictureBox3_Click(sender As Object, e As System.EventArgs) Handles PictureBox3.Click
        Dim Continua As Boolean

        Continua = EnviaDados()
        If Continua = False Then
            Exit Sub
        End If

        Abre_Form(frmBLOQUEIOEXTRA_ESPECIFICA)

        'Inicializa o form passando o id da pessoa
        frmBLOQUEIOEXTRA_ESPECIFICA.InformaPessoa(xID_PESSOA)
    End Sub

    Private Sub mskNASCIMENTO_TextChanged(sender As System.Object, e As System.EventArgs) Handles mskNASCIMENTO.TextChanged
        CalculaIdade()
    End Sub

    ''' <summary>
    ''' Counts whole years as the difference in years, minus one when this year's birthday is still
    ''' ahead. For example, born on day 20 of month 8 with today on day 10 of month 3, 34 years
    ''' later: 34 minus 1 gives 33. Text that is not a date leaves idade at 0. An age of 0 or a
    ''' negative age from a future date clears the label.
    ''' </summary>
    Private Sub CalculaIdade()
        Dim data_nasc As DateTime
        Dim idade As Integer

        If IsDate(mskNASCIMENTO.Text) Then
            ' mskNASCIMENTO raises TextChanged on each edit, so the label is recalculated as the
            ' date is typed.
            data_nasc = CType(mskNASCIMENTO.Text, Date)
            idade = (Now.Year - data_nasc.Year)

            If Now.Month < data_nasc.Month Or (Now.Month = data_nasc.Month And Now.Day < data_nasc.Day) Then
                idade -= 1
            End If
        End If

        If idade > 0 Then
            lblIDADE.Text = idade & " " & DLLSessao.TraduzPalavra("anos", False, False)
        Else
            lblIDADE.Text = ""
        End If
    End Sub

    Private Sub lnkFICHASAVALIACAO_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkFICHASAVALIACAO.LinkClicked
        AbreFichasAvaliacao()
    End Sub

    Private Sub pcbFICHASAVALIACAO_Click(sender As System.Object, e As System.EventArgs) Handles pcbFICHASAVALIACAO.Click
        AbreFichasAvaliacao()
    End Sub

    ''' <summary>
    ''' Shared by the evaluation sheets link and picture box. It informs the answers form of the
    ''' person before opening it, and does so only after EnviaDados succeeds.
    ''' </summary>
    Private Sub AbreFichasAvaliacao()
        If EnviaDados() Then
            With frmRESPOSTAS_AVALIACAO
                .InformaPessoa(xID_PESSOA)
                Abre_Form(frmRESPOSTAS_AVALIACAO)
            End With
        End If
    End Sub

End Class
