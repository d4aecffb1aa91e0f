' Prepares the person data form for use by placing and centering its panels, filling field labels
' from configured names, and showing or hiding controls based on the installed equipment,
' configuration flags and the current user's menu restrictions. Equipment rows read from the
' database decide which device-specific controls appear. A table of equipment functions is bound
' to a grid whose combo column lists schedule names. It also creates the empty tables behind the
' level and class lists, so rows added to them show up there. Session data comes through
' DLLSessao, and the method sets the form-level flag PermiteLetrasNIdentificador.
Imports System.Data.SqlClient
Imports Galnelia.Comum
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Linq
Imports Galnelia.ControlsNet
Imports Galnelia.Comum.Utils

Partial Public Class frmPESSOA_DADOS
    Inherits System.Windows.Forms.Form

#Region "Ajustes O&Ks"

    ''' <summary>
    ''' Reads current control sizes such as pnlFICHAS.Height and the grid width, so the controls
    ''' must already be built when it runs.
    ''' </summary>
    Private Sub Ajusta_Tela()

        Dim dtEQUIPAMENTOS As DataTable
        Dim eIDequipamento As Integer
        Dim eMARCA As String

        Dim dtFUNCOES As DataTable
        Dim ColunaCombo As System.Windows.Forms.DataGridViewComboBoxColumn

        Dim cNovo As New Consultas(DLLSessao)

        ' Two separate instances are used: objEqp answers the capability checks and objMontadorEqp
        ' looks up brands.
        Dim objEqp As New ListaEquipamentosDisponiveis(DLLSessao, False)
        Dim objMontadorEqp As New ListaEquipamentosDisponiveis(DLLSessao, False)

        Dim objUsuarios As New Usuarios(DLLSessao)

        DLLSessao.TraduzTela(Me, ToolTipPessoas, False, False)
        Top = 15
        Left = 110

        pnlADICIONAIS.Left = 80
        pnlADICIONAIS.Top = 20

        If modPUBLICO.UsaMiniAcesso Then

            ' Each hidden picture box takes its height plus a 10 px margin off the panel; for
            ' example, a 300 px panel with two 60 px boxes ends at 300 - 70 - 70 = 160.
            pnlFICHAS.Height = pnlFICHAS.Height - pcbFICHASTREINO.Height - 10
            pnlFICHAS.Height = pnlFICHAS.Height - pcbFICHASAVALIACAO.Height - 10

            lnkFICHASAVALIACAO.Visible = False
            lnkFICHATREINO.Visible = False
            pcbFICHASTREINO.Visible = False
            pcbFICHASAVALIACAO.Visible = False

        End If

        pnlFUNCOES_HORARIOS.Location = New Point(125, 125)
        pnlHENRY7X.Location = New Point(428, 405)

        CentralizaObjeto(pnlPROCESSO, Me)

        CentralizaObjeto(pnlCOBRANCA, pnlADICIONAIS)
        CentralizaObjeto(pnlOUTROS_NIVEIS, Me)
        CentralizaObjeto(pnlADD_OUTRO_NIVEL, pnlOUTROS_NIVEIS)
        CentralizaObjeto(pnlTURMA, Me)
        CentralizaObjeto(pnlTURMA_ADD, pnlTURMA)

        CentralizaObjeto(pnlCONSUMO, pnlADICIONAIS)

        CentralizaObjeto(pnlEXTRAS, Me)
        CentralizaObjeto(pnlFICHAS, Me)

        lblN_IDENTIFICADOR.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")
        lblN_FOLHA.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NFolha", "Nº Provisório")

        ' The link text joins the translated word "Novo" to the same configured identifier name
        ' shown on lblN_IDENTIFICADOR.
        lnkUSAR_SUGESTAO.Text = DLLSessao.TraduzPalavra("Novo", False, False) & " " & DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")

        lnkPROVISORIO.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Nº Provisório")
        ' Copies the link text so the label and link always show the same provisional-number name.
        lblPROVISORIO.Text = lnkPROVISORIO.Text
        lblPROVISORIO_TITULO.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NProvisorio", "Provisório")

        ' Only the first column is read, and each value is passed as the equipment id to the
        ' checks below.
        dtEQUIPAMENTOS = cNovo.RetornaTabela("select tipo from equipamentos", 0, False)
        eMARCA = ""

        ' These flags are only ever switched on, so any one matching row is enough and later rows
        ' cannot hide the controls again.
        For J As Integer = 0 To dtEQUIPAMENTOS.Rows.Count - 1

            eIDequipamento = dtEQUIPAMENTOS.Rows(J).Item(0)

            If objEqp.UsaDigital(eIDequipamento) Then
                lnkDIGITAIS.Visible = True
                chkN_DIGITAL.Visible = True
            End If

            eMARCA = objMontadorEqp.RetornaMarca(eIDequipamento, False, False).ToLower

            ' Brand checks here are exact matches on the lowercased brand.
            If eMARCA = "henry" Then pnlHENRY7X.Visible = True
            If eMARCA = "tecnibra" Then chkNAO_UTILIZAR_TECLADO.Visible = True

            If objEqp.UsaNIdentificadorComLetras(eIDequipamento) Then
                PermiteLetrasNIdentificador = True
            End If

        Next

        ' Unlike the exact "henry" match above, this uses Contains, so any brand that includes
        ' "henry" shows chkMASTER, and the loop stops at the first match.
        For J As Integer = 0 To dtEQUIPAMENTOS.Rows.Count - 1
            If objMontadorEqp.RetornaMarca(CInt(dtEQUIPAMENTOS.Rows(J).Item(0)), False, False).ToLower.Contains("henry") Then
                chkMASTER.Visible = True
                Exit For
            End If
        Next

        dtEQUIPAMENTOS.Dispose()

        ' Config values are compared to the literal string "True", so "true" or any other value
        ' leaves the field editable.
        If DLLSessao.LerConfig("NIdentificadorAutomatico") = "True" Then
            txtMATRICULA.ReadOnly = True
            txtMATRICULA.Text = "(" & DLLSessao.TraduzPalavra("Automático", False, False) & ")"
        End If

        ' The column aliases funcao_id and funcao_descricao are the names the grid setup below
        ' addresses.
        dtFUNCOES = cNovo.RetornaTabela("select id as funcao_id, descricao as funcao_descricao from equipamentos_funcoes order by descricao", 0, False)
        If dtFUNCOES.Rows.Count = 0 Then
            lnkFUNCOES_HORARIOS.Visible = False
        Else
            lnkFUNCOES_HORARIOS.Visible = True

            ' Every row starts with NENHUM_HORARIO, which matches the first combo entry, so each
            ' function begins with no schedule chosen.
            dtFUNCOES.Columns.Add("horario", GetType(String))
            For Each dr As DataRow In dtFUNCOES.Rows
                dr("horario") = NENHUM_HORARIO
            Next

            dgvFUNCOES_HORARIOS.DataSource = dtFUNCOES

            ColunaCombo = New System.Windows.Forms.DataGridViewComboBoxColumn
            ColunaCombo.Name = "combo_horario"
            ColunaCombo.HeaderText = "Horário"
            With ColunaCombo
                ' The combo is bound through the hidden horario column, so a selection writes back
                ' into dtFUNCOES; its Items must hold every value in that column or the grid
                ' raises DataError.
                .DataPropertyName = dgvFUNCOES_HORARIOS.Columns("horario").DataPropertyName
                'cria um data table com os valores que exibirei na combo da coluna
                Dim tabHORARIOS As DataTable = cNovo.RetornaTabela("select nome from horarios where id > 2 order by nome", 0, False)
                .Items.Add(NENHUM_HORARIO) 'primeira posição
                For Each x As DataRow In tabHORARIOS.Rows
                    .Items.Add(x!nome)
                Next
                'Adiciono a coluna ao DataGridView
                With dgvFUNCOES_HORARIOS
                    .Columns.Add(ColunaCombo)
                    .Columns("funcao_descricao").HeaderText = "Função do equipamento"
                    .Columns("funcao_descricao").ReadOnly = True
                    ' Integer division splits the width, so a 400 px grid gives each visible
                    ' column 190 px.
                    .Columns("funcao_descricao").Width = (.Width \ 2) - 10
                    .Columns("combo_horario").Width = (.Width \ 2) - 10
                    .Columns("funcao_id").Visible = False
                    .Columns("horario").Visible = False
                End With
            End With

        End If

        ' The state combo is locked when the user's BloquearEstadoPessoas setting is on.
        cboESTADO.Enabled = Not DLLSessao.DadosUsuario.BloquearEstadoPessoas

        If DLLSessao.LerConfig("SugestaoNIdentificador") = "True" Then
            lnkUSAR_SUGESTAO.Visible = True
        Else
            lnkUSAR_SUGESTAO.Visible = False
        End If

        If DLLSessao.LerConfig("Henry7x_Usa_Leitora_Mesa_Mifare") = "True" Then
            pnlMIFARE.Visible = True
        Else
            pnlMIFARE.Visible = False
        End If

        If DLLSessao.LerConfig("UsarMascaraNIdentificador").Equals("True") Then
            txtMATRICULA.UseSystemPasswordChar = True
        Else
            txtMATRICULA.UseSystemPasswordChar = False
        End If

        If DLLSessao.LerConfig("UsarControleVeiculos").Equals("True") Then
            lnkVEICULOS.Visible = True
        Else
            lnkVEICULOS.Visible = False
        End If

        Text += " " & DLLSessao.TraduzPalavra("Pessoas", False, False)
        lblSTATUS.Left = Label1.Left + Label1.Width + 8
        chk7XRELE1.Text = DLLSessao.TraduzPalavra("Rele", False, False) & "1"
        chk7XRELE2.Text = DLLSessao.TraduzPalavra("Rele", False, False) & "2"
        chk7XRELE3.Text = DLLSessao.TraduzPalavra("Rele", False, False) & "3"

        lblFILTRO1.Text &= "1"
        lblFILTRO2.Text &= "2"
        lblFILTRO3.Text &= "3"
        lblFILTRO4.Text &= "4"
        lblFILTRO5.Text &= "5"

        lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
        lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
        lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
        lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
        lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")

        ' A filter combo is shown only when its configured name is not empty.
        cboFILTRO1.Visible = lblFILTRO1.Text <> ""
        cboFILTRO2.Visible = lblFILTRO2.Text <> ""
        cboFILTRO3.Visible = lblFILTRO3.Text <> ""
        cboFILTRO4.Visible = lblFILTRO4.Text <> ""
        cboFILTRO5.Visible = lblFILTRO5.Text <> ""

        ' The column names must match the DisplayMember and ValueMember set below, or the list
        ' cannot show or return values.
        dtOUTROS_NIVEIS = New DataTable()
        dtOUTROS_NIVEIS.Columns.Add("id", GetType(Integer))
        dtOUTROS_NIVEIS.Columns.Add("descricao", GetType(String))
        lstOUTROS_NIVEIS.DataSource = dtOUTROS_NIVEIS
        lstOUTROS_NIVEIS.DisplayMember = "descricao"
        lstOUTROS_NIVEIS.ValueMember = "id"

        dtTURMAS = New DataTable()
        dtTURMAS.Columns.Add("id", GetType(Integer))
        dtTURMAS.Columns.Add("nome", GetType(String))
        lstTURMA.DataSource = dtTURMAS
        lstTURMA.DisplayMember = "nome"
        lstTURMA.ValueMember = "id"

        ' Or evaluates both checks without short-circuiting, and the report link is hidden if
        ' either menu is restricted.
        If objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1RELATORIO") Or objUsuarios.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2RELPESSOAS") Then
            lnkREL_FICHA_INSCRICAO.Visible = False
        End If

        ' Only direct children of Panel1 are visited, so links nested in inner containers keep
        ' their tab stop.
        For Each contr As System.Windows.Forms.Control In Panel1.Controls
            If TypeOf (contr) Is LinkLabel Then
                contr.TabStop = False
            End If
        Next

        ' Only the training sheet link and picture are shown again; the assessment ones keep their
        ' designer visibility.
        If Not modPUBLICO.UsaMiniAcesso Then
            lnkFICHATREINO.Visible = True
            pcbFICHASTREINO.Visible = True
        End If

        ' Clears the age display until a person's data fills it.
        lblIDADE.Text = ""

    End Sub

#End Region

End Class
