' Prepares the form when it loads: it first creates the ID and Nome columns of dtPESSOAS, then
' runs Ajusta_tela, Enche_combos and Lista_pessoas in that order, so the table has its columns
' before anything fills it. Ajusta_tela applies the user's permissions, names or hides the five
' filter combos from configuration, sizes the filter panel and restores the last saved date
' period. The search button lets the user pick a person and, when cboNOME cannot find that ID,
' adds the person to dtPESSOAS and searches again.
Imports System.Windows.Forms

Imports Galnelia.Comum
Imports Galnelia.ControlsNet

Imports Galnelia.Academia

Partial Public Class frmACESSOPESSOAL
    Inherits System.Windows.Forms.Form

    Private Sub AtualizaExemploLayout()
        ' Builds the layout helper from the current session and shows its sample text in the
        ' read-only example box.
        Dim LayoutAcessoPessoal As LayoutAcessoPessoal = New LayoutAcessoPessoal(DLLSessao)
        txtEXEMPLO_LAYOUT.Text = LayoutAcessoPessoal.ExemploLayout()
    End Sub
    Private Sub IncluiPessoa(Nome As String, ID As Integer)
        ' Values are passed by position, so ID must come before Nome to match the column order
        ' created in Load.
        dtPESSOAS.Rows.Add(ID, Nome)
    End Sub

    Private Sub frmACESSOPESSOAL_Activated(sender As System.Object, e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation, so returning to the form always puts the cursor back on the
        ' start date.
        mskDATA_INI.Focus()
    End Sub
    Private Sub frmACESSOPESSOAL_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load

        'DEFINE AS COLUNAS NO DATATABLE
        With dtPESSOAS
            .Columns.Add("ID", GetType(System.Int32))
            .Columns.Add("Nome", GetType(System.String))
        End With

        Ajusta_tela()
        Enche_combos()
        Lista_pessoas()

    End Sub
    Private Sub Ajusta_tela()
        Dim Datas() As String

        'CONTROLE DE ACESSO
        If DLLSessao.DadosUsuario.Administrador = False Then
            lnkINCLUIR.Visible = False
            lnkALTERAR.Visible = False
            lnkEXCLUIR.Visible = False
        End If

        'CARREGA NOMES DOS FILTROS
        lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
        ' An empty configured name marks the filter as unused, so its combo is hidden.
        If lblFILTRO1.Text = "" Then
            cboFILTRO1.Visible = False
        End If
        lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
        If lblFILTRO2.Text = "" Then
            cboFILTRO2.Visible = False
        End If
        lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
        If lblFILTRO3.Text = "" Then
            cboFILTRO3.Visible = False
        End If
        lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
        If lblFILTRO4.Text = "" Then
            cboFILTRO4.Visible = False
        End If
        lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")
        If lblFILTRO5.Text = "" Then
            cboFILTRO5.Visible = False
        End If

        ' The height follows the highest-numbered filter that has a name, so filter 5 is checked
        ' first. If only filter 3 is named, the height is 435. If none is named, it is 333.
        If lblFILTRO5.Text <> "" Then
            pnlFILTROS.Height = 481
        ElseIf lblFILTRO4.Text <> "" Or lblFILTRO3.Text <> "" Then
            pnlFILTROS.Height = 435
        ElseIf lblFILTRO2.Text <> "" Or lblFILTRO1.Text <> "" Then
            pnlFILTROS.Height = 385
        Else
            pnlFILTROS.Height = 333
        End If

        'POSIÇÃO E TAMANHO DA TELA
        Me.Location = New Point(0, 0)
        Me.Size = New Drawing.Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)

        'CONTROLE DE ACESSO
        Dim Usuarios As Usuarios = New Usuarios(DLLSessao)
        ' The link is hidden if either the person menu or its parent register menu is restricted
        ' for this user.
        If Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2PESSOA") OrElse
           Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1CADASTRO") Then
            lnkCONSULTA_CADASTRO.Visible = False
        End If

        If Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2REL_IMAGENS") OrElse
           Usuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1RELATORIO") Then
            lnkCONSULTAR_IMAGENS.Visible = False
        End If

        'CARREGA A DATA INI E DATA FIM
        Try
            ' The setting holds the start and end dates separated by a semicolon. With no
            ' semicolon, only the start field is filled before the index error is swallowed.
            Dim strDatas As String = My.Settings.UltimoPeriodoAcessoPessoal
            Datas = strDatas.Split(";"c)
            mskDATA_INI.Text = Datas(0)
            mskDATA_FIM.Text = Datas(1)
        Catch ex As Exception
        End Try

    End Sub

    Private Sub btnPROCURAR_Click(sender As System.Object, e As System.EventArgs) Handles btnPROCURAR.Click
        Dim Pessoas As Pessoas = New Pessoas(DLLSessao)
        ' A zero ID is treated as no person chosen.
        Dim ID As Integer = modPRINCIPAL.AbrePessoasProcura(False, False, 0)
        Dim strNOME As String
        If ID <> 0 Then
            Procura_Item_Combo(cboNOME, ID.ToString)
            ' A SelectedIndex of -1 after the search means the person is not in the combo yet. The
            ' person is added to the table, and the search runs again to select them.
            If cboNOME.SelectedIndex = -1 Then
                cboNOME.Enabled = True
                strNOME = Pessoas.RetornaNome(ID)
                IncluiPessoa(strNOME, ID)
                Procura_Item_Combo(cboNOME, ID.ToString)
            End If
        End If
    End Sub

End Class
