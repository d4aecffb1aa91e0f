''' <summary>
''' Shows live access events from an Academia.ComunicacaoOnline object and clears them again after a
''' pause. Load creates the object from DLLSessao, starts it with Iniciar(0) and turns on
''' ExibirDadosOnline, and closing the form calls Finalizar(0) and releases it. Each RegistroOnline
''' event is passed through Invoke to AtualizaTela, which fills the fields and restarts Timer1. The
''' timer's tick then blanks every field once. Exceptions raised by the object are passed to
''' GravaErro.
''' </summary>
Public Class frmONLINE

    Private WithEvents objCOMU As Academia.ComunicacaoOnline

    Private Sub frmONLINE_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        objCOMU.Finalizar(0)
        objCOMU = Nothing
    End Sub

    Private Sub frmONLINE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Location = New Point(20, 20)
        objCOMU = New Academia.ComunicacaoOnline(DLLSessao, False)
        objCOMU.Iniciar(0)
        objCOMU.ExibirDadosOnline = True
    End Sub

    Private Sub AtualizaTela(ByVal DadoRegistro As Academia.ComunicacaoOnline.stuDADOSONLINE)
        ' Turning the timer off and back on at the end restarts its interval. Each new record
        ' therefore stays visible for a full period and is not wiped early by an earlier
        ' countdown.
        Timer1.Enabled = False

        ' Any response other than these three leaves txtLIBERACAO with its previous text and
        ' colour.
        Select Case DadoRegistro.Resposta
            Case Comum.TiposRespostaOnline.Negado
                txtLIBERACAO.Text = "Acesso negado"
                txtLIBERACAO.ForeColor = System.Drawing.Color.Red
            Case Comum.TiposRespostaOnline.Entrada
                txtLIBERACAO.Text = "Entrada"
                txtLIBERACAO.ForeColor = System.Drawing.Color.Green
            Case Comum.TiposRespostaOnline.Saida
                txtLIBERACAO.Text = "Saída"
                txtLIBERACAO.ForeColor = System.Drawing.Color.Green
        End Select

        Me.imgFOTO.Image = DadoRegistro.PessoaFoto
        Me.txtCLASSIF.Text = DadoRegistro.PessoaClassificacao
        Me.txtEQUIP.Text = DadoRegistro.EquipamentoCodigo & " - " & DadoRegistro.EquipamentoDescricao
        Me.txtN_IDENT.Text = DadoRegistro.PessoaNIdentificador
        Me.txtNOME.Text = DadoRegistro.PessoaNome
        Me.txtRG.Text = DadoRegistro.PessoaRG
        Me.lblMSG.Text = DadoRegistro.Mensagem
        Timer1.Enabled = True
    End Sub

    Private Sub objCOMU_GerouException(ex As System.Exception) Handles objCOMU.GerouException
        GravaErro(ex)
    End Sub

    Private Sub objCOMU_RegistroOnline(DadoRegistro As Academia.ComunicacaoOnline.stuDADOSONLINE) Handles objCOMU.RegistroOnline
        Dim dlg As New dlgDADOSONLINE(AddressOf AtualizaTela)
        ' Control.Invoke runs AtualizaTela on the thread that owns the form and blocks until it
        ' finishes.
        Me.Invoke(dlg, New Object() {DadoRegistro})
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' The timer is stopped first so the fields are cleared only once per record. The next
        ' AtualizaTela call starts it again.
        Timer1.Enabled = False

        Me.txtCLASSIF.Text = ""
        Me.txtEQUIP.Text = ""
        Me.txtN_IDENT.Text = ""
        Me.txtNOME.Text = ""
        Me.txtRG.Text = ""
        Me.lblMSG.Text = ""
        txtLIBERACAO.Text = ""

        Me.imgFOTO.Image = Nothing
    End Sub

    Private Sub btnCANCELAR_Click(sender As Object, e As EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub lblMSG_Click(sender As Object, e As EventArgs) Handles lblMSG.Click

    End Sub

    Private Sub txtLIBERACAO_TextChanged(sender As Object, e As EventArgs) Handles txtLIBERACAO.TextChanged

    End Sub
End Class
