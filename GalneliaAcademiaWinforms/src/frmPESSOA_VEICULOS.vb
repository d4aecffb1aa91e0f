' Keeps an editable list of the vehicles linked to one person, shown in a grid and returned to the
' caller as an id list. The constructor builds the in-memory table and binds the grid to it.
' InformarPessoa fills in the person's name and already-linked vehicles, and Load then applies the
' user's permissions. Vehicles are added through a panel, either by looking up a plate or by
' registering a new vehicle in a dialog. The Concluir button returns OK, after which the caller
' reads RetornaVeiculos.
Imports System.Text

Public Class frmPESSOA_VEICULOS

    ''' <summary>
    ''' Single store behind the grid: every add and remove goes through this table, and
    ''' RetornaVeiculos reads its ids from it.
    ''' </summary>
    Private dtVEICULOS As DataTable

    Public Sub New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        dtVEICULOS = New DataTable

        dtVEICULOS.Columns.Add("id", GetType(Integer))
        dtVEICULOS.Columns.Add("placa", GetType(String))
        dtVEICULOS.Columns.Add("marca", GetType(String))
        dtVEICULOS.Columns.Add("modelo", GetType(String))

        ' Binding after the columns exist lets the grid generate matching columns, so the lookups
        ' by name below find them.
        dgvVEICULOS.DataSource = dtVEICULOS
        dgvVEICULOS.Columns("id").Visible = False

        dgvVEICULOS.Columns("placa").HeaderText = "Placa"
        dgvVEICULOS.Columns("placa").Width = 100

        dgvVEICULOS.Columns("marca").HeaderText = "Marca"
        dgvVEICULOS.Columns("marca").Width = 150

        dgvVEICULOS.Columns("modelo").HeaderText = "Modelo"
        dgvVEICULOS.Columns("modelo").Width = 150

        DLLSessao.TraduzGrid(dgvVEICULOS, False)

    End Sub

    Private Sub AjustaTela()

        lblNOME_PESSOA.Left = Label1.Left + Label1.Width + 8

        CentralizaObjeto(pnlINC_VEICULO, Me)

        Dim ClasseRestricao As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
        ' Each permission is the negation of a restriction check. Inclusion uses the vehicle
        ' screen's Incluir restriction, while the Concluir button follows the people screen's
        ' Alterar restriction.
        Dim accessIncluir = Not ClasseRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Veiculos, Galnelia.Comum.RestricoesCadastros.TiposAcao.Incluir)
        Dim accessAlterar = Not ClasseRestricao.VerificaRestricaoCadastro(DLLSessao.DadosUsuario.ID, Galnelia.Comum.RestricoesCadastros.TiposTelasCadastro.Pessoas, Galnelia.Comum.RestricoesCadastros.TiposAcao.Alterar)

        optCADASTRAR_VEICULO.Enabled = accessIncluir
        btnCONCLUIR.Enabled = accessAlterar

    End Sub

    Public Sub InformarPessoa(ByVal xID As Integer)

        Dim Pessoas As New Galnelia.Academia.Pessoas(DLLSessao)

        Dim ClasseVeiculos As New Galnelia.Comum.Veiculos(DLLSessao)

        Dim ClasseConsultas As New Galnelia.Comum.Consultas(DLLSessao)

        DLLSessao.TraduzTela(Me, ToolTip1, False, False)

        lblNOME_PESSOA.Text = Pessoas.RetornaNome(xID)

        ' The result is placed straight after "in" in the query, so it has to be a parenthesized
        ' id list already. An empty result means no links, and the query is skipped.
        Dim LigacoesVeiculos As String = ClasseVeiculos.RetornaLigacoesVeiculos(xID)

        If Not String.IsNullOrEmpty(LigacoesVeiculos) Then

            Using dtTabela As DataTable = ClasseConsultas.RetornaTabela("select id, placa, marca, modelo from veiculos where id in " & LigacoesVeiculos & " order by placa", 0, False)

                For Each rowVeiculo As DataRow In dtTabela.Rows

                    ' Rows are appended to whatever the table already holds, and no duplicate
                    ' check is made here, unlike in IncluirVeiculo.
                    dtVEICULOS.Rows.Add(New Object() {rowVeiculo("id"), rowVeiculo("placa"), rowVeiculo("marca"), rowVeiculo("modelo")})

                Next

            End Using

        End If

        dgvVEICULOS.Columns("id").Visible = False

    End Sub

    Private Sub IncluirVeiculo(ByVal VeiculoID As Integer)

        Dim ClasseVeiculos As New Galnelia.Comum.Veiculos(DLLSessao)
        Dim stVeiculo As New Galnelia.Comum.Veiculos.stuVEICULO

        ' A result of -1 means the id is not yet listed. A duplicate shows a warning and adds
        ' nothing. If LocalizarVeiculo returns False, nothing is added and no message is shown.
        If Procura_Item_Datatable(dtVEICULOS, "id", VeiculoID.ToString) <> -1 Then

            MsgBox(DLLSessao.TraduzPalavra("O veículo selecionado já está na lista", False, False), MsgBoxStyle.Exclamation)

        ElseIf ClasseVeiculos.LocalizarVeiculo(VeiculoID, stVeiculo) Then

            dtVEICULOS.Rows.Add(New Object() {VeiculoID, stVeiculo.Placa, stVeiculo.Marca, stVeiculo.Modelo})

        End If

    End Sub

    ''' <summary>
    ''' Builds the same format InformarPessoa feeds into its "in" clause. For example, rows with ids
    ''' 5 and 12 give "(5, 12)".
    ''' </summary>
    Public Function RetornaVeiculos() As String

        Dim strVeiculos As New StringBuilder

        For Each iVei As DataRow In dtVEICULOS.Rows

            If strVeiculos.Length > 0 Then

                strVeiculos.Append(", ")

            End If

            strVeiculos.Append(iVei("id").ToString)

        Next

        ' Parentheses are added only when there is at least one id, so an empty list returns an
        ' empty string rather than "()".
        If strVeiculos.Length > 0 Then

            strVeiculos.Insert(0, "(")
            strVeiculos.Append(")")

        End If

        Return strVeiculos.ToString()

    End Function

    Private Sub frmPESSOA_VEICULOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        GC.Collect()

    End Sub

    Private Sub frmPESSOA_VEICULOS_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        AjustaTela()

    End Sub

    Private Sub btnINCLUIR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnINCLUIR.Click

        ' Clears the previous search so an old plate does not carry over into a new lookup.
        txtPLACA.Text = ""

        With pnlINC_VEICULO

            .BringToFront()
            .Visible = True

        End With

    End Sub

    Private Sub btnREMOVER_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnREMOVER.Click

        If dgvVEICULOS.CurrentRow Is Nothing Then Exit Sub
        For Each iRow As DataRow In dtVEICULOS.Rows
            ' Cells(0) is taken as the id, the first column added. Exit For is needed because
            ' removing from Rows while enumerating it would break the loop.
            If CInt(iRow.Item("id")) = CInt(dgvVEICULOS.CurrentRow.Cells(0).Value) Then

                dtVEICULOS.Rows.Remove(iRow)

                Exit For

            End If

        Next

    End Sub

    Private Sub btnINC_VEI_FECHAR_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnINC_VEI_FECHAR.Click

        pnlINC_VEICULO.Visible = False

    End Sub

    Private Sub btnINC_VEI_OK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnINC_VEI_OK.Click

        If optLOCALIZAR_VEICULO.Checked Then

            Dim ClasseVeiculos As New Galnelia.Comum.Veiculos(DLLSessao)

            Dim IDVeiculo As Integer

            IDVeiculo = ClasseVeiculos.RetornaID(txtPLACA.Text)

            ' RetornaID is treated as returning 0 when no vehicle matches the plate. In that case
            ' the panel stays open with focus on the plate.
            If IDVeiculo <> 0 Then

                IncluirVeiculo(IDVeiculo)
                pnlINC_VEICULO.Visible = False

            Else

                MsgBox(DLLSessao.TraduzPalavra("Veículo não encontrado", False, False), MsgBoxStyle.Exclamation)
                txtPLACA.Focus()

            End If

        Else

            Dim frmVeiculos_Dados As New frmVEICULOS_DADOS

            ' The new id is used only when the dialog returns OK. The dialog is disposed in either
            ' outcome.
            If frmVeiculos_Dados.ShowDialog = Windows.Forms.DialogResult.OK Then

                IncluirVeiculo(frmVeiculos_Dados.IDVeiculo)
                pnlINC_VEICULO.Visible = False

            End If

            frmVeiculos_Dados.Dispose()

        End If

    End Sub

    Private Sub optLOCALIZAR_VEICULO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optLOCALIZAR_VEICULO.CheckedChanged

        If optLOCALIZAR_VEICULO.Checked Then

            txtPLACA.Enabled = True

        Else

            txtPLACA.Enabled = False
            txtPLACA.Clear()

        End If

    End Sub

    Private Sub optCADASTRAR_VEICULO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optCADASTRAR_VEICULO.CheckedChanged

        ' Both option handlers test the lookup option, so switching either one leaves the plate
        ' box enabled only in lookup mode.
        If optLOCALIZAR_VEICULO.Checked Then

            txtPLACA.Enabled = True

        Else

            txtPLACA.Enabled = False
            txtPLACA.Clear()

        End If

    End Sub

    Private Sub txtPLACA_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles txtPLACA.KeyPress

        ' Enter acts like the OK button. Passing Nothing is harmless because that handler never
        ' reads its arguments.
        If e.KeyChar = ChrW(13) Then

            btnINC_VEI_OK_Click(Nothing, Nothing)

        End If

    End Sub

    Private Sub btnCANCELAR_Click(sender As System.Object, e As System.EventArgs) Handles btnCANCELAR.Click

        Me.Close()

    End Sub

    Private Sub btnCONCLUIR_Click(sender As System.Object, e As System.EventArgs) Handles btnCONCLUIR.Click

        ' Setting DialogResult closes a modal form and reports OK, while Cancel's Close reports
        ' Cancel.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

End Class
