' Composes a message to one or more other users, optionally as a reply to an existing message. On
' load the form positions itself and fills a checked list with every user whose id is above 1,
' except the current user. If InformaID supplied a message ID before loading, it looks that
' message up, ticks its sender and prefixes the subject with "RE: ". The send button writes one
' message per checked user and stops at the first result that is not OK. That result decides which
' warning is shown, or whether the form closes.
Imports System.Text
Imports Galnelia.ControlsNet
Imports Galnelia.Comum
Imports Galnelia.Academia
Imports Galnelia.Comum.UsuariosMensagens

Public Class frmMENSAGENS_USUARIOS_DADOS
    ''' <summary>
    ''' ID of the message being answered; zero means a new message, so no reply prefill happens.
    ''' </summary>
    Dim xID As Integer = 0

    Private Sub frmMENSAGENS_USUARIOS_DADOS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        GC.Collect()
    End Sub
    Private Sub frmMENSAGENS_USUARIOS_DADOS_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        ' The list must be filled before CarregaDados, because the reply lookup searches its rows
        ' for the sender.
        EncheCombos()
        CarregaDados()
    End Sub
    Private Sub frmMENSAGENS_USUARIOS_DADOS_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        Me.BringToFront()
    End Sub

    Private Sub AjustaTela()
        pnlUSUARIOS.Location = New Point(276, 10)
        ' With no parent container the form centers on screen; inside a parent it sits at a fixed
        ' offset.
        If Me.Parent Is Nothing Then
            CenterToScreen()
        Else
            Me.Location = New Drawing.Point(20, 20)
        End If
    End Sub
    Private Sub CarregaDados()
        Dim _Mensagens As Galnelia.Comum.UsuariosMensagens
        Dim _Mensagem As UsuariosMensagens.stUsuarioMensagem

        If xID <> 0 Then
            _Mensagens = New UsuariosMensagens(DLLSessao)
            _Mensagem = New UsuariosMensagens.stUsuarioMensagem
            If _Mensagens.LocalizarMensagem(xID, _Mensagem) Then

                ' Only the first row whose id equals the sender is ticked. If the sender is
                ' missing from the list, nothing is ticked but the subject is still prefixed, and
                ' sending then stops at the empty-recipient check.
                For ind As Integer = 0 To lstUSUARIOS.Items.Count - 1
                    Dim vdata As DataRowView = CType(lstUSUARIOS.Items(ind), DataRowView)
                    If CInt(vdata.Item("id")) = _Mensagem.RemetenteID Then
                        txtDESTINO.Text = vdata.Item("nome").ToString
                        lstUSUARIOS.SetItemChecked(ind, True)
                        Exit For
                    End If
                Next
                ' Replying to a reply stacks the prefix, so subject "Aula" becomes "RE: Aula" and
                ' then "RE: RE: Aula".
                txtASSUNTO.Text = "RE: " & _Mensagem.Assunto

                txtTEXTO.Focus()
            End If
        End If
    End Sub
    Private Sub EncheCombos()
        Dim _Consultas As New Consultas(DLLSessao)

        ' Excludes the logged-in user and every id of 1 or lower, sorted by name; the list then
        ' shows nome and yields id.
        lstUSUARIOS.DataSource = _Consultas.RetornaTabela("select id, nome from usuarios where id > 1 and id <> " & DLLSessao.DadosUsuario.ID.ToString & " order by nome", 0, False)
        lstUSUARIOS.DisplayMember = "nome"
        lstUSUARIOS.ValueMember = "id"
    End Sub
    ''' <summary>
    ''' Must be called before the form loads, since the ID is read only during Load.
    ''' </summary>
    Public Sub InformaID(ByVal ID As Integer)
        xID = ID
    End Sub
    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Close()
    End Sub
    Private Sub btnPROCURA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPROCURA.Click
        pnlUSUARIOS.Visible = True
    End Sub
    Private Sub btnUSU_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUSU_FECHAR.Click
        Dim _Usuarios As New Usuarios(DLLSessao)
        Dim vtexto As New StringBuilder

        ' Rebuilds the destination text from the checked rows, joining names with "; ", for
        ' example "Ana; Bruno". Names come from RetornaNome rather than the list's nome column,
        ' and no checked rows leaves the field empty.
        For Each vdata As DataRowView In lstUSUARIOS.CheckedItems
            If vtexto.Length > 0 Then vtexto.Append("; ")
            vtexto.Append(_Usuarios.RetornaNome(CInt(vdata.Item("id"))))
        Next
        txtDESTINO.Text = vtexto.ToString
        pnlUSUARIOS.Visible = False
    End Sub
    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        Dim _GravacaoMensagem As Galnelia.Comum.UsuariosMensagens
        Dim _GravacaoResultado As UsuariosMensagens.ResultadoGravacaoMensagem
        Dim _Mensagem As UsuariosMensagens.stUsuarioMensagem

        _GravacaoMensagem = New UsuariosMensagens(DLLSessao)
        _GravacaoResultado = Nothing

        ' Only the recipient count is checked here; subject and text problems come back as the
        ' result of IncluirMensagem.
        If lstUSUARIOS.CheckedItems.Count = 0 Then
            MsgBox("Preencha o destinatário da mensagem", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Each recipient gets its own record with its own timestamp. Records written before a
        ' failure stay written: with three recipients and the second failing, the first is saved
        ' and the third is never attempted.
        For Each vdata As DataRowView In lstUSUARIOS.CheckedItems
            _Mensagem = New UsuariosMensagens.stUsuarioMensagem
            _Mensagem.RemetenteID = DLLSessao.DadosUsuario.ID
            _Mensagem.DestinoID = CInt(vdata.Item("id"))
            _Mensagem.Data = Now
            _Mensagem.Assunto = txtASSUNTO.Text
            _Mensagem.Texto = txtTEXTO.Text
            _Mensagem.Lido = False

            _GravacaoResultado = _GravacaoMensagem.IncluirMensagem(_Mensagem)

            If _GravacaoResultado <> ResultadoGravacaoMensagem.OK Then
                Exit For
            End If
            _Mensagem = Nothing
        Next

        ' This is the result of the last attempt; only OK closes the form, and any result
        ' not listed leaves it open with no message.
        Select Case _GravacaoResultado
            Case ResultadoGravacaoMensagem.AssuntoCaracsInvalidos
                MsgBox("O campo assunto contém caracteres inválidos", MsgBoxStyle.Exclamation)
                txtASSUNTO.Focus()
            Case ResultadoGravacaoMensagem.AssuntoVazio
                MsgBox("Preencha o campo assunto", MsgBoxStyle.Exclamation)
                txtASSUNTO.Focus()
            Case ResultadoGravacaoMensagem.DestinoIDVazio
                MsgBox("Preencha o destinatário da mensagem", MsgBoxStyle.Exclamation)
                txtDESTINO.Focus()
            Case ResultadoGravacaoMensagem.RemetenteIDVazio
                MsgBox("Preencha o remetente da mensagem", MsgBoxStyle.Exclamation)
            Case ResultadoGravacaoMensagem.TextoCaracsInvalidos
                MsgBox("O campo texto contém caracteres inválidos", MsgBoxStyle.Exclamation)
                txtTEXTO.Focus()
            Case ResultadoGravacaoMensagem.TextoVazio
                MsgBox("Preencha o campo texto", MsgBoxStyle.Exclamation)
                txtTEXTO.Focus()
            Case ResultadoGravacaoMensagem.OK
                Close()
        End Select
    End Sub

End Class
