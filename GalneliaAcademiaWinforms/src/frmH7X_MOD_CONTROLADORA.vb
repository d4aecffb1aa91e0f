' Shows and edits the three relay values of one controller's configuration. A caller must first
' call AbreConfiguracoes, which loads the equipment record into Config and then fills the three
' boxes from its configuration string. Concluir checks each box as a byte, turns the values back
' into a string and saves it under the same equipment ID.
Imports Galnelia.Comum.Henry7x
Imports Galnelia.Comum

Public Class frmH7X_MOD_CONTROLADORA

    Dim EquipamentoID As Integer
    ''' <summary>
    ''' Filled by AbreConfiguracoes; Concluir later uses its ID and replaces its Config string.
    ''' </summary>
    Dim Config As Comum.Equipamentos.stuEQUIPAMENTO

    Private Sub CarregaDados()
        Dim daoh7x As New Comum.Henry7x(DLLSessao)
        Dim cnfh7x As Config7xControladora = daoh7x.RetornaConfig7xControladora(Config.Config)

        Me.txtRELE1.Text = cnfh7x.Rele1.ToString
        Me.txtRELE2.Text = cnfh7x.Rele2.ToString
        Me.txtRELE3.Text = cnfh7x.Rele3.ToString
    End Sub

    Private Sub cmdFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFECHAR.Click
        Close()
    End Sub

    Public Sub AbreConfiguracoes(ByVal IDEquipamento As Integer)
        Dim daoEquip As New Equipamentos(DLLSessao)

        daoEquip.LocalizarEquipamento(IDEquipamento, Config)

        ' CarregaDados reads Config.Config, so it must run after the lookup.
        CarregaDados()
    End Sub

    ''' <summary>
    ''' Nothing loads here; the data arrives only through AbreConfiguracoes.
    ''' </summary>
    Private Sub frmH7X_MOD_CONTROLADORA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub cmdCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCONCLUIR.Click
        Dim daoH7x As New Comum.Henry7x(DLLSessao)
        Dim daoEqui As New Equipamentos(DLLSessao)
        Dim cnfh7x As Config7xControladora

        ' Byte.TryParse fails when text is empty or not a number, so a cleared or
        ' mistyped box is rejected rather than saved as 0.
        If Not Byte.TryParse(txtRELE1.Text, cnfh7x.Rele1) OrElse _
           Not Byte.TryParse(txtRELE2.Text, cnfh7x.Rele2) OrElse _
           Not Byte.TryParse(txtRELE3.Text, cnfh7x.Rele3) Then
            MsgBox(DLLSessao.TraduzPalavra("Informe valores entre 0 e 255 para os relés", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The new string replaces the stored one in Config before saving.
        Config.Config = daoH7x.RetornaString(cnfh7x)

        daoEqui.SalvaConfig(Config.ID, Config.Config)
        Close()
    End Sub

End Class
