Imports System.Reflection
Imports ConfiguradorBancoDeDados
Imports FirebirdSql.Data.FirebirdClient
Imports Xunit

''' <summary>frmCONFIG's SQL panel (behind the technical password): Executar on a select. Needs a display (xvfb-run).</summary>
Public Class PainelSQLTestes

    <Fact>
    Public Sub SelectMostraAGradeEHabilitaPesquisar()
        Dim Arquivo As String = "/var/lib/firebird/3.0/data/cfg_sql_" & Guid.NewGuid.ToString("N") & ".fdb"
        ' Show is needed because a control reports Visible as True only once its form is shown,
        ' which the dgvRESULTADO assert depends on.
        Using frm As New frmCONFIG
            frm.Show()
            ' Reads controls through their non-public properties. The result is an Object, so the
            ' lines below use late binding.
            Dim c = Function(Nome As String) GetType(frmCONFIG).GetProperty(Nome, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(frm)
            c("cboTIPO_DB").SelectedIndex = 2
            c("txtSERVIDOR").Text = "localhost"
            c("txtNOME_BANCO").Text = Arquivo
            c("txtUSUARIO").Text = "SYSDBA"
            c("txtSENHA").Text = If(Environment.GetEnvironmentVariable("FB_PASSWORD"), "masterkey")
            ' Makes the SQL panel visible, as after the technical password.
            c("pnlCONSULTAS").Visible = True
            c("txtSCRIPT").Text = "select 1 as um from rdb$database"
            Try
                GetType(frmCONFIG).GetMethod("btnEXECUTAR_Click", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {Nothing, EventArgs.Empty})
                Assert.Contains("1 registro(s) retornado(s)", c("txtRESULTADO").Text)
                Assert.True(c("dgvRESULTADO").Visible)
                Assert.True(c("btnPESQUISAR").Enabled)

                ' A binary column shows each byte as two hex digits; a null value stays empty.
                Dim t As New DataTable
                t.Columns.Add("dados", GetType(Byte()))
                t.Rows.Add(New Byte() {&HFF, &HA})
                t.Rows.Add(DBNull.Value)
                ' MostraTabela changes the DataTable it is given: 0xFF and 0x0A become "0xFF0A",
                ' with two uppercase digits per byte after "0x", and DBNull is left alone.
                GetType(frmCONFIG).GetMethod("MostraTabela", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(frm, {t})
                Assert.Equal("0xFF0A", t.Rows(0)("dados"))
                Assert.Equal(DBNull.Value, t.Rows(1)("dados"))
            Finally
                FbConnection.ClearAllPools()
                IO.File.Delete(Arquivo)
            End Try
        End Using
    End Sub

End Class
