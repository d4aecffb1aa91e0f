Imports Galnelia.ControlsNet
Imports Galnelia.Academia.Relatorios
Imports Galnelia.Comum.modPUBLICO
Imports Stimulsoft.Report
Imports System.Data
Imports Galnelia.Comum

''' <summary>
''' Form where the user picks a schedule and previews the schedule distribution report for it.
''' </summary>
Public Class frmREL_DISTRIBUICAO_HORARIOS

#Region "  Eventos de Tela"

    Private Sub frmREL_DISTRIBUICAO_HORARIOS_FormClosed(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmREL_DISTRIBUICAO_HORARIOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The form is placed before the combo is filled, and both happen before the user can click
        ' OK.
        AjustaTela()

        EncheCombos()

    End Sub

#End Region

#Region "  Métodos Privados"

    Private Sub AjustaTela()

        Me.Location = New Point(10, 10)

    End Sub

    Private Sub EncheCombos()

        Dim objconsulta As New Consultas(DLLSessao)

        Dim dt2 As DataTable

        ' Rows with id 2 or lower are left out, so the pseudo-ids 0 and 1 added below cannot clash
        ' with a real schedule.
        dt2 = objconsulta.RetornaTabela("select id, nome from horarios where id > 2 order by nome", 0, False)

        Dim linha As DataRow

        linha = dt2.NewRow()
        linha("id") = 1
        linha("nome") = "(Níveis de Acesso e Livres)"

        dt2.Rows.InsertAt(linha, 0)

        linha = dt2.NewRow()
        linha("id") = 0
        linha("nome") = "Todos"

        dt2.Rows.InsertAt(linha, 0)

        cboHORARIO.DataSource = dt2
        cboHORARIO.DisplayMember = "nome"
        cboHORARIO.ValueMember = "id"
        cboHORARIO.SelectedIndex = 0

    End Sub

#End Region

#Region "  Eventos de Menu"

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        Me.Close()

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        ' Disabled while the report is built so a second click cannot start another one.
        btnOK.Enabled = False

        Dim ClasseRel As New Galnelia.Academia.Relatorios(DLLSessao)
        Dim dados As stuRELATORIO

        dados = ClasseRel.DtRelDistribuicaoHorarios(CInt(cboHORARIO.SelectedValue))

        Using report As New StiReport

            report.Load(My.Resources.rel_distribuicao_horarios)

            ' The name "datatable" is the data source name the report layout uses for these rows.
            report.RegData("datatable", dados.DT)

            ' Synchronize runs after RegData so the dictionary includes the registered table.
            report.Dictionary.Synchronize()

            report.Dictionary.Variables("SubTitulo").Value = dados.Subtitulo
            ' Both identifier labels pass the same second argument and are upper-cased before
            ' going into the report.
            report.Dictionary.Variables("NomeNIdentificador").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório").ToUpper
            report.Dictionary.Variables("NomeNFolha").Value = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório").ToUpper

            ConfiguraRelatorio(report, dados.Logo, DLLSessao.CaminhoApp, NomePrograma, False)

            ' Show(True) opens the viewer as a dialog, so the report is disposed and the button
            ' re-enabled only after the viewer closes.
            report.Show(True)

        End Using

        btnOK.Enabled = True

    End Sub

#End Region


End Class
