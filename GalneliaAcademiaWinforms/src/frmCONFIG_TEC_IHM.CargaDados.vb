Imports Galnelia.Comum
Imports Galnelia.Comum.TecnibraTCAIHM

Partial Public Class frmCONFIG_TEC_IHM

    ''' <summary>
    ''' Setting NumericUpDown.Value outside its range throws, so the stored value is clamped first.
    ''' For example, with Minimum 0 and Maximum 99, the value 150 becomes 99 and -5 becomes 0.
    ''' </summary>
    Private Sub Valor(ByVal nud As NumericUpDown, ByVal v As Decimal)
        nud.Value = Math.Min(nud.Maximum, Math.Max(nud.Minimum, v))
    End Sub

    ''' <summary>
    ''' A reader is shown as "Desativado" (index 0) or by its direction one index further down,
    ''' the reverse of RetornaEstrutura.
    ''' </summary>
    Private Sub MostraLeitor(ByVal combo As ComboBox, ByVal habilitado As tHabilita, ByVal sentido As tSentido)
        If habilitado = tHabilita.Habilitado Then
            ' A direction value of 1 selects index 2. The Min keeps an out-of-range direction on
            ' the last item.
            combo.SelectedIndex = Math.Min(combo.Items.Count - 1, CInt(sentido) + 1)
        Else
            combo.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the screen from the device record's configuration (stuEquip.Config).
    ''' </summary>
    Private Sub CarregaDados()
        ' A null Config is passed as an empty string.
        stuConfig = TecnibraTCAIHM.RetornaConfig(If(stuEquip.Config, ""))

        With stuConfig
            ' The board type rebuilds the direction lists (Ajusta_Combos) through its handler.
            cboPLACA.SelectedIndex = CInt(.Tipo_Equipamento)
            ' Setting SelectedIndex to its current value raises no change event, so the lists may
            ' still be empty. They are then built directly.
            If cboSentidoTeclado.Items.Count = 0 Then Ajusta_Combos()

            MostraLeitor(cboSentidoTeclado, .Leitor_Teclado, .Sentido_Teclado)
            MostraLeitor(cboSentidoBarras, .Leitor_Barras, .Sentido_Barras)
            MostraLeitor(cboSentidoProximidade, .Leitor_Proximidade, .Sentido_Proximidade)
            MostraLeitor(cboSentidoBiometria, .Leitor_Biometrico, .Sentido_Biometrico)

            ' Only the left-to-right entry direction checks the box.
            chkInvertida.Checked = .Sentido_Giro_Entrada = tSentido_Giro_Entrada.Esquerda_para_direita
            cboPadraoBarras.SelectedIndex = CInt(.Padrao_Codigo_Barras)
            Valor(numNumeroDigitos, .Quantidade_Digitos)

            ' The box is checked for a null or empty password. The text box still receives the
            ' stored value.
            chkSemSenha.Checked = String.IsNullOrEmpty(.Senha_Equipamento)
            txtSenha.Text = .Senha_Equipamento

            ' These combos are indexed by the enum's numeric value, so their item order must match
            ' the enum order.
            cboSemConexao.SelectedIndex = CInt(.Bloquear_Braco_Quando_Conexao_Inoperante)
            cboMemoriaCheia.SelectedIndex = CInt(.Bloquear_Braco_Quando_Memoria_Cheia)
            Valor(numTempoAcessoOff, .Tempo_Acesso_Sem_Conexao)

            txtMSG1.Text = .MensagemVirada1
            txtMSG2.Text = .MensagemVirada2

            chkUrna.Checked = .Usa_Urna
            Valor(nudURNA, .TempoUrna)

            cboPortaPrincipal.SelectedIndex = CInt(.Sensor_Porta_Aberta)
            cboPortaSecundaria.SelectedIndex = CInt(.Sensor_Porta2_Aberta)
            cboMODELO_FECHADURA.SelectedIndex = CInt(.Modelo_Fechadura)
            Valor(nudTEMPO_FECHADURA_ABERTA, .Tempo_Aviso_Porta_Aberta)

            chkBIO_ONLINE.Checked = .BiometriaOnline <> tBiometriaOnline.Desativada
            ' UmPraUm selects index 1. Every other value, Desativada included, selects 0, and the
            ' off state is carried by the checkbox.
            cboBIO_ON_MODO.SelectedIndex = If(.BiometriaOnline = tBiometriaOnline.UmPraUm, 1, 0)
            chkHAB_COFRE_BURRO.Checked = .HabCofreBurro
            Valor(numTEMPO_AGUARDO_RESPOSTA, .TempoAguardoResposta)
            cboBRACO_LIBERADO.SelectedIndex = CInt(.ManterBracoLiberado)

            chkHAB_LEITOR_PROXI_2.Checked = .HabLeitorProximidade2
            ' Any value other than "E", "S" or "I" gives -1, which leaves the combo with no
            ' selection. The letter order must match the combo's items.
            cboSENTIDO_LEITOR_PROX_2.SelectedIndex = Array.IndexOf(New String() {"E", "S", "I"}, .SentidoLeitorProximidade2)
            chkHAB_SENSOR_COFRE.Checked = .HabSensorCofre
        End With
    End Sub

End Class
