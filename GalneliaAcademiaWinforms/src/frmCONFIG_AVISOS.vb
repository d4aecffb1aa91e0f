' Dialog for editing three alert settings: birthdays, overdue accounts and overdue agenda items,
' each shown as a checkbox paired with a days textbox. On load it reads the stored configuration
' through Comum.AvisosSistema and fills the controls. The CheckedChanged handlers keep each
' textbox enabled only while its checkbox is ticked. Concluir builds a new configuration from the
' controls, asks SalvarAvisos to validate and store it, and maps each result code to a message or
' to closing the form.
Option Strict On
Option Explicit On

Imports System.Windows.Forms

Public Class frmCONFIG_AVISOS
    Private Sub frmCONFIG_AVISOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    ''' <summary>
    ''' The form is positioned and translated before the stored values are loaded into the controls.
    ''' </summary>
    Private Sub frmCONFIG_AVISOS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
        CarregaDados()
    End Sub
    ''' <summary>
    ''' A disabled flag only unticks the checkbox. Its CheckedChanged handler disables and clears
    ''' the textbox only if the checked state actually changes, so an already unticked box keeps its
    ''' designer state.
    ''' </summary>
    Private Sub CarregaDados()
        Dim objAvisosSistema As New Comum.AvisosSistema(DLLSessao)
        Dim configAvisos As Comum.AvisosSistema.stConfigAvisos = objAvisosSistema.LerAvisos()

        If configAvisos.AvisarAniversarios Then
            chkAVISAR_ANIVER.Checked = True
            txtDIAS_ANIVER.Text = configAvisos.AvisarAniversariosDiasAntecedencia.ToString()
        Else
            chkAVISAR_ANIVER.Checked = False
        End If

        If configAvisos.AvisarContasAtraso Then
            chkAVISAR_CONTAS.Checked = True
            txtDIAS_CONTAS.Text = configAvisos.AvisarContasAtrasoSuperiorDias.ToString()
        Else
            chkAVISAR_CONTAS.Checked = False
        End If

        If configAvisos.AvisarAgendaAtraso Then
            chkAVISAR_AGENDA.Checked = True
            txtDIAS_AGENDA.Text = configAvisos.AvisarAgendaAtrasoSuperiorDias.ToString()
        Else
            chkAVISAR_AGENDA.Checked = False
        End If

    End Sub
    Private Sub AjustaTela()
        'Posiciona a tela
        Me.Location = New Point(50, 50)
        DLLSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

    ''' <summary>
    ''' Unticking clears the days box, so a later save sends 0 for that alert through the failed
    ''' parse in btnCONCLUIR_Click.
    ''' </summary>
    Private Sub chkAVISAR_AGENDA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAVISAR_AGENDA.CheckedChanged
        If chkAVISAR_AGENDA.Checked Then
            txtDIAS_AGENDA.Enabled = True
        Else
            txtDIAS_AGENDA.Enabled = False
            txtDIAS_AGENDA.Clear()
        End If
    End Sub

    Private Sub chkAVISAR_ANIVER_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAVISAR_ANIVER.CheckedChanged
        If chkAVISAR_ANIVER.Checked Then
            txtDIAS_ANIVER.Enabled = True
        Else
            txtDIAS_ANIVER.Enabled = False
            txtDIAS_ANIVER.Clear()
        End If
    End Sub

    Private Sub chkAVISAR_CONTAS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAVISAR_CONTAS.CheckedChanged
        If chkAVISAR_CONTAS.Checked Then
            txtDIAS_CONTAS.Enabled = True
        Else
            txtDIAS_CONTAS.Enabled = False
            txtDIAS_CONTAS.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Closes without saving; nothing typed is kept.
    ''' </summary>
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A fresh configuration is filled from the controls rather than from the loaded one, so the
    ''' stored values are all replaced on save.
    ''' </summary>
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim objAvisosSistema As New Comum.AvisosSistema(DLLSessao)
        Dim configAvisos As New Comum.AvisosSistema.stConfigAvisos()
        configAvisos.AvisarAniversarios = chkAVISAR_ANIVER.Checked
        ' The TryParse result is ignored. An empty or non-numeric text such as "abc" leaves 0 in
        ' the field, and SalvarAvisos decides whether that is invalid.
        Integer.TryParse(txtDIAS_ANIVER.Text, configAvisos.AvisarAniversariosDiasAntecedencia)
        configAvisos.AvisarContasAtraso = chkAVISAR_CONTAS.Checked
        Integer.TryParse(txtDIAS_CONTAS.Text, configAvisos.AvisarContasAtrasoSuperiorDias)
        configAvisos.AvisarAgendaAtraso = chkAVISAR_AGENDA.Checked
        Integer.TryParse(txtDIAS_AGENDA.Text, configAvisos.AvisarAgendaAtrasoSuperiorDias)

        ' Only OK closes the form. Each invalid-days code shows the same message and focuses its
        ' own textbox, while UsuarioNaoEncontrado only shows a message and leaves the dialog open.
        Select Case objAvisosSistema.SalvarAvisos(configAvisos)
            Case Comum.AvisosSistema.ResultadoGravacaoAvisos.DiasAnivesarioInvalido
                MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade de dias corretamente", False, False), MsgBoxStyle.Exclamation)
                txtDIAS_ANIVER.Focus()
            Case Comum.AvisosSistema.ResultadoGravacaoAvisos.DiasContasAtrasoInvalido
                MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade de dias corretamente", False, False), MsgBoxStyle.Exclamation)
                txtDIAS_CONTAS.Focus()
            Case Comum.AvisosSistema.ResultadoGravacaoAvisos.UsuarioNaoEncontrado
                MsgBox(DLLSessao.TraduzPalavra("Usuário não encontrado", False, False), MsgBoxStyle.Exclamation)
            Case Comum.AvisosSistema.ResultadoGravacaoAvisos.DiasAgendaInvalido
                MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade de dias corretamente", False, False), MsgBoxStyle.Exclamation)
                txtDIAS_AGENDA.Focus()
            Case Comum.AvisosSistema.ResultadoGravacaoAvisos.OK
                Me.Close()
        End Select
    End Sub
End Class
