Imports System.Collections.Generic
Imports Galnelia.Comum

''' <summary>
''' Slip export layouts (table boletos_layouts): each layout is the set of commands
''' with the same name, in order, split into header, detail and footer.
''' </summary>
Public Class frmBOLETOS_LAYOUTS

    ''' <summary>
    ''' Created in Load before anything else runs; every handler here, the combo texts and the grid
    ''' texts go through this one instance.
    ''' </summary>
    Private objLAYOUTS As BoletosLayouts
    ' True while the screen itself sets the upper-case box, so no update is written.
    Private mCARREGANDO As Boolean

    Private Sub frmBOLETOS_LAYOUTS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmBOLETOS_LAYOUTS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Must exist before EncheCombos, which asks it for each field's text, and before
        ' Atualiza_Lista, whose selection leads on to Atualiza_Grade and LimpaComando.
        objLAYOUTS = New BoletosLayouts(DLLSessao)

        ' The combos are filled first because Atualiza_Grade turns each stored section number into
        ' its text by searching the section combo's table. That table has to be filled before the
        ' first list selection refreshes the grid.
        EncheCombos()
        Atualiza_Lista("")

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Both combos are bound to id/descricao tables whose id is the enum's integer. SelectedValue
    ''' can therefore be cast straight back to TSecaoLayout or TCampoLayout in LeComando, and set
    ''' from stored numbers in dgvGRADE_CellClick.
    ''' </summary>
    Private Sub EncheCombos()
        Dim dtSecao As New DataTable
        dtSecao.Columns.Add("id", GetType(Integer))
        dtSecao.Columns.Add("descricao", GetType(String))
        ' Only these three sections are offered, and the grid and the preview expect a stored
        ' section to be one of them.
        dtSecao.Rows.Add(CInt(BoletosLayouts.TSecaoLayout.Cabecalho), DLLSessao.TraduzPalavra("Cabeçalho"))
        dtSecao.Rows.Add(CInt(BoletosLayouts.TSecaoLayout.Detalhe), DLLSessao.TraduzPalavra("Detalhe"))
        dtSecao.Rows.Add(CInt(BoletosLayouts.TSecaoLayout.Rodape), DLLSessao.TraduzPalavra("Rodapé"))

        With cboSECAO
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .DataSource = dtSecao
        End With

        Dim dtCampo As New DataTable
        dtCampo.Columns.Add("id", GetType(Integer))
        dtCampo.Columns.Add("descricao", GetType(String))
        ' Every TCampoLayout member becomes an item, in the order Enum.GetValues returns them,
        ' with the library's text for it, so a new member appears here with no further change.
        For Each Campo As BoletosLayouts.TCampoLayout In [Enum].GetValues(GetType(BoletosLayouts.TCampoLayout))
            dtCampo.Rows.Add(CInt(Campo), objLAYOUTS.CampoEnumToString(Campo))
        Next

        With cboCAMPO
            .DisplayMember = "descricao"
            .ValueMember = "id"
            .DataSource = dtCampo
        End With
    End Sub

    ''' <summary>
    ''' Lists the stored layout names and selects Selecionar when given. A name added with Novo
    ''' stays in the list only until it gets its first command.
    ''' </summary>
    Private Sub Atualiza_Lista(ByVal Selecionar As String)
        Dim objCon As New Consultas(DLLSessao)

        lstLAYOUTS.Items.Clear()
        ' A layout exists in the table only as its command rows, so the distinct names are the
        ' stored layouts.
        Using dt As DataTable = objCon.RetornaTabela("select distinct nome from boletos_layouts order by nome", 0, False)
            For Each dr As DataRow In dt.Rows
                lstLAYOUTS.Items.Add(dr("nome").ToString)
            Next
        End Using

        ' A name with no rows yet, such as one just typed in the name panel, is appended after the
        ' sorted names rather than in order.
        If Selecionar <> "" AndAlso Not lstLAYOUTS.Items.Contains(Selecionar) Then lstLAYOUTS.Items.Add(Selecionar)

        ' Setting the selection raises SelectedIndexChanged, which calls Atualiza_Grade. With
        ' nothing to select no event comes, so the grid is refreshed directly and shows an empty
        ' layout.
        If Selecionar <> "" Then
            lstLAYOUTS.SelectedItem = Selecionar
        ElseIf lstLAYOUTS.Items.Count > 0 Then
            lstLAYOUTS.SelectedIndex = 0
        Else
            Atualiza_Grade()
        End If
    End Sub

    ''' <summary>
    ''' The empty string stands for no selection and is the value every caller tests for.
    ''' </summary>
    Private Function LayoutAtual() As String
        If lstLAYOUTS.SelectedItem Is Nothing Then Return ""
        Return lstLAYOUTS.SelectedItem.ToString
    End Function

    ''' <summary>
    ''' Rebuilds the grid from the selected layout's rows in order, then syncs the upper-case box,
    ''' resets the command editor and redraws the preview. This order lets the editor's suggested
    ''' order and the preview read the freshly loaded layout.
    ''' </summary>
    Public Sub Atualiza_Grade()
        Dim objCon As New Consultas(DLLSessao)
        Dim dtGrade As New DataTable
        ' Stays False when the layout has no rows. Otherwise each row overwrites it, so the row
        ' with the highest order decides what the box shows.
        Dim Maiusculo As Boolean = False

        dtGrade.Columns.Add("id", GetType(Integer))
        dtGrade.Columns.Add("ordem", GetType(Integer))
        dtGrade.Columns.Add("secao", GetType(String))
        dtGrade.Columns.Add("campo", GetType(String))
        dtGrade.Columns.Add("valor", GetType(String))

        objCon.PreparaSelectComando("select id, ordem, secao, comando, valor, textos_maiusculo from boletos_layouts where nome = @nome order by ordem")
        objCon.Insere_Parametro("@nome", LayoutAtual, Galnelia.DBA.TiposCampos.Texto)
        Using dt As DataTable = objCon.RetornaSelectComando
            For Each dr As DataRow In dt.Rows
                ' The section text comes from filtering the section combo's table on the stored
                ' number, so a stored secao equal to Detalhe's number picks the Detalhe row. A
                ' number that matches none of the three rows gives an empty result, and the (0)
                ' index then throws.
                dtGrade.Rows.Add(CInt(dr("id")), CInt(dr("ordem")), CType(cboSECAO.DataSource, DataTable).Select("id = " & CInt(dr("secao")).ToString)(0)("descricao"),
                                 objLAYOUTS.CampoEnumToString(CType(CInt(dr("comando")), BoletosLayouts.TCampoLayout)), dr("valor").ToString)
                Maiusculo = CBool(dr("textos_maiusculo"))
            Next
        End Using

        With dgvGRADE
            ' Assigning a new table regenerates the columns, so the hidden id, headers and widths
            ' must be applied again on every refresh.
            .DataSource = dtGrade
            .Columns("id").Visible = False
            .Columns("ordem").HeaderText = "Ordem"
            .Columns("ordem").Width = 60
            .Columns("secao").HeaderText = "Seção"
            .Columns("secao").Width = 100
            .Columns("campo").HeaderText = "Campo"
            .Columns("campo").Width = 260
            .Columns("valor").HeaderText = "Valor"
            .Columns("valor").Width = 130
        End With

        ' The flag brackets the assignment so that chkMAIUSCULO_CheckedChanged, which fires only
        ' when the value actually changes, returns without writing back the value just read.
        mCARREGANDO = True
        chkMAIUSCULO.Checked = Maiusculo
        mCARREGANDO = False

        LimpaComando()
        Atualiza_Exemplo()
    End Sub

    ''' <summary>
    ''' Asks the library for each section's text pieces and colours, in header, detail, footer
    ''' order. It writes them into the rich text box as one line for each section that has any
    ''' piece.
    ''' </summary>
    Private Sub Atualiza_Exemplo()
        rtbEXEMPLO.Clear()
        If LayoutAtual() = "" Then Exit Sub

        For Each Secao As BoletosLayouts.TSecaoLayout In New BoletosLayouts.TSecaoLayout() {BoletosLayouts.TSecaoLayout.Cabecalho, BoletosLayouts.TSecaoLayout.Detalhe, BoletosLayouts.TSecaoLayout.Rodape}
            Dim Textos As New List(Of String)
            Dim Cores As New List(Of Color)

            objLAYOUTS.ExemploLayout(LayoutAtual, Secao, Textos, Cores)
            For i As Integer = 0 To Textos.Count - 1
                ' Moving the caret to the end before setting the colour makes the colour apply to
                ' the text appended next.
                rtbEXEMPLO.SelectionStart = rtbEXEMPLO.TextLength
                rtbEXEMPLO.SelectionColor = Cores(i)
                rtbEXEMPLO.AppendText(Textos(i))
            Next
            ' A section with no pieces adds no blank line, so a layout with only detail commands
            ' shows a single line.
            If Textos.Count > 0 Then rtbEXEMPLO.AppendText(vbLf)
        Next
    End Sub

    ''' <summary>
    ''' Tag 0 marks that no stored command is being edited, and btnSALVAR_Click refuses to save in
    ''' that state. The order box is prefilled with what NovaOrdem gives for the layout, or left
    ''' empty when no layout is selected.
    ''' </summary>
    Private Sub LimpaComando()
        pnlCOMANDO.Tag = 0
        txtVALOR.Text = ""
        txtORDEM.Text = If(LayoutAtual() = "", "", objLAYOUTS.NovaOrdem(LayoutAtual).ToString)
    End Sub

    Private Sub lstLAYOUTS_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstLAYOUTS.SelectedIndexChanged
        Atualiza_Grade()
    End Sub

    ''' <summary>
    ''' Loads the command of the current grid row into the editor and keeps its id in the panel's
    ''' Tag for Salvar.
    ''' </summary>
    Private Sub dgvGRADE_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellClick
        Dim xDADOS As New BoletosLayouts.stuLAYOUT

        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        ' If the lookup fails, the editor and the Tag keep what they had before.
        If objLAYOUTS.LocalizarLayout(CInt(dgvGRADE.CurrentRow.Cells("id").Value), xDADOS) Then
            pnlCOMANDO.Tag = CInt(dgvGRADE.CurrentRow.Cells("id").Value)
            cboSECAO.SelectedValue = CInt(xDADOS.Secao)
            cboCAMPO.SelectedValue = CInt(xDADOS.Campo)
            txtVALOR.Text = xDADOS.Valor
            txtORDEM.Text = xDADOS.Ordem.ToString
        End If
    End Sub

    ''' <summary>
    ''' Checks only that a layout is selected and that the order is numeric. Name and value rules
    ''' are left to the library, whose result goes through MostraResultado, and a numeric but
    ''' fractional order is rounded by CInt.
    ''' </summary>
    Private Function LeComando(ByRef xDADOS As BoletosLayouts.stuLAYOUT) As Boolean
        If LayoutAtual() = "" Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um layout"), MsgBoxStyle.Exclamation)
            Return False
        End If

        If Not IsNumeric(txtORDEM.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Ordem") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            txtORDEM.Focus()
            Return False
        End If

        xDADOS.Nome = LayoutAtual()
        xDADOS.Secao = CType(CInt(cboSECAO.SelectedValue), BoletosLayouts.TSecaoLayout)
        xDADOS.Campo = CType(CInt(cboCAMPO.SelectedValue), BoletosLayouts.TCampoLayout)
        xDADOS.Valor = txtVALOR.Text
        xDADOS.Ordem = CInt(txtORDEM.Text)
        ' The box's state travels with each written command, so inserting or saving one also
        ' records the upper-case setting on that row.
        xDADOS.TextosEmMaiusculo = chkMAIUSCULO.Checked
        Return True
    End Function

    ''' <summary>
    ''' Shows the message for each known failure and moves the focus to the field at fault where
    ''' there is one. It returns True only for a result not listed here, which callers treat as
    ''' success.
    ''' </summary>
    Private Function MostraResultado(ByVal Resultado As BoletosLayouts.ResultadoGravacaoLayout) As Boolean
        Select Case Resultado
            Case BoletosLayouts.ResultadoGravacaoLayout.NomeVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Nome") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
            Case BoletosLayouts.ResultadoGravacaoLayout.NomeCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Nome") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
            Case BoletosLayouts.ResultadoGravacaoLayout.ValorVazio
                MsgBox(DLLSessao.TraduzPalavra("Preencha o campo") & " '" & DLLSessao.TraduzPalavra("Valor") & "' " & DLLSessao.TraduzPalavra("corretamente"), MsgBoxStyle.Exclamation)
                txtVALOR.Focus()
            Case BoletosLayouts.ResultadoGravacaoLayout.ValorCaracteresInvalidos
                MsgBox(DLLSessao.TraduzPalavra("O campo") & " '" & DLLSessao.TraduzPalavra("Valor") & "' " & DLLSessao.TraduzPalavra("possui caracteres inválidos") & vbCrLf & vbCrLf & MsgCaracteresInvalidos(), MsgBoxStyle.Exclamation)
                txtVALOR.Focus()
            Case BoletosLayouts.ResultadoGravacaoLayout.OrdemJaExiste
                MsgBox(DLLSessao.TraduzPalavra("Já existe um comando com esta ordem neste layout"), MsgBoxStyle.Exclamation)
                txtORDEM.Focus()
            Case BoletosLayouts.ResultadoGravacaoLayout.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case BoletosLayouts.ResultadoGravacaoLayout.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case Else
                Return True
        End Select
        Return False
    End Function

    Private Sub btnINCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnINCLUIR.Click
        Dim xDADOS As New BoletosLayouts.stuLAYOUT

        ' The editor is checked before the password prompt, so the user is not asked for a
        ' password for input that will be rejected.
        If Not LeComando(xDADOS) Then Exit Sub
        If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Exit Sub

        ' Reloading with the layout's name makes a newly named layout appear as a stored one and
        ' selects it, which refreshes the grid and the preview.
        If MostraResultado(objLAYOUTS.IncluirLayout(xDADOS)) Then Atualiza_Lista(xDADOS.Nome)
    End Sub

    Private Sub btnSALVAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSALVAR.Click
        Dim xDADOS As New BoletosLayouts.stuLAYOUT

        ' Zero until a grid row has been clicked, and set back to zero by LimpaComando after each
        ' grid refresh.
        If CInt(pnlCOMANDO.Tag) = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um comando na lista"), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Not LeComando(xDADOS) Then Exit Sub
        If Not Testa_Senha(Usuarios.TipoSenha.Alteracao) Then Exit Sub

        ' Changing a command leaves the set of names unchanged, so only the grid is rebuilt.
        If MostraResultado(objLAYOUTS.AlterarLayout(CInt(pnlCOMANDO.Tag), xDADOS)) Then Atualiza_Grade()
    End Sub

    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

        ' Deletes by row id, and outcomes not listed here pass without a message. The grid is
        ' refreshed either way. After the last command is deleted, the name stays in the list
        ' until the list is reloaded.
        Select Case objLAYOUTS.ExcluirLayout(CInt(dgvGRADE.CurrentRow.Cells("id").Value))
            Case BoletosLayouts.ResultadoExclusaoLayout.RegistroNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado"), MsgBoxStyle.Exclamation)
            Case BoletosLayouts.ResultadoExclusaoLayout.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
        End Select

        Atualiza_Grade()
    End Sub

    Private Sub chkMAIUSCULO_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMAIUSCULO.CheckedChanged
        ' Ignores the change while the screen sets the box itself or when no layout is selected.
        If mCARREGANDO OrElse LayoutAtual() = "" Then Exit Sub

        ' Writes the setting for the whole layout at once. Only the preview is redrawn, because
        ' the grid does not show this setting.
        objLAYOUTS.AlteraTextosMaiusculo(LayoutAtual, chkMAIUSCULO.Checked)
        Atualiza_Exemplo()
    End Sub

#Region "Nome do layout"

    Private Sub btnNOVO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNOVO.Click
        AbreNome("")
    End Sub

    Private Sub btnRENOMEAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRENOMEAR.Click
        If LayoutAtual() = "" Then
            Beep()
            Exit Sub
        End If
        AbreNome(LayoutAtual)
    End Sub

    ''' <summary>
    ''' The panel's Tag keeps the old name: "" for a new layout, the current name for a rename.
    ''' </summary>
    Private Sub AbreNome(ByVal NomeAntigo As String)
        pnlNOME.Tag = NomeAntigo
        txtNOME.Text = NomeAntigo
        pnlNOME.Visible = True
        pnlNOME.BringToFront()
        txtNOME.Focus()
    End Sub

    Private Sub btnNOME_CANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNOME_CANCELAR.Click
        pnlNOME.Visible = False
    End Sub

    Private Sub btnNOME_OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNOME_OK.Click
        ' Empty for a new layout and the old name for a rename, as set by AbreNome.
        Dim NomeAntigo As String = CStr(pnlNOME.Tag)
        Dim Nome As String = txtNOME.Text.Trim
        ' The library returns the text to show when the name is refused and an empty string when
        ' it is accepted.
        Dim Mensagem As String = objLAYOUTS.TestaNomeLayout(NomeAntigo, Nome)

        If Mensagem <> "" Then
            MsgBox(Mensagem, MsgBoxStyle.Exclamation)
            txtNOME.Focus()
            Exit Sub
        End If

        ' Only renaming a stored layout to a different name writes anything. A new name is kept
        ' only in the list until btnINCLUIR_Click stores its first command, and renaming to the
        ' same name does nothing.
        If NomeAntigo <> "" AndAlso NomeAntigo <> Nome Then
            If Not Testa_Senha(Usuarios.TipoSenha.Alteracao) Then Exit Sub
            objLAYOUTS.AlteraNome(NomeAntigo, Nome)
        End If

        pnlNOME.Visible = False
        ' Selects the new or renamed name, adding it to the list when no stored row carries it
        ' yet.
        Atualiza_Lista(Nome)
    End Sub

#End Region

    Private Sub btnEXCLUIR_LAYOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR_LAYOUT.Click
        If LayoutAtual() = "" Then
            Beep()
            Exit Sub
        End If

        ' The password is asked before the confirmation question.
        If Not Testa_Senha(Usuarios.TipoSenha.Exclusao) Then Exit Sub

        If MsgBox(DLLSessao.TraduzPalavra("Deseja excluir o layout") & " '" & LayoutAtual() & "'?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) <> MsgBoxResult.Yes Then Exit Sub

        ' Takes the layout name, unlike the by-row-id call in btnEXCLUIR_Click.
        Select Case objLAYOUTS.ExcluirLayout(LayoutAtual)
            Case BoletosLayouts.ResultadoExclusaoLayout.RegistrosEmContasCorrentes
                MsgBox(DLLSessao.TraduzPalavra("Não é possível excluir este layout pois ele está sendo usado em contas correntes"), MsgBoxStyle.Exclamation)
            Case BoletosLayouts.ResultadoExclusaoLayout.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado"), MsgBoxStyle.Exclamation)
            Case Else
                ' A new layout without commands has no rows, so RegistroNaoEncontrado also just
                ' drops it from the list.
                Atualiza_Lista("")
        End Select
    End Sub

    Private Sub btnIMPORTAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPORTAR.Click
        Dim Nome As String = ""
        Dim Maiusculo As Boolean

        Using DI As New OpenFileDialog
            DI.Filter = "Arquivos Texto (*.txt)|*.txt|Todos os arquivos (*.*)|*.*"
            ' The password is asked only after a file has been chosen, so cancelling the dialog
            ' asks nothing.
            If DI.ShowDialog <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            If Not Testa_Senha(Usuarios.TipoSenha.Cadastro) Then Exit Sub

            ' Nome is handed to the import call, and the list then selects it as it stands
            ' afterwards.
            If objLAYOUTS.ImportarArquivoLayout(DI.FileName, Nome, Maiusculo) Then
                MsgBox(DLLSessao.TraduzPalavra("Layout importado com êxito"), MsgBoxStyle.Information)
                Atualiza_Lista(Nome)
            Else
                MsgBox(DLLSessao.TraduzPalavra("Não foi possível importar o arquivo de layout"), MsgBoxStyle.Exclamation)
                ' The list is reloaded on failure too, so it shows the names stored after the
                ' attempt.
                Atualiza_Lista("")
            End If
        End Using
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

End Class
