' Lists the stored fingerprint records of one biometric type, joined to their owners, in a grid
' where the user can select rows and delete them. InformaTipoBiometria must be called before the
' form loads, because Load runs CarregaDados, which filters by the stored type. After each
' deletion the grid is reloaded from the database. Clicking a cell selects every row that shares
' that row's identifier.
Imports Galnelia.Comum.ScannersDigitais

Public Class frmMAN_DIGITAIS_SOMENTE_SISTEMA

    ''' <summary>
    ''' Holds the enum's zero value if InformaTipoBiometria is not called before Load.
    ''' </summary>
    Dim _tipoBiometria As TiposBiometrias

    Public Sub InformaTipoBiometria(tipoBiometria As TiposBiometrias)
        _tipoBiometria = tipoBiometria
    End Sub

    Private Sub AjustaTela()

        DLLSessao.TraduzTela(Me, ToolTip1, False, False)

    End Sub

    ''' <summary>
    ''' Queries the records, reshapes the table for display, then binds it and sets the captions and
    ''' widths of the grid columns.
    ''' </summary>
    Private Sub CarregaDados()
        Dim dllConsultas As New Comum.Consultas(DLLSessao)
        Dim tabela As DataTable

        Dim sql As New Text.StringBuilder

        sql.Append("select pd.id, p.n_identificador, p.nome, pd.dedo, pd.criacao_data, pd.alteracao_data ")
        sql.Append("from pessoas_digitais pd ")
        sql.Append("inner join pessoas p on pd.pessoa_id = p.id ")
        ' Rows whose person has estado 3 are excluded.
        sql.Append("where p.estado <> ")
        sql.Append(3)
        sql.Append(" and pd.tipo_biometria = ")
        sql.Append(CInt(_tipoBiometria))

        tabela = dllConsultas.RetornaTabela(sql.ToString(), 0, False)
        tabela.Columns.Add("dedo_nome", GetType(System.String))
        ' Cleared so the loop below can write into this column.
        tabela.Columns("alteracao_data").ReadOnly = False

        For Each linha As DataRow In tabela.Rows
            ' Turns the finger index into a letter, for example 0 gives "A" and 3 gives Chr(68),
            ' "D".
            linha("dedo_nome") = Chr(CInt(linha("dedo")) + 65)
            ' A missing change date falls back to the creation date, so every row shows a date
            ' after the creation column is removed.
            If linha("alteracao_data") Is DBNull.Value Then
                linha("alteracao_data") = linha("criacao_data")
            End If
        Next

        ' Moves the letter column into the old finger column's position before that column is
        ' dropped, which keeps the grid's column order.
        tabela.Columns("dedo_nome").SetOrdinal(tabela.Columns("dedo").Ordinal)
        tabela.Columns.Remove("dedo")
        tabela.Columns.Remove("criacao_data")

        dgvGRADE.DataSource = tabela

        dgvGRADE.Columns("id").Visible = False

        dgvGRADE.Columns("n_identificador").HeaderText = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
        dgvGRADE.Columns("n_identificador").Width = 100

        dgvGRADE.Columns("nome").HeaderText = DLLSessao.TraduzPalavra("Nome", False, False)
        dgvGRADE.Columns("nome").Width = 190

        dgvGRADE.Columns("dedo_nome").HeaderText = DLLSessao.TraduzPalavra("Dedo", False, False)
        dgvGRADE.Columns("dedo_nome").Width = 70

        dgvGRADE.Columns("alteracao_data").HeaderText = DLLSessao.TraduzPalavra("Alteração", False, False)
        dgvGRADE.Columns("alteracao_data").Width = 130

        lblTOTAL.Text = tabela.Rows.Count.ToString

        ' Clears whatever selection is left after rebinding, so a deletion only affects rows the
        ' user picks.
        btnDESMARCAR_Click(Nothing, Nothing)
    End Sub

    Private Sub frmMAN_DIGITAIS_SOMENTE_SISTEMA_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        AjustaTela()

        CarregaDados()

    End Sub

    Private Sub btnMARCAR_Click(sender As Object, e As EventArgs) Handles btnMARCAR.Click
        For Each linha As DataGridViewRow In dgvGRADE.Rows
            linha.Selected = True
        Next
    End Sub

    Private Sub btnDESMARCAR_Click(sender As Object, e As EventArgs) Handles btnDESMARCAR.Click
        For Each linha As DataGridViewRow In dgvGRADE.Rows
            linha.Selected = False
        Next
    End Sub

    Private Sub btnFECHAR_Click(sender As Object, e As EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnEXCLUIR_Click(sender As Object, e As EventArgs) Handles btnEXCLUIR.Click

        If MsgBox(DLLSessao.TraduzPalavra("Deseja excluir os registros selecionados?", False, False), MsgBoxStyle.Question + MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
            Exit Sub
        End If

        Dim pessoasDigitais As New Comum.PessoasDigitais(DLLSessao)

        ' The button is disabled and the UI is repainted before the loop, which may be long.
        btnEXCLUIR.Enabled = False

        Application.DoEvents()

        ' Each selected row is deleted by its hidden id. Results other than the two cases below
        ' show no message, and the loop carries on after a message.
        For Each linha As DataGridViewRow In dgvGRADE.Rows
            If linha.Selected Then

                Select Case pessoasDigitais.ExcluirDigital(CInt(linha.Cells("id").Value))
                    Case Comum.PessoasDigitais.ResultadoExclusaoDigital.RegistroNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Registro não encontrado", False, False), MsgBoxStyle.Exclamation)

                    Case Comum.PessoasDigitais.ResultadoExclusaoDigital.UsuarioNaoEncontrado
                        MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)

                End Select

            End If
        Next

        btnEXCLUIR.Enabled = True

        ' Rebinding reflects the deletions in both the grid and the total count.
        CarregaDados()

    End Sub

    Private Sub dgvGRADE_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles dgvGRADE.CellClick

        AgruparLista(e.RowIndex)

    End Sub

    ''' <summary>
    ''' Selects every row whose n_identificador equals the clicked row's value and deselects the
    ''' rest. Header clicks (index -1) are rejected, and an empty identifier leaves the selection
    ''' unchanged.
    ''' </summary>
    Private Sub AgruparLista(Linha As Integer)

        If Not (Linha >= 0 And Linha < dgvGRADE.Rows.Count) Then
            Exit Sub
        End If

        With dgvGRADE
            If .Rows.Count = 0 Then
                Exit Sub
            End If
            Dim IdComparacao As Object = .Rows(Linha).Cells("n_identificador").Value
            If IdComparacao.ToString().Length = 0 Then
                Exit Sub
            End If
            Dim i As Integer

            For i = 0 To .Rows.Count - 1
                If (.Rows(i).Cells("n_identificador").Value.Equals(IdComparacao)) Then
                    .Rows(i).Selected = True
                Else
                    .Rows(i).Selected = False
                End If
            Next
        End With

    End Sub

    ''' <summary>
    ''' Clears the selection again once the form is displayed.
    ''' </summary>
    Private Sub frmMAN_DIGITAIS_SOMENTE_SISTEMA_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        btnDESMARCAR_Click(Nothing, Nothing)

    End Sub
End Class
