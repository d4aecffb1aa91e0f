' Shows a birthday notice and lets the user print a birthday report for the coming days. The
' caller should first call InformaAniversariantes, which fills the notice text and stores the day
' count that printing later uses. On load the form translates itself, offers two sort orders and
' disables printing for users restricted from either report menu. Printing builds a people filter
' limited to birthdays, fetches the table and shows it in a Stimulsoft report.
Imports Galnelia.Comum
Imports Galnelia.Academia

Public Class frmAVISO_ANIVERSARIANTES

    ''' <summary>
    ''' Number of days ahead covered by the printed report; stays 0 if InformaAniversariantes is
    ''' never called, so the range is just today.
    ''' </summary>
    Dim quant_dias As Integer

    Sub InformaAniversariantes(ByVal QuantidadeAniversariantes As Integer, _
                                ByVal QuantidadeDias As Integer)

        quant_dias = QuantidadeDias
        ' The label's own text is the template, so it must hold {0} and {1} placeholders when this
        ' runs.
        lblFrase.Text = String.Format(lblFrase.Text, QuantidadeAniversariantes, QuantidadeDias)

    End Sub

    Private Sub frmAVISO_ANIVERSARIANTES_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmAVISO_ANIVERSARIANTES_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()

    End Sub

    Private Sub AjustaTela()

        DLLSessao.TraduzTela(Me, Nothing, False, False)

        With cboORDEM
            .Items.Add("Nome")
            .Items.Add("Data de Nascimento")
            .SelectedIndex = 0
        End With

        With New Usuarios(DLLSessao)

            ' Or evaluates both checks, and either restriction disables printing.
            If .VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1RELATORIO") Or _
                   .VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2RELPESSOAS") Then

                btnIMPRIMIR.Enabled = False

            End If

        End With

    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click

        Dim rel As New Relatorios(DLLSessao)

        Dim filtros As Relatorios.stuREL_PESSOAS = Nothing

        btnIMPRIMIR.Enabled = False

        ' Index 1 is "Data de Nascimento", added second in AjustaTela.
        If cboORDEM.SelectedIndex = 1 Then
            filtros.ordem = 8
        Else
            filtros.ordem = 0
        End If

        filtros.aniversario_ini = Now.Date.ToString("dd/MM")
        ' Only day and month are kept, so the range can wrap the year: today 28/12 with quant_dias
        ' 7 gives "28/12" to "04/01".
        filtros.aniversario_fim = Now.Date.AddDays(quant_dias).ToString("dd/MM")
        filtros.inclusao_inicio = "__/__/____"
        filtros.inclusao_fim = "__/__/____"
        filtros.validade_ini = "__/__/____"
        filtros.validade_fim = "__/__/____"
        filtros.n_identificador = String.Empty
        filtros.nome = String.Empty
        filtros.obs = String.Empty
        filtros.placa = String.Empty
        filtros.situacao = -1

        Dim tabela As Relatorios.stuLISTAPESSOAS = rel.DtRelAniversariantes(filtros)

        Using relatorio As New Stimulsoft.Report.StiReport

            relatorio.Load(My.Resources.rel_aniversariantes)
            relatorio.RegData("datatable", tabela.dt)
            relatorio.Dictionary.Variables("subtitulo").Value = _
                String.Format(DLLSessao.TraduzPalavra("Aniversariantes de {0} até {1}.", False, False), filtros.aniversario_ini, filtros.aniversario_fim)
            ' SemIdade is the inverse of the age checkbox.
            relatorio.Dictionary.Variables("SemIdade").ValueObject = Not chkIDADE.Checked

            ' Renames the first data source to match the name registered above before
            ' synchronizing the dictionary.
            relatorio.Dictionary.DataSources(0).Name = "datatable"
            relatorio.Dictionary.DataSources(0).Alias = "datatable"
            relatorio.Dictionary.Synchronize()
            Comum.modPUBLICO.ConfiguraRelatorio(relatorio, tabela.logo, DLLSessao.CaminhoApp, modPRINCIPAL.NomePrograma, False)
            relatorio.Show(True)

        End Using

        btnIMPRIMIR.Enabled = True

    End Sub

End Class
