' Saves a schedule and its time ranges from this form. btnADICIONAR_Click and btnOK_Click edit the
' in-memory table dtITENS, where each row holds a range's display text, its stuHORARIOITENS
' structure and the chosen equipment ids. ConsisteDados validates the editor panel before a row is
' written, and pnlHORARIOS.Tag names the target row, -1 meaning a new one. btnCONCLUIR_Click
' writes the schedule header through Horarios, resolves its id, removes the stored item equipment
' links and items, then inserts the dtITENS rows one by one with their equipment links. cboTIPO
' index 0 is weekday mode and index 1 is Escala mode, which decides whether ranges carry weekday
' flags or a cycle and day count; xID_HORARIO is 0 until the schedule exists.
Partial Public Class frmHORARIO_DADOS
    Inherits System.Windows.Forms.Form


    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, _
                                  ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
      Dim resHorario As Galnelia.Academia.Horarios.ResultadoGravacaoHorario
      Dim resHorarioItem As Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario

      Dim blnOk As Boolean
      Dim i As Integer

      ' Holds the cycle of the previous row during the sum below; it starts at 0, so a first row
      ' with cycle 1 or more always adds its days.
      Dim intCiclo As Integer

      ' Leaves without any message when Testa_Senha returns False; nothing has been validated or
      ' saved at that point.
      blnOk = Testa_Senha(Galnelia.Comum.Usuarios.TipoSenha.Cadastro)
      If blnOk = False Then Exit Sub

      ' A schedule needs at least one range, and this is checked before the header is written, so
      ' this handler never writes a schedule without ranges.
      If dtITENS.Rows.Count = 0 Then
        MsgBox(DLLSessao.TraduzPalavra("Informe ao menos uma faixa de horário", False, False), Microsoft.VisualBasic.MsgBoxStyle.Exclamation)
        Exit Sub
      End If

      ' The base date is checked only while mskDATA is enabled; Date.Parse below reads the same
      ' text in Escala mode.
      If mskDATA.Enabled Then

        If Not IsDate(mskDATA.Text) Then
          MsgBox(DLLSessao.TraduzPalavra("Preencha a data de base corretamente", False, False), MsgBoxStyle.Critical)
          mskDATA.Focus()
          Exit Sub
        End If

      End If

      Dim dllHorario As New Galnelia.Academia.Horarios(DLLSessao)
      Dim stuHorario As New Galnelia.Academia.Horarios.stuHORARIO
      Dim dllHorarioItem As New Galnelia.Academia.HorariosItens(DLLSessao)
      Dim stuItem As New Galnelia.Academia.HorariosItens.stuHORARIOITENS
      Dim dllConsel As New Galnelia.Comum.Consultas(DLLSessao)

      stuHorario.Nome = txtNOME.Text

      ' Escala mode: the rotation length is DiasEscala counted once for each run of rows sharing a
      ' cycle, added whenever a row's cycle differs from the previous row's. Example: rows with
      ' cycles 1, 1, 2 and days 3, 3, 4 give 3 + 4 = 7. btnOK_Click keeps DiasEscala equal within
      ' a cycle, so the first row of a run stands for all of it; a cycle that comes back after
      ' another one is added again.
      If cboTIPO.SelectedIndex = 1 Then
        stuHorario.EscalaData = Date.Parse(mskDATA.Text)
        stuHorario.EscalaTamanho = 0

        For i = 0 To dtITENS.Rows.Count - 1
          stuItem = dtITENS.Rows(i)("estrutura")
          If intCiclo <> stuItem.Ciclo Then
            stuHorario.EscalaTamanho += stuItem.DiasEscala
            intCiclo = stuItem.Ciclo
          End If
        Next i
      Else
        stuHorario.EscalaData = Nothing
      End If

      ' The button is disabled during the header save so a second click cannot start another save.
      ' It is enabled again before the result is checked, so every header error below returns with
      ' the button usable.
      btnCONCLUIR.Enabled = False
      ' An xID_HORARIO of 0 means the schedule is new and is inserted; any other value names the
      ' stored schedule to update.
      If xID_HORARIO = 0 Then
        resHorario = dllHorario.IncluirHorario(stuHorario)
      Else
        resHorario = dllHorario.AlterarHorario(xID_HORARIO, stuHorario)
      End If
      btnCONCLUIR.Enabled = True

      ' Results not listed here fall through, and the save goes on to the items.
      Select Case resHorario

        Case Galnelia.Academia.Horarios.ResultadoGravacaoHorario.NomeCaracsInvalidos
          MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & "Nome" & "' " & _
                           DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & _
                           MsgCaracteresInvalidos(), _
                           Application.ProductName, MessageBoxButtons.OK, _
                           MessageBoxIcon.Exclamation)
          txtNOME.Focus()
          Exit Sub

        Case Galnelia.Academia.Horarios.ResultadoGravacaoHorario.NomeJaExistente
          MessageBox.Show(DLLSessao.TraduzPalavra("Já existe um horário cadastrado com este nome", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          txtNOME.Focus()
          Exit Sub

        Case Galnelia.Academia.Horarios.ResultadoGravacaoHorario.NomeVazio
          MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("nome", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          txtNOME.Focus()
          Exit Sub

        Case Galnelia.Academia.Horarios.ResultadoGravacaoHorario.RegistroNaoEncontrado
          MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub

        Case Galnelia.Academia.Horarios.ResultadoGravacaoHorario.UsuarioNaoEncontrado
          MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
          Exit Sub

      End Select

      If xID_HORARIO = 0 Then
        ' A new schedule is found again by its name, so the name must identify a single schedule.
        ' IncluirHorario stores the name trimmed, so it is looked up trimmed.
        xID_HORARIO = dllHorario.RetornaID(stuHorario.Nome.Trim)
      End If
      ' The button stays disabled for the whole item phase; every exit below enables it again, as
      ' does the success path at the end.
      btnCONCLUIR.Enabled = False

      ' Reads the ids of the items stored for this schedule from horarios_itens and removes each
      ' item's equipment links. This happens before ExcluirItemHorarioGrupo is called for the same
      ' schedule id.
      Using dtbHorarioLeitoresGrupo As DataTable = dllConsel.RetornaTabela("select id from horarios_itens where horario_id = " & xID_HORARIO, 0, False)
        For Each drwHorario As DataRow In dtbHorarioLeitoresGrupo.Rows
          dllHorarioItem.ApagaItensEquipamentos(drwHorario("id"))
        Next
      End Using

      ' Called with the schedule id before any dtITENS row is inserted, so it acts on the items
      ' stored before this save.
      dllHorarioItem.ExcluirItemHorarioGrupo(xID_HORARIO)

      ' Items are inserted in grid order. On the first rejected item the handler leaves, with the
      ' header and any earlier items already written.
      For i = 0 To dtITENS.Rows.Count - 1
        ' The structure is read out of the row and completed with the schedule id and the row
        ' position before insertion; the real database id is read back after the insert.
        stuItem = dtITENS.Rows(i)("estrutura")

        stuItem.HorarioID = xID_HORARIO
        stuItem.ID = i

        ' A minimum-time column overrides the structure field only when the cell holds a value; a
        ' DBNull cell leaves the field as btnOK_Click stored it.
        If dtITENS.Rows(i)("t_minimo_tempo") IsNot DBNull.Value Then
          stuItem.TMinimoTempo = dtITENS.Rows(i)("t_minimo_tempo")
        End If

        If dtITENS.Rows(i)("t_minimo_fora_faixa") IsNot DBNull.Value Then
          stuItem.TMinimoForaFaixa = dtITENS.Rows(i)("t_minimo_fora_faixa")
        End If

        If dtITENS.Rows(i)("t_minimo_sentido") IsNot DBNull.Value Then
          stuItem.TMinimoSentido = DirectCast(dtITENS.Rows(i)("t_minimo_sentido"), Galnelia.Academia.HorariosItens.TSentidoTempoMinimo)
        End If

        ' Each result other than OK shows a message, points AvisoInconsistencia at the row and
        ' field where one applies, enables the button again and leaves, so later rows are not
        ' written.
        resHorarioItem = dllHorarioItem.IncluirItemHorario(stuItem)

        Select Case resHorarioItem

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.FimCaracsInvalidos
            MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & "Fim" & "' " & _
                             DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & _
                             MsgCaracteresInvalidos(), _
                             Application.ProductName, MessageBoxButtons.OK, _
                             MessageBoxIcon.Exclamation)
            AvisoInconsistencia(i, mskFIM)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.FimVazio
            MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & "'" & DLLSessao.TraduzPalavra("Fim", False, False) & "'", Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AvisoInconsistencia(i, mskFIM)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.HorarioIDVazio
            MessageBox.Show(DLLSessao.TraduzPalavra("Não foi possível salvar o registro", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.InicioCaracsInvalidos
            MessageBox.Show(DLLSessao.TraduzPalavra("O campo", False, False) & _
                            DLLSessao.TraduzPalavra("Início", False, False) & "' " & _
                            DLLSessao.TraduzPalavra("contém caracteres inválidos", False, False) & vbCr & _
                            MsgCaracteresInvalidos(), _
                            Application.ProductName, MessageBoxButtons.OK, _
                            MessageBoxIcon.Exclamation)
            AvisoInconsistencia(i, mskINICIO)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.InicioVazio
            MessageBox.Show(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & DLLSessao.TraduzPalavra("Início", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AvisoInconsistencia(i, mskINICIO)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.InicioMaiorQueFim
            MessageBox.Show(DLLSessao.TraduzPalavra("A hora final deve ser maior que a hora inicial", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            AvisoInconsistencia(i, mskINICIO)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.RegistroNaoEncontrado
            MessageBox.Show(DLLSessao.TraduzPalavra("Registro não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.UsuarioNaoEncontrado
            MessageBox.Show(DLLSessao.TraduzPalavra("Usuário não Encontrado", False, False), Application.ProductName, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            btnCONCLUIR.Enabled = True
            Exit Sub

          Case Galnelia.Academia.HorariosItens.ResultadoGravacaoItensHorario.OK
            Dim strIDItem As String

            ' Takes the highest id among this schedule's items as the item just inserted, so an
            ' item saved meanwhile for another schedule is not taken.
            dllConsel.PreparaSelectComando("select id from horarios_itens where horario_id = @horario_id order by id desc", 1)
            dllConsel.Insere_Parametro("@horario_id", xID_HORARIO, Galnelia.DBA.TiposCampos.Inteiro)
            ' Rows(0) needs the query to return at least one row; an empty result would throw
            ' here.
            Dim intID As Integer = CType(dllConsel.RetornaSelectComando().Rows(0)("id"), Integer)

            Dim arrIDEquipamentos As String() = Nothing

            ' The cell holds the string array built by btnOK_Click, or no value when no equipment
            ' was checked. Each string is parsed back to an integer id, so every element must be a
            ' valid integer.
            If dtITENS.Rows(i)("itens_equipamentos") IsNot DBNull.Value Then
              arrIDEquipamentos = dtITENS.Rows(i)("itens_equipamentos")
            End If

            If arrIDEquipamentos IsNot Nothing Then
              For Each strIDItem In arrIDEquipamentos
                dllHorarioItem.IncluiItensEquipamentos(intID, Integer.Parse(strIDItem))
              Next
            End If

        End Select

      Next i

      ' Reached only after every row was inserted; the list on frmHORARIO is refreshed before this
      ' form closes.
      btnCONCLUIR.Enabled = True
      frmHORARIO.Atualiza_Grade()
      Me.Close()

    End Sub

    ''' <summary>
    ''' Hides the range editor and the equipment panel without touching dtITENS, so edits in the
    ''' panel are dropped and the form itself stays open.
    ''' </summary>
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
      pnlHORARIOS.Visible = False
      pnlITENS_EQUIPAMENTOS.Visible = False
    End Sub

    ''' <summary>
    ''' Validates the range editor before btnOK_Click writes it to dtITENS. Each failure shows a
    ''' message, focuses the field and returns False, so only the first problem is reported.
    ''' </summary>
    Private Function ConsisteDados() As Boolean
      ' The minimum time is checked only while chkATIVAR_T_MINIMO is checked; pnlTEMPO_MINIMO is
      ' shown again so the focused field is visible.
      If Not IsDate(mskT_MINIMO.Text) And chkATIVAR_T_MINIMO.Checked Then
        MsgBox(DLLSessao.TraduzPalavra("Hora inválida", False, False), MsgBoxStyle.Exclamation, DLLSessao.NomeSistema)
        pnlTEMPO_MINIMO.Visible = True
        mskT_MINIMO.Focus()
        Return False
      End If

      If Not IsDate(mskINICIO.Text) Then
        MsgBox(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & _
               DLLSessao.TraduzPalavra("Início", False, False) & " " & _
               DLLSessao.TraduzPalavra("corretamente", False, False), MsgBoxStyle.Exclamation, DLLSessao.NomeSistema)
        mskINICIO.Focus()
        Return False
      End If

      If Not IsDate(mskFIM.Text) Then
        MsgBox(DLLSessao.TraduzPalavra("Preencha o", False, False) & " " & _
               DLLSessao.TraduzPalavra("Fim", False, False) & " " & _
               DLLSessao.TraduzPalavra("corretamente", False, False), MsgBoxStyle.Exclamation, DLLSessao.NomeSistema)
        mskFIM.Focus()
        Return False
      End If

      ' Start and end are compared as times; equal values pass this check.
      If CDate(mskINICIO.Text) > CDate(mskFIM.Text) Then
        MsgBox(DLLSessao.TraduzPalavra("A Hora Inicial deve ser menor que a Hora Final", False, False), MsgBoxStyle.Exclamation)
        Return False
      End If

      ' The access count is checked only for limit index 3, which btnOK_Click maps to
      ' PorDiaSemana. Empty text passes and the range then shows as Livre; non-numeric text fails;
      ' a number passes only from 0 to 7.
      If cboLIMITE.SelectedIndex = 3 Then
        If Not IsNumeric(txtN_ACESSOS.Text) Then
          If Not txtN_ACESSOS.Text.Equals("") Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha o campo", False, False) & " " & lblNAcessos.Text & " " & DLLSessao.TraduzPalavra("corretamente", False, False), MsgBoxStyle.Exclamation)
            txtN_ACESSOS.Focus()
            Return False
          End If
        ElseIf CInt(txtN_ACESSOS.Text) < 0 Or CInt(txtN_ACESSOS.Text) > 7 Then
          MsgBox(DLLSessao.TraduzPalavra("O campo", False, False) & " " & lblNAcessos.Text & " " & DLLSessao.TraduzPalavra("deve ser entre 1 e 7", False, False), MsgBoxStyle.Exclamation)
          txtN_ACESSOS.Focus()
          Return False
        End If
      End If

      Return True
    End Function

    ''' <summary>
    ''' Turns the editor panel into one dtITENS row. It validates the panel, fills a stuHORARIOITENS
    ''' from the fields and builds the display texts for days and limit, then adds a row or
    ''' overwrites the row named by pnlHORARIOS.Tag.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
      Dim stuItem As Galnelia.Academia.HorariosItens.stuHORARIOITENS
      Dim x As Integer
      Dim strSemana As New Text.StringBuilder
      Dim strN_Acessos As String
      Dim strIDs As New Text.StringBuilder
      Dim arrIDEquipamentos As String()

      If Not ConsisteDados() Then Exit Sub

      ' Starts from default field values so nothing from a previously edited range carries over
      ' into this one.
      stuItem = Nothing

      ' Itens
      If IsDate(mskINICIO.Text) Then
        stuItem.Inicio = mskINICIO.Text
      End If

      If IsDate(mskFIM.Text) Then
        stuItem.Fim = mskFIM.Text
      End If

      ' N. de Acessos
      If IsNumeric(txtN_ACESSOS.Text) Then
        ' CShort needs the numeric text to fit in a Short; ConsisteDados bounds the value only for
        ' limit index 3.
        stuItem.LimiteAcessos = CShort(txtN_ACESSOS.Text)
      End If

      Select Case cboLIMITE.SelectedIndex
        Case 0 : stuItem.TipoLimite = Galnelia.Comum.TipoLimiteItemHorario.Diario
        Case 1 : stuItem.TipoLimite = Galnelia.Comum.TipoLimiteItemHorario.Semanal
        Case 2 : stuItem.TipoLimite = Galnelia.Comum.TipoLimiteItemHorario.Mensal
        Case 3 : stuItem.TipoLimite = Galnelia.Comum.TipoLimiteItemHorario.PorDiaSemana
      End Select

      ' Repetições
      If cboTIPO.SelectedIndex = 0 Then 'Semana
        stuItem.Segunda = lstSEMANA.GetItemChecked(0)
        stuItem.Terca = lstSEMANA.GetItemChecked(1)
        stuItem.Quarta = lstSEMANA.GetItemChecked(2)
        stuItem.Quinta = lstSEMANA.GetItemChecked(3)
        stuItem.Sexta = lstSEMANA.GetItemChecked(4)
        stuItem.Sabado = lstSEMANA.GetItemChecked(5)
        stuItem.Domingo = lstSEMANA.GetItemChecked(6)
        stuItem.Feriado = lstSEMANA.GetItemChecked(7)

        ' Builds the days text from the first three characters of each checked label, joined by
        ' commas. For example, if entries 0 and 4 were labelled Monday and Friday, the text would
        ' be Mon,Fri. Each label needs at least three characters. SelectedIndex is set only so
        ' SelectedItem can be read, and it is reset to -1 afterwards.
        For i As Integer = 0 To 7

          If lstSEMANA.GetItemChecked(i) Then

            lstSEMANA.SelectedIndex = i

            strSemana.Append(lstSEMANA.SelectedItem.ToString.Substring(0, 3))
            strSemana.Append(",")
          End If

        Next

        ' Drops the trailing comma; when no day is checked the text stays empty.
        If strSemana.Length <> 0 Then
          strSemana.Remove(strSemana.Length - 1, 1)
        End If

        lstSEMANA.SelectedIndex = -1

      Else 'Escala
        ' Dias de Escala
        If IsNumeric(txtDIAS_REPETICAO.Text) Then
          stuItem.DiasEscala = Short.Parse(txtDIAS_REPETICAO.Text)
          strSemana.Append(txtDIAS_REPETICAO.Text)
          strSemana.Append(" ")
          strSemana.Append(DLLSessao.TraduzPalavra("dia", False, False) & "(s)")
        Else : stuItem.DiasEscala = Nothing
        End If

        ' Ciclo
        If IsNumeric(txtCICLO.Text) _
        AndAlso Short.Parse(txtCICLO.Text) > 0 Then
          stuItem.Ciclo = Short.Parse(txtCICLO.Text)
        Else
          stuItem.Ciclo = 1
        End If
      End If

      ' Descrição do Limite
      If stuItem.LimiteAcessos Then
        strN_Acessos = stuItem.LimiteAcessos.ToString & " " & cboLIMITE.SelectedItem.ToString
      Else
        strN_Acessos = DLLSessao.TraduzPalavra("Livre", False, False)
      End If

      arrIDEquipamentos = Nothing
      ' Joins the id column of each checked equipment row with commas, then splits the result back
      ' into a string array. With nothing checked the array stays Nothing.
      For x = 0 To lstITENS_EQUIPAMENTOS.CheckedItems.Count - 1
        If x <> 0 Then strIDs.Append(","c)
        strIDs.Append(CType(lstITENS_EQUIPAMENTOS.CheckedItems(x), DataRowView)("id").ToString)
      Next

      If strIDs.Length <> 0 Then
        arrIDEquipamentos = strIDs.ToString.Split(","c)
      End If

      ' The combo index itself becomes Liberar, so the order of cboLIBERAR's entries defines the
      ' values it takes.
      stuItem.Liberar = cboLIBERAR.SelectedIndex

      ' Without a valid minimum time, the time is 0 and the direction and outside-range flag keep
      ' their defaults. Otherwise the text is converted by modPUBLICO.Minutos.
      If Not IsDate(mskT_MINIMO.Text) Then
        stuItem.TMinimoTempo = 0
      Else
        stuItem.TMinimoTempo = Galnelia.Comum.modPUBLICO.Minutos(mskT_MINIMO.Text)
        stuItem.TMinimoSentido = cboT_MINIMO_SENTIDO.SelectedIndex
        stuItem.TMinimoForaFaixa = chkT_MINIMO_FORA_FAIXA.Checked
      End If

      Dim drwRow As DataRow
      ' A Tag of -1 adds a new row after the last one, numbering the index column from 1; any
      ' other Tag is taken as the index of the row to overwrite. Both branches fill the same
      ' columns, so a new column has to be set in both.
      If CInt(pnlHORARIOS.Tag) = -1 Then
        drwRow = dtITENS.NewRow
        drwRow("index") = dtITENS.Rows.Count + 1
        drwRow("inicio") = stuItem.Inicio
        drwRow("fim") = stuItem.Fim
        drwRow("dias") = strSemana.ToString
        drwRow("n_acessos") = strN_Acessos
        drwRow("estrutura") = stuItem
        drwRow("itens_equipamentos") = arrIDEquipamentos
        drwRow("ciclo") = stuItem.Ciclo

        drwRow("t_minimo_sentido") = stuItem.TMinimoSentido
        drwRow("t_minimo_fora_faixa") = stuItem.TMinimoForaFaixa
        drwRow("t_minimo_tempo") = stuItem.TMinimoTempo

        dtITENS.Rows.Add(drwRow)
      Else
        With dtITENS.Rows(CInt(pnlHORARIOS.Tag))
          .Item("inicio") = stuItem.Inicio
          .Item("fim") = stuItem.Fim
          .Item("dias") = strSemana.ToString
          .Item("n_acessos") = strN_Acessos
          .Item("estrutura") = stuItem
          .Item("itens_equipamentos") = arrIDEquipamentos
          .Item("ciclo") = stuItem.Ciclo

          .Item("t_minimo_sentido") = stuItem.TMinimoSentido
          .Item("t_minimo_fora_faixa") = stuItem.TMinimoForaFaixa
          .Item("t_minimo_tempo") = stuItem.TMinimoTempo
        End With
      End If

      ' In Escala mode, every row in the saved range's cycle gets the same days text and
      ' DiasEscala, which btnCONCLUIR_Click relies on when it counts a cycle's days once. Each
      ' row's structure is read out, changed and assigned back to the cell so the row keeps the
      ' change.
      If cboTIPO.SelectedIndex = 1 Then
        For Each drw As DataRow In dtITENS.Rows
          If CShort(drw("ciclo")) = stuItem.Ciclo Then
            drw("dias") = strSemana.ToString()

            Dim stuEscala As Galnelia.Academia.HorariosItens.stuHORARIOITENS = DirectCast(drw("estrutura"), Galnelia.Academia.HorariosItens.stuHORARIOITENS)
            stuEscala.DiasEscala = stuItem.DiasEscala
            drw("estrutura") = stuEscala
          End If
        Next
      End If

      ' Repaints the grid after the row change, then hides the panel and moves focus to the add
      ' button for the next range.
      dgvGRADE.Refresh()
      pnlHORARIOS.Visible = False
      btnADICIONAR.Focus()

    End Sub

    ''' <summary>
    ''' Prepares the editor for a new range: a Tag of -1 tells btnOK_Click to add a row, the fields
    ''' are cleared and the equipment option is unchecked.
    ''' </summary>
    Private Sub btnADICIONAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnADICIONAR.Click
      Dim intNumero As Integer
      chkITENS_INFORMAR_EQUIPAMENTOS.Checked = False
      pnlHORARIOS.Tag = -1
      limpa_tela()
      pnlHORARIOS.Visible = True

      ' A visible txtCICLO is taken as Escala mode. The proposed cycle is the last grid row's
      ' cycle plus one (a last cycle of 2 gives 3), or 1 on an empty grid.
      If txtCICLO.Visible Then 'Escala

        If dgvGRADE.Rows.Count = 0 Then
          intNumero = 1
        Else
          intNumero = CInt(dgvGRADE.Rows(dgvGRADE.Rows.Count - 1).Cells("ciclo").Value)
          intNumero += 1
        End If

        txtCICLO.Text = intNumero.ToString
        txtCICLO.Focus()

      Else 'Semana
        mskINICIO.Focus()
      End If
    End Sub

    ''' <summary>
    ''' Resets the time range, access limit, cycle, repeat days and weekday checks; the minimum-time
    ''' fields and equipment checks are not reset here.
    ''' </summary>
    Private Sub limpa_tela()
      mskINICIO.Clear()
      mskFIM.Clear()
      txtN_ACESSOS.Text = ""
      cboLIMITE.SelectedIndex = 0
      txtCICLO.Clear()
      txtDIAS_REPETICAO.Clear()

      For i As Integer = 0 To lstSEMANA.Items.Count - 1
        lstSEMANA.SetItemChecked(i, False)
      Next

    End Sub

    Private Sub lstSEMANA_Click(ByVal sender As System.Object, _
                                ByVal e As System.EventArgs) Handles lstSEMANA.Click

    End Sub

  End Class
