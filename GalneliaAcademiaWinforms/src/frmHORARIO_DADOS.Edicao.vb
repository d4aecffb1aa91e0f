' Edits the rules of a schedule form. Double-clicking a grid row, or pressing Alterar, finds the
' matching dtITENS row by its "index" value. It then copies that row's stuHORARIOITENS structure
' and equipment id array into the pnlHORARIOS controls and shows the panel. cboTIPO switches
' between weekday rules and cycle/scale rules, shows or hides the matching controls, and rebuilds
' the "dias" text of every grid row. The equipment and minimum-time panels open over the form and
' are re-centred on resize. AvisoInconsistencia reuses the grid positioning and the edit path to
' take the user to a given rule and control.
Imports System
Imports System.Windows.Forms
Imports Galnelia.Academia
Imports Galnelia.Comum.modPUBLICO
Imports Galnelia.AcademiaWinforms.modPRINCIPAL

Partial Public Class frmHORARIO_DADOS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' btnALTERAR and AvisoInconsistencia call this directly with Nothing arguments. It reads only
    ''' dgvGRADE.CurrentRow, never sender or e.
    ''' </summary>
    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick

        ' With no current row there is nothing to edit, so it beeps and the panel stays hidden.
        If dgvGRADE.CurrentRow Is Nothing Then
            Beep()
            Exit Sub
        End If

        limpa_tela()

        ' Grid column 0 holds the rule's "index" value, and the lookup result is used as a row
        ' position in dtITENS. Storing that position in the panel's Tag ties the open panel to
        ' that row.
        Dim x As Integer = Procura_Item_Datatable(dtITENS, "index", dgvGRADE.CurrentRow.Cells(0).Value)
        pnlHORARIOS.Tag = x

        ' The "estrutura" column holds the whole rule as one structure value, which is unboxed
        ' here.
        Dim regra = CType(dtITENS.Rows(x)("estrutura"), HorariosItens.stuHORARIOITENS)

        mskINICIO.Text = regra.Inicio
        mskFIM.Text = regra.Fim

        txtN_ACESSOS.Text = regra.LimiteAcessos.ToString
        ' TipoLimite is used directly as the combo index, so the item order of cboLIMITE must
        ' match those values. Index 3 relabels the count field as days.
        cboLIMITE.SelectedIndex = regra.TipoLimite

        ' Items 0 to 7 of lstSEMANA are assumed to be Monday through Sunday, then holiday. The
        ' list order must keep this sequence.
        lstSEMANA.SetItemChecked(0, regra.Segunda)
        lstSEMANA.SetItemChecked(1, regra.Terca)
        lstSEMANA.SetItemChecked(2, regra.Quarta)
        lstSEMANA.SetItemChecked(3, regra.Quinta)
        lstSEMANA.SetItemChecked(4, regra.Sexta)
        lstSEMANA.SetItemChecked(5, regra.Sabado)
        lstSEMANA.SetItemChecked(6, regra.Domingo)
        lstSEMANA.SetItemChecked(7, regra.Feriado)

        txtDIAS_REPETICAO.Text = regra.DiasEscala.ToString
        txtCICLO.Text = regra.Ciclo.ToString
        cboLIBERAR.SelectedIndex = regra.Liberar

        ' A TMinimoTempo of zero means minimum time is off. The mask is filled only when the value
        ' is nonzero, and the checkbox below uses the same test.
        If regra.TMinimoTempo <> 0 Then
            mskT_MINIMO.Text = HoraMinutos(CInt(regra.TMinimoTempo))
        End If

        ' This is set before chkT_MINIMO_FORA_FAIXA. Unchecking runs
        ' chkATIVAR_T_MINIMO_CheckedChanged, which clears that box, and the next line then
        ' restores the loaded value.
        chkATIVAR_T_MINIMO.Checked = regra.TMinimoTempo <> 0
        chkT_MINIMO_FORA_FAIXA.Checked = regra.TMinimoForaFaixa
        cboT_MINIMO_SENTIDO.SelectedIndex = regra.TMinimoSentido

        Dim itens_equipamentos As String() = Nothing

        ' DBNull means the rule has no equipment list, so the array stays Nothing.
        If dtITENS.Rows(x)("itens_equipamentos") IsNot DBNull.Value Then
            itens_equipamentos = dtITENS.Rows(x)("itens_equipamentos")
        End If

        ' All marks are cleared first so that ticks from the previously edited rule do not carry
        ' over.
        MarcarEquipamentos(False)

        If itens_equipamentos IsNot Nothing Then

            ' Checking the box enables the list through its CheckedChanged handler. Setting it
            ' False in the other branch clears the marks and disables the list.
            chkITENS_INFORMAR_EQUIPAMENTOS.Checked = True

            ' Each stored id is matched by text against the "id" column of the bound DataRowView.
            ' The inner loop stops at the first match, and ids missing from the list are ignored.
            For Each id As String In itens_equipamentos
                For i As Integer = 0 To lstITENS_EQUIPAMENTOS.Items.Count - 1
                    Dim v As System.Data.DataRowView = lstITENS_EQUIPAMENTOS.Items(i)
                    If v.Item("id").ToString = id Then
                        lstITENS_EQUIPAMENTOS.SetItemChecked(i, True)
                        Exit For
                    End If
                Next
            Next

        Else

            chkITENS_INFORMAR_EQUIPAMENTOS.Checked = False

        End If

        pnlHORARIOS.Visible = True

        ' txtCICLO is visible only in cycle mode (cboTIPO index 1), so focus goes there; otherwise
        ' it goes to the start time.
        If txtCICLO.Visible Then
            txtCICLO.Focus()
        Else
            mskINICIO.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Clears the selection highlight so only the check marks remain visible.
    ''' </summary>
    Private Sub lstSEMANA_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstSEMANA.LostFocus
        lstSEMANA.SelectedIndex = -1
    End Sub

    Private Sub btnALTERAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnALTERAR.Click
        dgvGRADE_CellDoubleClick(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Scans every row, comparing column 0 with id. A matching row becomes current on its first
    ''' visible column and is selected, and all other rows are deselected. If several rows match,
    ''' the last one stays current; if none match, the current cell is left unchanged.
    ''' </summary>
    Private Sub PosicionaGrid(ByRef xGrid As DataGridView, ByVal id As Integer)
        Dim i As Integer
        For i = 0 To xGrid.Rows.Count - 1
            If CInt(xGrid.Item(0, i).Value) = id Then
                xGrid.CurrentCell = xGrid.Rows.Item(i).Cells(xGrid.Columns.GetFirstColumn(DataGridViewElementStates.Visible).Index)
                xGrid.Rows.Item(i).Selected = True
            Else
                xGrid.Rows.Item(i).Selected = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Uses the same "index" lookup as the edit path and removes the matching dtITENS row.
    ''' </summary>
    Private Sub btnEXCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEXCLUIR.Click

        If dgvGRADE.CurrentRow Is Nothing Then Exit Sub

        Dim x As Integer = Procura_Item_Datatable(dtITENS, "index", dgvGRADE.CurrentRow.Cells(0).Value)
        dtITENS.Rows.RemoveAt(x)

    End Sub

    Private Sub btnMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMARCAR.Click

        Dim i As Integer

        ' Selects each item before checking it, then clears the selection at the end. btnDESMARCAR
        ' does the same with False.
        For i = 0 To lstSEMANA.Items.Count - 1
            lstSEMANA.SelectedIndex = i
            lstSEMANA.SetItemChecked(lstSEMANA.SelectedIndex, True)
        Next

        lstSEMANA.SelectedIndex = -1

    End Sub

    Private Sub btnDESMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDESMARCAR.Click

        Dim i As Integer

        For i = 0 To lstSEMANA.Items.Count - 1
            lstSEMANA.SelectedIndex = i
            lstSEMANA.SetItemChecked(lstSEMANA.SelectedIndex, False)
        Next

        lstSEMANA.SelectedIndex = -1

    End Sub

    ''' <summary>
    ''' Index 1 is cycle mode: it enables the date, shows repeat days and cycle, hides the weekday
    ''' list, shows the "ciclo" column and narrows column 3 to 230. Any other index is weekday mode,
    ''' with column 3 at 280 and "ciclo" hidden.
    ''' </summary>
    Private Sub cboTIPO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboTIPO.SelectedIndexChanged

        lstSEMANA.Visible = False
        btnMARCAR.Visible = False
        btnDESMARCAR.Visible = False

        mskDATA.Enabled = False
        btnVALIDADE_INICIO.Enabled = False

        lblDIAS_REPETICAO.Visible = False
        txtDIAS_REPETICAO.Visible = False

        lblCICLO.Visible = False
        txtCICLO.Visible = False

        If cboTIPO.SelectedIndex = 1 Then

            mskDATA.Enabled = True
            btnVALIDADE_INICIO.Enabled = True

            lblDIAS_REPETICAO.Visible = True
            txtDIAS_REPETICAO.Visible = True

            lblCICLO.Visible = True
            txtCICLO.Visible = True

            dgvGRADE.Columns("ciclo").Visible = True
            dgvGRADE.Columns(3).Width = 230

        Else

            lstSEMANA.Visible = True
            btnMARCAR.Visible = True
            btnDESMARCAR.Visible = True

            dgvGRADE.Columns(3).Width = 280

            dgvGRADE.Columns("ciclo").Visible = False

        End If

        ' Rebuilds the "dias" text of every grid row from its structure. In weekday mode, Segunda
        ' and Quarta set gives "Seg,Qua", using the translated words. In the other mode,
        ' DiasEscala 5 gives "5dia(s)", and 0 gives an empty string.
        Dim sb As New System.Text.StringBuilder

        For Each row As DataGridViewRow In dgvGRADE.Rows

            Dim regra = DirectCast(row.Cells("estrutura").Value, HorariosItens.stuHORARIOITENS)

            sb.Length = 0

            If cboTIPO.SelectedIndex = 0 Then

                If regra.Segunda Then sb.Append(DLLSessao.TraduzPalavra("Seg", False, False) & ",")
                If regra.Terca Then sb.Append(DLLSessao.TraduzPalavra("Ter", False, False) & ",")
                If regra.Quarta Then sb.Append(DLLSessao.TraduzPalavra("Qua", False, False) & ",")

                If regra.Quinta Then sb.Append(DLLSessao.TraduzPalavra("Qui", False, False) & ",")
                If regra.Sexta Then sb.Append(DLLSessao.TraduzPalavra("Sex", False, False) & ",")

                If regra.Sabado Then sb.Append(DLLSessao.TraduzPalavra("Sab", False, False) & ",")
                If regra.Domingo Then sb.Append(DLLSessao.TraduzPalavra("Dom", False, False) & ",")
                If regra.Feriado Then sb.Append(DLLSessao.TraduzPalavra("Fer", False, False) & ",")

                ' Removes the trailing comma. The guard covers a rule with no days set, where the
                ' text is empty.
                If sb.Length <> 0 Then
                    sb.Remove(sb.Length - 1, 1)
                End If

            Else

                If regra.DiasEscala <> 0 Then
                    sb.Append(regra.DiasEscala.ToString)
                    sb.Append(DLLSessao.TraduzPalavra("dia", False, False) + "(s)")
                End If

            End If

            row.Cells("dias").Value = sb.ToString

        Next

    End Sub

    Private Sub btnVALIDADE_INICIO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVALIDADE_INICIO.Click

        ' The button's coordinates are relative to Panel1, so Panel1's offset is added to place
        ' the calendar over it.
        mc.Location = New Point(btnVALIDADE_INICIO.Left + Panel1.Left, btnVALIDADE_INICIO.Top + Panel1.Top)

        ' IsDate stops Date.Parse from throwing on an incomplete mask. In that case the calendar
        ' keeps its previous date.
        If IsDate(mskDATA.Text) Then
            mc.SetDate(Date.Parse(mskDATA.Text))
        End If

        mc.BringToFront()
        mc.Visible = True

    End Sub

    Private Sub mc_DateSelected(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles mc.DateSelected
        ' The date is written back in dd/MM/yyyy form and the calendar is hidden.
        mskDATA.Text = mc.SelectionStart.ToString("dd/MM/yyyy")
        mc.Visible = False
    End Sub

    Private Sub btnITENS_EQUIPAMENTOS_FECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnITENS_EQUIPAMENTOS_FECHAR.Click
        pnlITENS_EQUIPAMENTOS.Visible = False
    End Sub

    Private Sub lnkITENS_EQUIPAMENTOS_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkITENS_EQUIPAMENTOS.LinkClicked
        pnlITENS_EQUIPAMENTOS.Visible = True
        pnlITENS_EQUIPAMENTOS.BringToFront()
    End Sub

    Private Sub MarcarEquipamentos(ByVal marcar As Boolean)
        For i = 0 To lstITENS_EQUIPAMENTOS.Items.Count - 1
            lstITENS_EQUIPAMENTOS.SetItemChecked(i, marcar)
        Next
    End Sub

    Private Sub btnITENS_EQUIPAMENTOS_MARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnITENS_EQUIPAMENTOS_MARCAR.Click
        ' Marking is ignored while the list is disabled, which means the equipment box is
        ' unchecked. Unmarking has no such guard.
        If Not lstITENS_EQUIPAMENTOS.Enabled Then Exit Sub
        MarcarEquipamentos(True)
    End Sub

    Private Sub btnITENS_EQUIPAMENTOS_DESMARCAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnITENS_EQUIPAMENTOS_DESMARCAR.Click
        MarcarEquipamentos(False)
    End Sub

    Private Sub chkITENS_INFORMAR_EQUIPAMENTOS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkITENS_INFORMAR_EQUIPAMENTOS.CheckedChanged
        If chkITENS_INFORMAR_EQUIPAMENTOS.Checked Then
            lstITENS_EQUIPAMENTOS.Enabled = True
        Else
            MarcarEquipamentos(False)
            lstITENS_EQUIPAMENTOS.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' The cycle defaults to 1 when the text is not a positive Short, so "0" or "abc" gives 1. The
    ''' first dtITENS row with that cycle supplies the repeat days. For example, text "2" with a
    ''' cycle-2 row whose DiasEscala is 7 fills in "7". With no match, the field is left as it was.
    ''' </summary>
    Private Sub txtCICLO_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCICLO.LostFocus

        Dim ciclo As Short = 1

        Dim valor As Short

        If Short.TryParse(txtCICLO.Text, valor) AndAlso valor > 0 Then
            ciclo = valor
        End If

        For Each dr As DataRow In dtITENS.Rows

            If CShort(dr.Item("ciclo")) = ciclo Then
                txtDIAS_REPETICAO.Text = DirectCast(dr("estrutura"), HorariosItens.stuHORARIOITENS).DiasEscala.ToString
                Exit For
            End If

        Next

    End Sub

    ''' <summary>
    ''' Keeps the three overlay panels centred on the form after every resize.
    ''' </summary>
    Private Sub frmHORARIO_DADOS_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize
        modPRINCIPAL.CentralizaObjeto(pnlHORARIOS, Me)
        modPRINCIPAL.CentralizaObjeto(Me.pnlITENS_EQUIPAMENTOS, Me)
        modPRINCIPAL.CentralizaObjeto(Me.pnlTEMPO_MINIMO, Me)
    End Sub

    ''' <summary>
    ''' TryParse leaves qtde at 0 on failure, so empty or non-numeric text disables the equipment
    ''' link, just as 0 does.
    ''' </summary>
    Private Sub txtN_ACESSOS_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtN_ACESSOS.TextChanged
        Dim qtde As Integer
        Integer.TryParse(txtN_ACESSOS.Text, qtde)
        lnkITENS_EQUIPAMENTOS.Enabled = (qtde <> 0)
    End Sub

    Private Sub chkATIVAR_T_MINIMO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkATIVAR_T_MINIMO.CheckedChanged
        mskT_MINIMO.Enabled = chkATIVAR_T_MINIMO.Checked
        chkT_MINIMO_FORA_FAIXA.Enabled = chkATIVAR_T_MINIMO.Checked
        mskT_MINIMO.Enabled = chkATIVAR_T_MINIMO.Checked
        cboT_MINIMO_SENTIDO.Enabled = chkATIVAR_T_MINIMO.Checked

        ' Unchecking clears the time and the outside-range box. cboT_MINIMO_SENTIDO keeps its
        ' index.
        If Not chkATIVAR_T_MINIMO.Checked Then
            mskT_MINIMO.Text = ""
            chkT_MINIMO_FORA_FAIXA.Checked = False
        End If

    End Sub

    Private Sub cmdFECHAR_T_MINIMO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFECHAR_T_MINIMO.Click
        pnlTEMPO_MINIMO.Visible = False
    End Sub

    Private Sub lnkTempo_Minimo_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkTempo_Minimo.LinkClicked
        pnlTEMPO_MINIMO.Visible = True
        pnlTEMPO_MINIMO.BringToFront()
    End Sub

    ''' <summary>
    ''' Linha is compared with grid column 0, the rule's "index" value. The matching rule is opened
    ''' through the edit path, c gets focus, and btnCONCLUIR is re-enabled. Any exception from these
    ''' steps is caught and ignored.
    ''' </summary>
    Private Sub AvisoInconsistencia(ByVal Linha As Integer, ByVal c As Control)
        Try
            PosicionaGrid(dgvGRADE, Linha)
            btnALTERAR_Click(Nothing, Nothing)
            c.Focus()
            btnCONCLUIR.Enabled = True
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cboLIMITE_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboLIMITE.SelectedIndexChanged

        ' Index 3 makes the count field hold a number of days instead of accesses.
        If cboLIMITE.SelectedIndex = 3 Then
            lblNAcessos.Text = "Nº de Dias"
        Else
            lblNAcessos.Text = "Nº de Acessos"
        End If

    End Sub

End Class
