' A dialog that edits the database-cleanup setting for deactivating people after a number of days,
' saves it through one LimpezaBanco object, and can run the cleanup at once or open task
' scheduling. Settings are loaded on open and saved before closing or running. During a run, the
' object's Processo event updates the progress panel, whose visibility also blocks closing.
Option Explicit On
Option Strict On

Imports Galnelia.Comum

Public Class frmOPCOES_LIMPEZA

    ''' <summary>
    ''' WithEvents lets objLIMPEZA_Processo receive progress; this one instance reads, saves, runs
    ''' and cancels.
    ''' </summary>
    Private WithEvents objLIMPEZA As New Academia.LimpezaBanco(modPRINCIPAL.DLLSessao)

    Private Sub frmOPCOES_LIMPEZA_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmOPCOES_LIMPEZA_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' A visible progress panel means a run is in progress, so closing is refused until
        ' btnEXECUTAR_Click hides it.
        If pnlPROCESSO.Visible Then
            e.Cancel = True
        End If
    End Sub

    Private Sub frmOPCOES_LIMPEZA_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        RecebeConfigs()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)
        CentralizaObjeto(pnlPROCESSO, Me)
    End Sub

    Private Sub RecebeConfigs()
        Dim stConfig As Academia.LimpezaBanco.stCONFIG = objLIMPEZA.ReceberConfiguracoes()

        ' A value of zero or less means the option is off; 30, for example, checks the box and
        ' shows "30".
        If stConfig.DesligarPessoasDias > 0 Then
            chkDESLIGAR_PESSOAS.Checked = True
            txtDESLIGAR_PESSOAS_DIAS.Text = stConfig.DesligarPessoasDias.ToString()
        Else
            chkDESLIGAR_PESSOAS.Checked = False
        End If
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub

    Private Sub chkDESLIGAR_PESSOAS_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkDESLIGAR_PESSOAS.CheckedChanged
        If chkDESLIGAR_PESSOAS.Checked Then
            txtDESLIGAR_PESSOAS_DIAS.Enabled = True
        Else
            txtDESLIGAR_PESSOAS_DIAS.Enabled = False
            txtDESLIGAR_PESSOAS_DIAS.Text = ""
        End If
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If EnviaDados() Then
            Close()
        End If
    End Sub

    Private Function EnviaDados() As Boolean
        Dim stConfig As Academia.LimpezaBanco.stCONFIG = New Academia.LimpezaBanco.stCONFIG()

        If chkDESLIGAR_PESSOAS.Checked Then
            ' TryParse writes straight into the struct field; empty or non-numeric text aborts
            ' without saving anything.
            If Not Int32.TryParse(txtDESLIGAR_PESSOAS_DIAS.Text, stConfig.DesligarPessoasDias) Then
                MsgBox("Preencha a quantidade de dias corretamente", vbExclamation)
                txtDESLIGAR_PESSOAS_DIAS.Focus()
                Return False
            End If
        Else
            stConfig.DesligarPessoasDias = 0
        End If

        ' Saving first means ExecutaLimpeza works with exactly what is on screen.
        objLIMPEZA.AlterarConfiguracoes(stConfig)
        Return True
    End Function

    Private Sub btnEXECUTAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnEXECUTAR.Click
        If Not EnviaDados() Then
            Exit Sub
        End If

        btnEXECUTAR.Enabled = False
        lblMENSAGEM.Text = ""
        pnlPROCESSO.Visible = True

        ' The call blocks the UI thread; an empty result means success, otherwise it carries the
        ' message shown.
        Dim limpezaExecutada As String = objLIMPEZA.ExecutaLimpeza()

        If String.IsNullOrEmpty(limpezaExecutada) Then
            MsgBox("Limpeza concluída com êxito", vbInformation)
        Else
            MsgBox(limpezaExecutada, vbExclamation)
        End If

        pnlPROCESSO.Visible = False
        btnEXECUTAR.Enabled = True
    End Sub

    Private Sub btnPROCESSO_CANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPROCESSO_CANCELAR.Click
        ' This click can be handled mid-run only because the Processo handler pumps messages.
        objLIMPEZA.Cancelar()
    End Sub

    Private Sub objLIMPEZA_Processo(ByVal Mensagem As String, ByVal Passo As Integer, ByVal Total As Integer) Handles objLIMPEZA.Processo
        lblMENSAGEM.Text = Mensagem
        ' Maximum is set before Value, so a step above the previous maximum is not rejected.
        prbPROCESSO.Maximum = Total
        prbPROCESSO.Value = Passo
        ' DoEvents repaints the label and bar and lets the cancel button respond while the cleanup
        ' call blocks.
        System.Windows.Forms.Application.DoEvents()
    End Sub

    Private Sub lnkAGENDAR_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkAGENDAR.LinkClicked
        ' The scheduling form is told the task type before it opens.
        frmAGENDA_TAREFAS.Informa_Tipo(AgendaTarefas.TipoTarefa.LimpezaDeBanco)
        Abre_Form(frmAGENDA_TAREFAS)
    End Sub
End Class
