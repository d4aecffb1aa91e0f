''' <summary>
''' Lets the user choose one way of narrowing a set of people (a single person, a classification or
''' a company) and turns that choice into a SQL condition stored in filtro_pessoas. On load, the
''' classification and company combos are filled from the database, limited by the restrictions
''' returned for the session user. Each option change clears all inputs and enables only the control
''' for the checked option. A chosen person's id is kept in txtPESSOA.Tag. OK validates the
''' selection, writes the condition and closes. InformaSubtitulo sets the header text for the kind
''' of rule being linked.
''' </summary>
Public Class frmBUSCA_GRUPO_PESSOAS

    Public Enum TipoBusca
        LiberacaoExtra = 0
        BloqueioExtra = 1
    End Enum

    ''' <summary>
    ''' Since the final state depends only on which option is checked now, repeated CheckedChanged
    ''' events during one switch leave the same result, and values from another mode never reach
    ''' btnOK_Click.
    ''' </summary>
    Private Sub HabilitaCampos() Handles optEMPRESA.CheckedChanged, optCLASSIFICACAO.CheckedChanged, optPESSOA.CheckedChanged
        btnBUSCA.Enabled = False
        btnPESSOA_LIMPAR.Enabled = False
        txtPESSOA.Text = ""
        ' Tag holds the chosen person's id, and Nothing means no person, which btnOK_Click checks.
        txtPESSOA.Tag = Nothing
        cboCLASSIF.SelectedIndex = -1
        cboCLASSIF.Enabled = False
        cboEMPRESA.SelectedIndex = -1
        cboEMPRESA.Enabled = False

        If optPESSOA.Checked = True Then
            btnBUSCA.Enabled = True
            btnPESSOA_LIMPAR.Enabled = True
        ElseIf optCLASSIFICACAO.Checked = True Then
            cboCLASSIF.Enabled = True
        ElseIf optEMPRESA.Checked = True Then
            cboEMPRESA.Enabled = True
        End If

    End Sub

    Private Sub btnBUSCA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBUSCA.Click

        Dim DLLPessoas As New Galnelia.Academia.Pessoas(DLLSessao)
        Dim lngPESSOA As Integer

        ' A result of 0 is treated as no choice and leaves the current person untouched.
        lngPESSOA = AbrePessoasProcura(False, False, 0)
        If lngPESSOA = 0 Then Exit Sub

        txtPESSOA.Text = DLLPessoas.RetornaNome(lngPESSOA)
        txtPESSOA.Tag = lngPESSOA

    End Sub

    Private Sub btnPESSOA_LIMPAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPESSOA_LIMPAR.Click
        txtPESSOA.Text = ""
        txtPESSOA.Tag = Nothing
    End Sub

#Region " Encher os combos "
    Private Sub EncheCombos()

        Dim strPARAMETRO As String
        Dim strwhere As String
        Dim DLLComum As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim Consulta As New Galnelia.Comum.Consultas(DLLSessao)
        Dim strSQL As String

        '----------------------------------------------------------------------
        'CLASSIFICACAO
        '----------------------------------------------------------------------
        strPARAMETRO = DLLComum.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID)
        ' An empty restriction lists every row; otherwise the string is placed directly after IN,
        ' so a value of "(3,7)" yields " where id in (3,7)".
        If strPARAMETRO <> "" Then
            strwhere = " where id in " & strPARAMETRO
        Else
            strwhere = ""
        End If
        strSQL = "select id, descricao from classificacoes" & strwhere & " order by descricao"
        cboCLASSIF.DataSource = Consulta.RetornaTabela(strSQL, 0, False)
        cboCLASSIF.DisplayMember = "descricao"
        cboCLASSIF.ValueMember = "id"

        '-----------------------------------------------------------------------
        'EMPRESA
        '-----------------------------------------------------------------------
        strPARAMETRO = DLLComum.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID)
        If strPARAMETRO <> "" Then
            strwhere = " where id in " & strPARAMETRO
        Else
            strwhere = ""
        End If
        strSQL = "select id, nome from empresas" & strwhere & " order by nome"

        cboEMPRESA.DataSource = Consulta.RetornaTabela(strSQL, 0, False)
        cboEMPRESA.DisplayMember = "nome"
        cboEMPRESA.ValueMember = "id"

    End Sub
#End Region

    ''' <summary>
    ''' Read by the caller after the form closes; it stays Nothing if OK was never pressed, and is
    ''' empty if no option was checked.
    ''' </summary>
    Public filtro_pessoas As String

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Reset first so a failed check or an unchecked mode never leaves an earlier condition
        ' behind.
        filtro_pessoas = ""

        If optPESSOA.Checked = True Then

            If txtPESSOA.Tag Is Nothing Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma pessoa corretamente", False, False), MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                ' Conditions start with " and " so they can be appended to an existing WHERE
                ' clause; person 42 gives " and pessoas.id = 42".
                filtro_pessoas = " and pessoas.id = " & txtPESSOA.Tag.ToString
            End If
        ElseIf optCLASSIFICACAO.Checked = True Then

            ' SelectedValue is Nothing when the combo was left at the -1 index set by
            ' HabilitaCampos.
            If cboCLASSIF.SelectedValue Is Nothing Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma classificação corretamente", False, False), MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                filtro_pessoas = " and pessoas.classificacao_id = " & cboCLASSIF.SelectedValue.ToString
            End If
        ElseIf optEMPRESA.Checked = True Then

            If cboEMPRESA.SelectedValue Is Nothing Then
                MsgBox(DLLSessao.TraduzPalavra("Selecione uma", False, False) & " " & DLLSessao.TraduzPalavra("empresa", False, False) & " " & DLLSessao.TraduzPalavra("corretamente", False, False), MsgBoxStyle.Exclamation)
                Exit Sub
            Else
                filtro_pessoas = " and pessoas.empresa_id = " & cboEMPRESA.SelectedValue.ToString
            End If

        End If

        ' Reached only after a valid choice or when no option is checked; the warning paths return
        ' early and keep the form open so the user can correct it.
        Close()
    End Sub

    Private Sub frmBUSCA_GRUPO_PESSOAS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call EncheCombos()
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Close()
    End Sub
    
    ''' <summary>
    ''' Any value other than LiberacaoExtra, including undefined enum values, gets the Bloqueio
    ''' Extra text.
    ''' </summary>
    Public Sub InformaSubtitulo(ByVal Tipo As TipoBusca)

        lblSubtitulo.Text = DLLSessao.TraduzPalavra("Selecione abaixo o filtro que deseja vincular para", False, False) & " "
        If Tipo = TipoBusca.LiberacaoExtra Then
            lblSubtitulo.Text &= DLLSessao.TraduzPalavra("Liberação Extra", False, False)
        Else
            lblSubtitulo.Text &= DLLSessao.TraduzPalavra("Bloqueio Extra", False, False)
        End If

    End Sub

End Class
