' Sets up the accounts-receivable form and checks a service or product entry before it goes
' further. On load, AjustaTela reads session settings, translates the screen, sizes it to the main
' window, builds the in-memory tables behind the installments and payments grids, shows filter
' combos by their configured names and hides actions the user is not permitted to use. EncheCombos
' and ListaPessoas then fill the lists. ConsisteDados validates the chosen account type, the
' numeric fields and product stock, using pnlCONTA.Tag as the id of the account being edited.
' Resize keeps the panels centred, and each activation returns focus to the start date.
Imports System.Drawing.Printing
Imports Galnelia.Comum
Imports Galnelia.Comum.Contratos
Imports Galnelia.Comum.Transacoes
Imports Galnelia.Comum.Produtos
Imports Galnelia.Comum.Servicos
Imports Galnelia.Comum.ContasReceber
Imports Galnelia.Academia.Produtos
Imports Galnelia.Academia.Servicos
Imports Galnelia.Academia.Pessoas
Imports Galnelia.Academia.Contratos
Imports Galnelia.Academia.Diarias

Partial Public Class frmCONTAS_RECEBER
   Inherits System.Windows.Forms.Form

   ''' <summary>
   ''' Each time the form becomes active the cursor goes back to the start date field, so returning
   ''' from another window starts at the period filter.
   ''' </summary>
   Private Sub frmCONTAS_RECEBER_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
      mskDATA_INI.Focus()
   End Sub

   Private Sub frmCONTAS_RECEBER_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
      ' Requests a garbage collection once the form has closed, so memory held by its tables and
      ' grids can be reclaimed sooner.
      GC.Collect()
   End Sub

   ''' <summary>
   ''' Stops at the first failed check, showing a translated message and focusing the control at
   ''' fault before returning False. True means the entry passed. The people, queries and account
   ''' objects are created here, but only the product and account lookups are called.
   ''' </summary>
   Private Function ConsisteDados() As Boolean
      Dim clsPessoa As New Academia.Pessoas(DLLSessao)
      Dim recPessoa As New stuPESSOA
      Dim objConsultas As New Consultas(DLLSessao)
      Dim clsProduto As New Academia.Produtos(DLLSessao)
      Dim recProduto As New stuPRODUTO
      Dim ClsContasReceber As New Galnelia.Comum.ContasReceber(DLLSessao)
      Dim clsContasReceberRec As New Galnelia.Comum.ContasReceber.stuCONTA_RECEBER
      Dim idPROD As Integer = 0
      Dim idConta As Integer = 0
      ' When an existing account is being edited, pnlCONTA.Tag holds its id. With no tag, idConta
      ' stays 0 and the entry is checked as a new one.
      If pnlCONTA.Tag IsNot Nothing Then
         idConta = CInt(pnlCONTA.Tag)
      End If


      ' Index 0 of cboTIPO_CONTA is a service and index 1 is a product. Any other index skips both
      ' selection checks.
      If cboTIPO_CONTA.SelectedIndex = 0 AndAlso cboSERVICO.SelectedIndex = -1 Then
         MsgBox(DLLSessao.TraduzPalavra("Selecione") & " " & DLLSessao.TraduzPalavra("um").ToLower & " " & DLLSessao.TraduzPalavra("serviço").ToLower & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
         cboSERVICO.Focus()
         Return False
      ElseIf cboTIPO_CONTA.SelectedIndex = 1 AndAlso cboPRODUTO.SelectedIndex = -1 Then
         MsgBox(DLLSessao.TraduzPalavra("Selecione") & " " & DLLSessao.TraduzPalavra("um").ToLower & " " & DLLSessao.TraduzPalavra("produto").ToLower & " " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
         cboPRODUTO.Focus()
         Return False
      End If

      If cboTIPO_CONTA.SelectedIndex = 1 Then
         idPROD = cboPRODUTO.SelectedValue
      End If
      ' Only product entries reach the quantity, price and stock checks, because idPROD stays 0
      ' for services.
      If idPROD > 0 Then

         ' OrElse keeps CDbl from running on non-numeric text. Zero is refused, but negative
         ' numbers pass.
         If Not IsNumeric(txtPRODUTO_QUANTIDADE.Text) OrElse CDbl(txtPRODUTO_QUANTIDADE.Text) = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a quantidade corretamente"), MsgBoxStyle.Exclamation)
            txtPRODUTO_QUANTIDADE.Focus()
            Return False
         End If

         If Not IsNumeric(txtPRODUTO_VALOR_UNITARIO.Text) OrElse CDbl(txtPRODUTO_VALOR_UNITARIO.Text) = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o valor unitário corretamente"), MsgBoxStyle.Exclamation)
            txtPRODUTO_VALOR_UNITARIO.Focus()
            Return False
         End If

         If Not IsNumeric(txtVALOR.Text) OrElse CDbl(txtVALOR.Text) = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o valor corretamente"), MsgBoxStyle.Exclamation)
            txtVALOR.Focus()
            Return False
         End If

         ' If the product lookup fails, no stock check runs and validation goes on to succeed.
         If clsProduto.LocalizarProduto(idPROD, recProduto) Then
            If idConta > 0 Then
               If ClsContasReceber.LocalizarContaReceber(idConta, clsContasReceberRec) Then
                  ' For an edited account, only the increase over the quantity already recorded
                  ' has to be in stock. Example: old quantity 3, new 5, stock 1 gives 5 - 3 = 2 >
                  ' 1, so the sale is refused. With stock 2 it passes. If the account is not
                  ' found, stock is not checked.
                  If CDbl(txtPRODUTO_QUANTIDADE.Text) - clsContasReceberRec.Quantidade > recProduto.EstoqueAtual Then
                     MsgBox(DLLSessao.TraduzPalavra("Não é possível fechar a venda pois está faltando") & " '" & recProduto.Descricao & "' " & DLLSessao.TraduzPalavra("no estoque"), MsgBoxStyle.Exclamation)
                     Return False
                  End If
               End If
            Else
               ' For a new account the whole quantity must fit in current stock: quantity 4
               ' against stock 3 is refused.
               If CDbl(txtPRODUTO_QUANTIDADE.Text) > recProduto.EstoqueAtual Then
                  MsgBox(DLLSessao.TraduzPalavra("Não é possível fechar a venda pois está faltando") & " '" & recProduto.Descricao & "' " & DLLSessao.TraduzPalavra("no estoque"), MsgBoxStyle.Exclamation)
                  Return False
               End If
            End If
         End If
      End If


      Return True

   End Function

   ''' <summary>
   ''' AjustaTela runs first, so the screen is translated and the tables exist before the combos and
   ''' the people list are filled.
   ''' </summary>
   Private Sub frmCONTAS_RECEBER_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      AjustaTela()
      EncheCombos()

      'Busca os dados das pessoas.
      ListaPessoas()

   End Sub

   Private Sub frmCONTAS_RECEBER_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
      CentralizaObjeto(pnlFILTROS, Me)
      CentralizaObjeto(pnlVAZIO, Me)
      CentralizaObjeto(pnlVISITANTE, Me)
      CentralizaObjeto(pnlCONTA, Me)
      CentralizaObjeto(lblVALOR_UNITARIO, Me)
      CentralizaObjeto(pnlPAGAMENTO, Me)
   End Sub

   Private Sub AjustaTela()
      Dim clsUsuario As Usuarios
      Dim data() As String
      Dim dataString As String
      ' An empty SALTORECIBO setting leaves the control's default value. A non-numeric value makes
      ' CInt throw.
      If DLLSessao.LerConfig("SALTORECIBO") <> "" Then
         nudSALTORECIBO.Value = CInt(DLLSessao.LerConfig("SALTORECIBO"))
      End If

      'ARRUMA AS PROPAGANDAS DO PROGRAMA
      ArrumaPropagandaContasReceber()

      DLLSessao.TraduzTela(Me)
      Me.Location = New Point(0, 0)
      ' The form fills the main window less 30 wide and 130 high. For example, a 1280×800 main
      ' window gives 1250×670.
      Me.Size = New Size(frmPRINCIPAL.Width - 30, frmPRINCIPAL.Height - 130)

      lblN_IDENTIFICADOR.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")

      CentralizaObjeto(pnlPARCELAMENTO_INCLUIR, lblVALOR_UNITARIO)
      CentralizaObjeto(pnlIMPRIMIR, Me)
      CentralizaObjeto(pnlCONTA_GERACAO, Me)

      ' Columns are added to dtPESSOAS, dtPARCELAS and dtPAGAMENTOS only here. A second call would
      ' add duplicate column names, which DataTable rejects with an exception.
      With dtPESSOAS
         .Columns.Add("id", GetType(Integer))
         .Columns.Add("nome", GetType(String))
      End With

      With dtPARCELAS
         .Columns.Add("id", GetType(Integer))
         .Columns.Add("data", GetType(Date))
         .Columns.Add("valor", GetType(Double))
      End With

      Dim griPARCELAS As DataGridView = dgvPARCELAS

      With griPARCELAS
         ' Binding to dtPARCELAS generates grid columns named after the table columns, which is
         ' why they can be addressed by name straight away.
         .DataSource = dtPARCELAS
         .Columns("id").Visible = False

         .Columns("data").HeaderText = DLLSessao.TraduzPalavra("Data")
         .Columns("data").Width = 90

         .Columns("valor").HeaderText = DLLSessao.TraduzPalavra("Valor")
         .Columns("valor").Width = 110
         .Columns("valor").DefaultCellStyle.Format = "0.00"
      End With

      With dtPAGAMENTOS
         .Columns.Add("id", GetType(Integer))
         .Columns.Add("data", GetType(Date))
         .Columns.Add("valor", GetType(Double))
         .Columns.Add("tipo", GetType(Byte))
         .Columns.Add("conta_corrente_id", GetType(Integer))
         .Columns.Add("alteracao_usu_id", GetType(Integer))
         .Columns.Add("alteracao_data", GetType(Date))
         ' Each payment row carries its whole stuCHEQUE structure in this column, which the grid
         ' hides.
         .Columns.Add("cheque", GetType(Cheques.stuCHEQUE))
      End With

      Dim griPAGAMENTOS As DataGridView = dgvPAGAMENTOS
      With griPAGAMENTOS
         .DataSource = dtPAGAMENTOS
      End With

      FormataColunasGridPagamentos()

      lblFILTRO1.Text = DLLSessao.LerConfig("Nome_Filtro1")
      If String.IsNullOrEmpty(lblFILTRO1.Text) Then cboFILTRO1.Visible = False

      lblFILTRO2.Text = DLLSessao.LerConfig("Nome_Filtro2")
      If String.IsNullOrEmpty(lblFILTRO2.Text) Then cboFILTRO2.Visible = False

      lblFILTRO3.Text = DLLSessao.LerConfig("Nome_Filtro3")
      If String.IsNullOrEmpty(lblFILTRO3.Text) Then cboFILTRO3.Visible = False

      lblFILTRO4.Text = DLLSessao.LerConfig("Nome_Filtro4")
      If String.IsNullOrEmpty(lblFILTRO4.Text) Then cboFILTRO4.Visible = False

      lblFILTRO5.Text = DLLSessao.LerConfig("Nome_Filtro5")
      If String.IsNullOrEmpty(lblFILTRO5.Text) Then cboFILTRO5.Visible = False

      ' The panel height follows the highest-numbered configured filter: filter 5 gives 429,
      ' filter 3 or 4 gives 374, filter 1 or 2 gives 328, and none gives 282. Filter 5 alone is
      ' enough for 429 even when the others are empty.
      If lblFILTRO5.Text <> "" Then
         pnlFILTROS.Height = 429
      ElseIf lblFILTRO4.Text <> "" Or lblFILTRO3.Text <> "" Then
         pnlFILTROS.Height = 374
      ElseIf lblFILTRO2.Text <> "" Or lblFILTRO1.Text <> "" Then
         pnlFILTROS.Height = 328
      Else
         pnlFILTROS.Height = 282
      End If

      ' TryParse writes its result back into cboVIAS.SelectedIndex. A missing or non-numeric
      ' setting writes 0, which selects the first item. A number outside the list's range throws.
      Int32.TryParse(DLLSessao.LerConfig(ULTIMA_IMPRESSAO_VIAS), cboVIAS.SelectedIndex)

      ' Administrators keep every link and button. Other users lose each action that their
      ' permission flags deny.
      If DLLSessao.DadosUsuario.Administrador = False Then
         If DLLSessao.DadosUsuario.PermiteIncluirContas = False Then
            lnkINCLUIR.Visible = False
            lnkINC_PARCELA.Visible = False
         End If

         If DLLSessao.DadosUsuario.PermiteExcluirContas = False Then
            lnkEXCLUIR.Visible = False
         End If

         If DLLSessao.DadosUsuario.PermiteIncluirPagtos = False Then
            btnINCLUIR.Visible = False
         End If

         If DLLSessao.DadosUsuario.PermiteExcluirPagtos = False Then
            btnREMOVER.Visible = False
         End If

      End If

      clsUsuario = New Usuarios(DLLSessao)
      'TESTE RESTRIÇÃO
      If clsUsuario.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu2PESSOA") OrElse clsUsuario.VerificaMenuRestrito(DLLSessao.DadosUsuario.ID, "mnu1CADASTRO") Then
         lnkCONSULTA_CADASTRO.Visible = False
      End If

      'ATUALIZA PRODUTO
      cboPRODUTO.Location = cboSERVICO.Location

      ' The last period is stored as "start;end". A missing setting or one with no separator falls
      ' into the empty Catch. With no separator, the start date is already filled while the end
      ' date keeps its previous value.
      Try
         dataString = My.Settings.UltimoPeriodoContasReceber
         data = dataString.Split(";"c)
         mskDATA_INI.Text = data(0)
         mskDATA_FIM.Text = data(1)
      Catch ex As Exception

      End Try

   End Sub

   ''' <summary>
   ''' This must run after dgvPAGAMENTOS is bound, because the named columns only exist once
   ''' DataSource is set. Only date and value stay visible.
   ''' </summary>
   Private Sub FormataColunasGridPagamentos()

      Dim dgPAGAMENTOS As DataGridView = dgvPAGAMENTOS

      With dgPAGAMENTOS
         .Columns("data").HeaderText = DLLSessao.TraduzPalavra("Data")
         .Columns("data").Width = 90

         .Columns("valor").HeaderText = DLLSessao.TraduzPalavra("Valor")
         .Columns("valor").Width = 110
         .Columns("valor").DefaultCellStyle.Format = "0.00"

         .Columns("tipo").Visible = False
         .Columns("conta_corrente_id").Visible = False
         .Columns("alteracao_usu_id").Visible = False
         .Columns("alteracao_data").Visible = False
         .Columns("id").Visible = False
         .Columns("cheque").Visible = False
      End With

   End Sub

   ''' <summary>
   ''' An unbound grid is left alone, because the id columns come from its data source.
   ''' </summary>
   Private Sub FormataColunasGrade()
      Dim dgGRADE As DataGridView = dgvGRADE
      If dgGRADE.DataSource IsNot Nothing Then
         dgGRADE.Columns("produto_id").Visible = False
         dgGRADE.Columns("servico_id").Visible = False
      End If

   End Sub

End Class
