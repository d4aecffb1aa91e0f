' Builds one labelled text box per row of perguntas_adicionais for a given person, adds a heading
' label whenever the group changes, and saves the typed answers back to pessoas_respostas.
' Carrega_dados sets xID_pessoa and fills txtCAMPO and lblNOME_CAMPO, and btnCONCLUIR_Click later
' walks those lists by index, so loading must come before saving. Saving first deletes every
' stored answer for the person, then inserts each non-empty box and stops at the first rejected
' one. On load, the Concluir button is disabled when the user's registration restriction check
' returns True.
Imports Galnelia.AcademiaWinforms.modPRINCIPAL
Imports Galnelia.ControlsNet

Public Class frmRESPOSTASADICIONAIS
    ''' <summary>
    ''' Set only by Carrega_dados; if it was never called, saving queries and inserts with 0.
    ''' </summary>
    Dim xID_pessoa As Integer
    Private lblGRUPO As New List(Of Label)
    ''' <summary>
    ''' Grows in step with txtCAMPO, one entry each per IncluiCampo call, so index i names text box
    ''' i; the RespostaVazia message depends on this. Group headings go to lblGRUPO and do not add
    ''' to this count.
    ''' </summary>
    Private lblNOME_CAMPO As New List(Of Label)
    Private txtCAMPO As New List(Of TextBox)

    Private Sub IncluiCampo(ByVal TextoLabel As String, ByVal TagTextBox As String, ByVal tamanho As Integer, Optional ByVal resposta As String = "")

        Dim Contador As Integer

        ' Row position comes from the number of field labels only. A heading added just before a
        ' field gets the same Contador and shares its row, at x 10 against 190. Example: with no
        ' fields yet, Contador is 1, both labels sit at y 31 and the box at y 26.
        Contador = lblNOME_CAMPO.Count + 1

        ' Paired with ResumeLayout and PerformLayout at the end, so the panel lays out once per
        ' field rather than after each control is added.
        Panel1.SuspendLayout()

        Dim novoLABEL As Label = New Label()
        Dim novoTextBox As TextBox

        With novoLABEL
            .AutoSize = True
            .Location = New Point(190, 5 + (Contador * 26))
            .Name = "Label" + CStr(Contador)
            .Text = TextoLabel
        End With
        lblNOME_CAMPO.Add(novoLABEL)


        novoTextBox = New TextBox()

        With novoTextBox
            .Location = New Point(390, Contador * 26)
            .Name = "TextBox" + CStr(Contador)
            ' Six pixels per allowed character; tamanho 10 gives a 60-pixel box that accepts 10
            ' characters.
            .Size = New Size(tamanho * 6, 20)
            .Text = resposta
            ' Tab order follows load order, which the Enter handling relies on to move to the next
            ' answer.
            .TabIndex = Contador
            ' The question id travels in Tag as text; saving converts it back with CInt.
            .Tag = TagTextBox
            .MaxLength = tamanho
        End With
        txtCAMPO.Add(novoTextBox)

        'Adiciona eventos no novo textbox
        AddHandler novoTextBox.GotFocus, AddressOf TextBox_GotFocus
        AddHandler novoTextBox.KeyPress, AddressOf TextBox_KeyPress

        With Panel1
            .Controls.Add(novoTextBox)
            .Controls.Add(novoLABEL)
            .ResumeLayout(False)
            .PerformLayout()
        End With
    End Sub

    Private Sub TextBox_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Typing into a focused box replaces the whole existing answer.
        CType(sender, TextBox).SelectAll()

    End Sub
    Private Sub TextBox_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)

        ' Enter acts like Tab. The key is cleared and marked handled so it is not processed as
        ' input, then a Tab keystroke moves focus to the next TabIndex.
        If e.KeyChar = Chr(13) Then
            e.KeyChar = Chr(0)
            e.Handled = True

            SendKeys.Send("{TAB}")
        End If

    End Sub
    Private Sub IncluiGrupo(ByVal TextoLabel As String, ByVal TagTextBox As String)

        Dim Contador As Integer

        Contador = lblNOME_CAMPO.Count + 1

        Panel1.SuspendLayout()

        Dim novoLABEL As Label = New Label()

        With novoLABEL
            .AutoSize = True
            .Location = New Point(10, 5 + (Contador * 26))
            .Name = "Label" + CStr(Contador)
            .Text = TextoLabel
        End With

        lblGRUPO.Add(novoLABEL)

        With Panel1

            .Controls.Add(novoLABEL)
            .ResumeLayout(False)
            .PerformLayout()
        End With
    End Sub
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONFIGURAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONFIGURAR.Click
        Abre_Form(My.Forms.frmPERGUNTASADICIONAIS)
    End Sub

    Public Sub Carrega_dados(ByVal idpessoa As Integer)

        Dim xSQL As New Comum.Consultas(DLLSessao)
        Dim novaTabela As New DataTable
        Dim grupo_anterior As String
        Dim novaTabelaRespostas As New DataTable

        xID_pessoa = idpessoa

        ' Ordering by grupo then ordem keeps each group's rows contiguous. Columns are read by
        ' position: 0 id, 1 descricao, 2 grupo, 3 tamanho.
        novaTabela = xSQL.RetornaTabela("Select id, descricao, grupo, tamanho from perguntas_adicionais order by grupo, ordem", 0, False)

        grupo_anterior = ""

        For Each row As DataRow In novaTabela.Rows

            ' The comparison ignores case, so "Geral" followed by "GERAL" yields one heading,
            ' shown with the first row's casing. Because grupo_anterior starts empty, leading rows
            ' with an empty group get no heading.
            If row(2).ToString().ToUpper() <> grupo_anterior Then
                IncluiGrupo(row(2).ToString(), "")
                grupo_anterior = row(2).ToString().ToUpper()
            End If

            'procura as respostas dos adicionais cadastradas para a pessoa
            novaTabelaRespostas = xSQL.RetornaTabela("Select resposta from pessoas_respostas where pergunta_id = " & row(0).ToString() & " and pessoa_id = " & idpessoa.ToString(), 0, False)

            'Coloca as respostas carregadas, vazia caso não haja uma resposta cadastrada
            If novaTabelaRespostas.Rows.Count <> 0 Then
                ' Only the first returned answer row is shown.
                IncluiCampo(row(1).ToString(), row(0).ToString(), CInt(row(3)), novaTabelaRespostas.Rows(0)(0).ToString())
            Else
                IncluiCampo(row(1).ToString(), row(0).ToString(), CInt(row(3)), "")
            End If

        Next

    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        Dim i As Integer
        Dim objetos As New Comum.PessoasRespostas(DLLSessao)
        Dim reg As New Comum.PessoasRespostas.stuRESPOSTA
        Dim xSQL As New Comum.Consultas(DLLSessao)
        Dim tabelaRespostas As New DataTable
        Dim campoVazio As String = ""

        ' Snapshot of the stored answers taken before they are deleted, kept so they can be
        ' written back if an insert fails.
        tabelaRespostas = xSQL.RetornaTabela("select pergunta_id, pessoa_id, resposta from pessoas_respostas where  pessoa_id = " & CStr(xID_pessoa), 0, False)

        Dim result As Comum.PessoasRespostas.ResultadoGravacaoResposta

        'Exclui as perguntas, coloca uma nova lista com base nas respostas do formulario
        For Each row As DataRow In tabelaRespostas.Rows

            ' Column 1 is pessoa_id and column 0 is pergunta_id, matching the select above.
            objetos.ExcluirResposta(CInt(row(1)), CInt(row(0)))

        Next

        'Grava no BD
        For i = 0 To txtCAMPO.Count - 1
            'Verifica se o campo é vazio, se for, nao grava-o
            If txtCAMPO(i).Text.Length <> 0 Then
                reg.PerguntaID = CInt(txtCAMPO(i).Tag)
                reg.Resposta = txtCAMPO(i).Text
                reg.PessoaID = xID_pessoa
                result = objetos.IncluirResposta(reg)

                'Trata o erro na inclusão da resposta adicional 
                Select Case result
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.PerguntaIDVazia
                        campoVazio = DLLSessao.TraduzPalavra("Erro na gravação : Pergunta não encontrada")
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.PessoaIDVazia
                        campoVazio = DLLSessao.TraduzPalavra("Erro na gravação : Pessoa não encontrada")
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.RegistroNaoEncontrado
                        campoVazio = DLLSessao.TraduzPalavra("Registro não Encontrado")
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.RespostaCaracsInvalidos
                        campoVazio = DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Resposta") & "' " & DLLSessao.TraduzPalavra("contém caracteres inválidos") & vbCr & MsgCaracteresInvalidos()
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.RespostaJaExiste
                        campoVazio = DLLSessao.TraduzPalavra("Resposta já cadastrada")
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.RespostaVazia
                        ' Reads the question text through the shared index i, since the label list
                        ' matches txtCAMPO.
                        campoVazio = DLLSessao.TraduzPalavra("Você deve responder o campo") & " " & lblNOME_CAMPO(i).Text
                    Case Comum.PessoasRespostas.ResultadoGravacaoResposta.UsuarioNaoEncontrado
                        campoVazio = (DLLSessao.TraduzPalavra("Usuário não encontrado"))
                End Select

                ' Stops at the first failed answer and keeps the form open. The answers already
                ' written stay, and every other question gets its stored answer back; one already
                ' answered again is refused as RespostaJaExiste and keeps the new answer.
                If result <> Comum.PessoasRespostas.ResultadoGravacaoResposta.Ok Then
                    For Each row As DataRow In tabelaRespostas.Rows
                        objetos.IncluirResposta(New Comum.PessoasRespostas.stuRESPOSTA With {.PessoaID = CInt(row(1)), .PerguntaID = CInt(row(0)), .Resposta = row(2).ToString})
                    Next
                    MessageBox.Show(campoVazio, Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Exit Sub
                End If
            End If

        Next

        ' Reached only when every non-empty box was inserted with Ok.
        Me.Close()
    End Sub

#Region " Eventos do Panel "

    Private Sub Panel1_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles Panel1.Scroll
        ' Repaints the panel on each scroll step so the dynamically added labels and boxes redraw
        ' at their new offsets.
        Panel1.Refresh()
    End Sub

#End Region

    Private Sub frmRESPOSTASADICIONAIS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load


        Me.Location = New System.Drawing.Point(10, 10)

        DLLSessao.TraduzTela(Me)

        Dim xRestricoesCadastros As New Comum.RestricoesCadastros(DLLSessao)

        ' A True result for Pessoas/Incluir disables only Concluir, so answers can still be viewed
        ' and edited but not saved.
        If xRestricoesCadastros.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Comum.RestricoesCadastros.TiposTelasCadastro.Pessoas, Comum.RestricoesCadastros.TiposAcao.Incluir) Then

            btnCONCLUIR.Enabled = False

        End If


    End Sub
End Class
