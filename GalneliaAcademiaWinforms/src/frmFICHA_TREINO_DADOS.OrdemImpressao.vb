' Lets the user reorder, edit and print the exercises of a training sheet held in three grids and
' DataTables, indexed 0, 1 and 2 (pre, main, post). Up and down buttons call TrocarOrdem with that
' index and a direction, and it swaps the "ordem" values of two DataTable rows looked up by key.
' Double-clicking a grid row copies that exercise into the edit panel and sets pnlExercicio.Tag to
' the same index, with OrdemGrid holding its position. Printing takes two steps: btnIMPRIMIR opens
' the options panel only if EnviaDados succeeds, and btnIMPRIMIR_OK then picks a printer and calls
' Relatorios.
Imports System.Windows.Forms
Imports Galnelia.Academia

Partial Public Class frmFICHA_TREINO_DADOS
    Inherits System.Windows.Forms.Form

    Private Sub btnSUBIRORDEMPRE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSUBIRORDEMPRE.Click
        ' The button stays disabled until the swap returns, and is then enabled again.
        Me.btnSUBIRORDEMPRE.Enabled = False
        TrocarOrdem(0, True)
        Me.btnSUBIRORDEMPRE.Enabled = True
    End Sub

    ''' <summary>
    ''' tipo picks the grid and table (0 pre, 1 main, anything else post); praCima True moves the
    ''' selected exercise up one position.
    ''' </summary>
    Private Sub TrocarOrdem(ByVal tipo As Integer, ByVal praCima As Boolean)
        Dim dgvGrid As DataGridView
        Dim dtTabela As DataTable

        Select Case tipo
            Case 0
                dgvGrid = Me.dgvGRADEPRE
                dtTabela = DtTreinoPre
            Case 1
                dgvGrid = Me.dgvGRADETREINO
                dtTabela = DtTreino
            Case Else
                dgvGrid = Me.dgvGRADEPOS
                dtTabela = DtTreinoPos
        End Select

        ' With no selected row there is nothing to move.
        If dgvGrid.SelectedRows.Count = 0 Then : Exit Sub : End If

        Dim OrdemAntiga As Integer = dgvGrid.SelectedRows(0).Cells("ordem").Value
        ' Up lowers the order number by one and down raises it; for example, moving order 3 up
        ' gives 2.
        Dim OrdemNova As Integer = OrdemAntiga + If(praCima, -1, 1)
        ' Orders run from 1 to the row count, so moving the first row up or the last row down does
        ' nothing.
        If OrdemNova < 1 Or OrdemNova > dtTabela.Rows.Count Then : Exit Sub : End If

        ' Rows.Find searches by the table's primary key, which holds the "ordem" values, so these
        ' are the row positions of the two exercises being swapped.
        Dim LinhaAntiga As Integer = dtTabela.Rows.IndexOf(dtTabela.Rows.Find(OrdemAntiga))
        Dim LinhaNova As Integer = dtTabela.Rows.IndexOf(dtTabela.Rows.Find(OrdemNova))

        ' Because "ordem" is the key, giving the old row the new value straight away would briefly
        ' duplicate a key. Parking the other row at 0 first avoids this; for example, moving 3 up
        ' sets row 2 to 0, row 3 to 2, then the parked row to 3.
        dtTabela.Rows(LinhaNova)("ordem") = 0
        dtTabela.Rows(LinhaAntiga)("ordem") = OrdemNova
        dtTabela.Rows(LinhaNova)("ordem") = OrdemAntiga

        ' Clears every selection so only the moved exercise stays highlighted.
        For Each linha As DataGridViewRow In dgvGrid.Rows
            linha.Selected = False
        Next
        ' Selects by grid position OrdemNova - 1, which is the moved row as long as the grid shows
        ' rows in "ordem" order.
        dgvGrid.Rows(OrdemNova - 1).Selected = True
    End Sub

    Private Sub btnDESCERORDEMPRE_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDESCERORDEMPRE.Click
        Me.btnDESCERORDEMPRE.Enabled = False
        TrocarOrdem(0, False)
        Me.btnDESCERORDEMPRE.Enabled = True
    End Sub

    Private Sub btnSUBIRORDEMTREINO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSUBIRORDEMTREINO.Click
        Me.btnSUBIRORDEMTREINO.Enabled = False
        TrocarOrdem(1, True)
        Me.btnSUBIRORDEMTREINO.Enabled = True
    End Sub

    Private Sub btnDESCERORDEMTREINO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDESCERORDEMTREINO.Click
        Me.btnDESCERORDEMTREINO.Enabled = False
        TrocarOrdem(1, False)
        Me.btnDESCERORDEMTREINO.Enabled = True
    End Sub

    Private Sub btnDESCERORDEMPOS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDESCERORDEMPOS.Click
        Me.btnDESCERORDEMPOS.Enabled = False
        TrocarOrdem(2, False)
        Me.btnDESCERORDEMPOS.Enabled = True
    End Sub

    Private Sub btnDATA_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDATA.Click
        ' The calendar's coordinates are relative to the form, so the panel offset is added to the
        ' mask box position to place it just to the right of the date field.
        mc.Left = Me.mskDATA.Left + Me.mskDATA.Width + pnlDADOS.Left
        mc.Top = Me.mskDATA.Top + Me.pnlDADOS.Top
        ' Tag records which field opened the calendar, so one calendar serves both date fields.
        mc.Tag = "data"
        ' The calendar is preset only when the field holds a valid date; otherwise it keeps the
        ' date it already had.
        If IsDate(mskDATA.Text) Then : mc.SetDate(CDate(mskDATA.Text)) : End If
        mc.Visible = True
        mc.BringToFront()
    End Sub

    Private Sub btnREAVALIACAO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnREAVALIACAO.Click
        ' Placed relative to the reassessment field but shifted 200 pixels to the left of the
        ' position built from the date field's width.
        mc.Left = Me.mskREAVALIACAO.Left + Me.mskDATA.Width + pnlDADOS.Left - 200
        mc.Top = Me.mskREAVALIACAO.Top + Me.pnlDADOS.Top
        mc.Tag = "reavaliacao"
        If IsDate(mskREAVALIACAO.Text) Then : mc.SetDate(CDate(mskREAVALIACAO.Text)) : End If
        mc.Visible = True
        mc.BringToFront()
    End Sub

    Private Sub btnIMPRIMIR_OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR_OK.Click
        Dim rel As New Relatorios(DLLSessao)

        Dim nomeImpressora As String = ""
        Dim numeroCopias As Integer = 1
        ' Index 1 asks for a printer and copy count through a PrintDialog and is saved as
        ' "Matricial"; any other index keeps an empty printer name and one copy and is saved as
        ' "Convencional".
        If Me.cboFICHA_TIPOIMPRESSAO.SelectedIndex = 1 Then
            Using printdialog As New PrintDialog
                printdialog.AllowPrintToFile = False
                printdialog.AllowCurrentPage = False
                printdialog.AllowSelection = False
                printdialog.AllowSomePages = False

                If printdialog.ShowDialog() = DialogResult.OK Then
                    nomeImpressora = printdialog.PrinterSettings.PrinterName
                    numeroCopias = printdialog.PrinterSettings.Copies
                Else
                    ' Cancelling the dialog leaves before the choice is saved or anything is
                    ' printed, and the print panel stays open.
                    Exit Sub
                End If
            End Using
            DLLSessao.SalvarConfig("ULT_TIPO_IMPRESSAO_FICHA_TREINO", "Matricial")
        Else
            DLLSessao.SalvarConfig("ULT_TIPO_IMPRESSAO_FICHA_TREINO", "Convencional")
        End If

        ' An unregistered system only gets a notice, and printing still goes ahead.
        If DLLSessao.EhSistemaRegistrado = False Then
            MsgBox(DLLSessao.TraduzPalavra("Esse sistema ainda não está registrado!") + vbCrLf +
                   DLLSessao.TraduzPalavra("Registre o programa para continuar o uso."), MsgBoxStyle.Information)
        End If

        rel.ImprimirFichaTreino(cboFICHA_TIPOIMPRESSAO.SelectedIndex, False, ficha_treino_id, nomeImpressora, numeroCopias, 0)
        ' The options panel is hidden only after the print call returns.
        Me.pnlIMPRIMIR.Visible = False
    End Sub

    Private Sub btnIMPRIMIR_CANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR_CANCELAR.Click
        Me.pnlIMPRIMIR.Visible = False
    End Sub

    Private Sub btnIMPRIMIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnIMPRIMIR.Click
        ' The options panel appears only when EnviaDados returns True.
        If EnviaDados() Then
            Me.pnlIMPRIMIR.BringToFront()
            CentralizaObjeto(pnlIMPRIMIR, Me)
            Me.pnlIMPRIMIR.Visible = True
            Me.cboFICHA_TIPOIMPRESSAO.Focus()
        End If
    End Sub

    Private Sub dgvGRADEPRE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADEPRE.CellDoubleClick
        ' While chkVENCIDO is checked, double-clicking never loads an exercise for editing.
        If Me.chkVENCIDO.Checked Then : Exit Sub : End If
        If Me.dgvGRADEPRE.SelectedRows.Count = 0 Then
            Beep() : Exit Sub
        End If

        ' Each field is read from the DataTable row found by the grid row's "ordem" key, not from
        ' the grid cells.
        Me.cboExercicio.SelectedValue = CInt(Me.DtTreinoPre.Rows.Find(Me.dgvGRADEPRE.CurrentRow.Cells("ordem").Value).Item("exercicio_id"))
        Me.txtSERIE.Text = Me.DtTreinoPre.Rows.Find(Me.dgvGRADEPRE.CurrentRow.Cells("ordem").Value).Item("serie").ToString
        Me.txtCARGA.Text = Me.DtTreinoPre.Rows.Find(Me.dgvGRADEPRE.CurrentRow.Cells("ordem").Value).Item("carga").ToString
        Me.txtREPETICOES.Text = Me.DtTreinoPre.Rows.Find(Me.dgvGRADEPRE.CurrentRow.Cells("ordem").Value).Item("repeticoes").ToString

        Me.pnlExercicio.Visible = True
        ' Tag 0 tells the edit panel which grid and table it is editing, using the same numbering
        ' as TrocarOrdem.
        pnlExercicio.Tag = 0
        OrdemGrid = Me.DtTreinoPre.Rows.Find(Me.dgvGRADEPRE.CurrentRow.Cells("ordem").Value).Item("ordem").ToString
    End Sub

    Private Sub dgvGRADETREINO_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGRADETREINO.CellDoubleClick
        If Me.chkVENCIDO.Checked Then : Exit Sub : End If
        If Me.dgvGRADETREINO.SelectedRows.Count = 0 Then
            Beep() : Exit Sub
        End If

        Me.cboExercicio.SelectedValue = CInt(Me.DtTreino.Rows.Find(Me.dgvGRADETREINO.CurrentRow.Cells("ordem").Value).Item("exercicio_id"))
        Me.txtSERIE.Text = Me.DtTreino.Rows.Find(Me.dgvGRADETREINO.CurrentRow.Cells("ordem").Value).Item("serie").ToString
        Me.txtCARGA.Text = Me.DtTreino.Rows.Find(Me.dgvGRADETREINO.CurrentRow.Cells("ordem").Value).Item("carga").ToString
        Me.txtREPETICOES.Text = Me.DtTreino.Rows.Find(Me.dgvGRADETREINO.CurrentRow.Cells("ordem").Value).Item("repeticoes").ToString

        Me.pnlExercicio.Visible = True
        ' Tag 1 marks the main training grid as the source of the exercise.
        pnlExercicio.Tag = 1
        OrdemGrid = Me.DtTreino.Rows.Find(Me.dgvGRADETREINO.CurrentRow.Cells("ordem").Value).Item("ordem").ToString
    End Sub

    Private Sub dgvGRADEPOS_CellDoubleClick(ByVal sender As Object, ByVal e As DataGridViewCellEventArgs) Handles dgvGRADEPOS.CellDoubleClick
        If Me.chkVENCIDO.Checked Then : Exit Sub : End If
        If Me.dgvGRADEPOS.SelectedRows.Count = 0 Then
            Beep() : Exit Sub
        End If

        Me.cboExercicio.SelectedValue = CInt(Me.DtTreinoPos.Rows.Find(Me.dgvGRADEPOS.CurrentRow.Cells("ordem").Value).Item("exercicio_id"))
        Me.txtSERIE.Text = Me.DtTreinoPos.Rows.Find(Me.dgvGRADEPOS.CurrentRow.Cells("ordem").Value).Item("serie").ToString
        Me.txtCARGA.Text = Me.DtTreinoPos.Rows.Find(Me.dgvGRADEPOS.CurrentRow.Cells("ordem").Value).Item("carga").ToString
        Me.txtREPETICOES.Text = Me.DtTreinoPos.Rows.Find(Me.dgvGRADEPOS.CurrentRow.Cells("ordem").Value).Item("repeticoes").ToString

        Me.pnlExercicio.Visible = True
        ' Tag 2 marks the post-training grid as the source of the exercise.
        pnlExercicio.Tag = 2
        ' OrdemGrid keeps, as text, the order of the exercise being edited.
        OrdemGrid = Me.DtTreinoPos.Rows.Find(Me.dgvGRADEPOS.CurrentRow.Cells("ordem").Value).Item("ordem").ToString
    End Sub

    Private Sub dgvGRADEPRE_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvGRADEPRE.ColumnAdded
        ' Header sorting is turned off, so grid positions keep following the table order that
        ' TrocarOrdem relies on when it reselects a row.
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub dgvGRADETREINO_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvGRADETREINO.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub

    Private Sub dgvGRADEPOS_ColumnAdded(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewColumnEventArgs) Handles dgvGRADEPOS.ColumnAdded
        e.Column.SortMode = DataGridViewColumnSortMode.NotSortable
    End Sub
End Class
