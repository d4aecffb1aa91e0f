' Lets the user define a fixed-position layout for an import file, giving where each field
' (identifier, date, time, equipment, direction, function) starts and how long it is. On load it
' shows the first lines of the sample file from the configured path and fills the boxes from the
' stored layout. A select button arms a hint panel tagged with the field name, and the next
' mouse-up in the sample text copies the selection's start and length into that field's boxes. OK
' checks that every position box is numeric, builds the layout, saves it through ArquivoImportacao
' and closes the form.
Imports Galnelia.Academia

Public Class frmRECEBER_ARQUIVO_CONFIG
    ''' <summary>
    ''' Shared prefix for every hint text; it is set in Load, and each select button appends its
    ''' field name to it.
    ''' </summary>
    Dim msg As String

    Private Sub frmRECEBER_ARQUIVO_CONFIG_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The label's lowercased text also ends the identifier hint built in
        ' btnSEL_MATRICULA_Click.
        lblN_IDENTIFICADOR.Text = DLLSessao.RetornaNomeCampo("CONFIG_Nome_Pessoas_NIdentificador", "Nº Provisório")

        Dim strPath As String = DLLSessao.LerConfig("ImpRegArquivo")

        If System.IO.File.Exists(strPath) Then
            ' Any read failure is swallowed, and the box keeps whatever lines were already
            ' appended.
            Try
                Dim oREADER As New System.IO.StreamReader(strPath)
                ' Reads exactly eleven lines (0 To 10). Past end of file ReadLine returns Nothing,
                ' which VB's & treats as empty, so a three-line file still yields eleven lines,
                ' the last eight blank.
                For i As Integer = 0 To 10
                    txtARQUIVO.Text &= oREADER.ReadLine() & vbCrLf
                Next i
                oREADER.Close()
            Catch ex As Exception
            End Try

        End If

        msg = "Selecione no arquivo o local"

        cboFORMATO_DATA.DataSource = {"Dia Mês Ano", "Mês Dia Ano", "Ano Mês Dia"}
        ' This default is overwritten below by the stored DataFormato. The list order (0
        ' day-month-year, 1 month-day-year, 2 year-month-day) is the value that btnOK_Click saves.
        cboFORMATO_DATA.SelectedIndex = 0

        Dim cArq As New ArquivoImportacao(DLLSessao)

        Dim recLayout As New ArquivoImportacao.stuLAYOUT

        recLayout = cArq.RetornaLayout

        txtMAT_INI.Text = recLayout.MatriculaInicio.ToString
        txtMAT_TAM.Text = recLayout.MatriculaTamanho.ToString

        txtDATA_INI.Text = recLayout.DataInicio.ToString
        txtDATA_TAM.Text = recLayout.DataTamanho.ToString

        txtHORA_INI.Text = recLayout.HoraInicio.ToString
        txtHORA_TAM.Text = recLayout.HoraTamanho.ToString

        txtEQUIP_INI.Text = recLayout.EquipamentoInicio.ToString
        txtEQUIP_TAM.Text = recLayout.EquipamentoTamanho.ToString

        txtSENTIDO_INI.Text = recLayout.SentidoInicio.ToString
        txtSENTIDO_TAM.Text = recLayout.SentidoTamanho.ToString

        txtSENTIDO_ENTRADA.Text = recLayout.SentidoEntrada
        txtSENTIDO_SAIDA.Text = recLayout.SentidoSaida

        cboFORMATO_DATA.SelectedIndex = recLayout.DataFormato

        txtFUNCAO_INI.Text = recLayout.FuncaoInicio.ToString()
        txtFUNCAO_TAM.Text = recLayout.FuncaoTamanho.ToString()

        ' A start of 0 marks an optional field as unused. Any other value ticks its check box.
        If recLayout.EquipamentoInicio <> 0 Then
            chkEQUIPAMENTO.Checked = True
        End If

        If recLayout.SentidoInicio <> 0 Then
            chkSENTIDO.Checked = True
        End If

        If recLayout.FuncaoInicio <> 0 Then
            chkFUNCAO.Checked = True
        End If

        ' Setting Checked fires CheckedChanged only when the value changes, so a box that stays
        ' unchecked would never be disabled. Calling all three handlers here puts every optional
        ' section in step with its check box.
        chkEQUIPAMENTO_CheckedChanged(Nothing, Nothing)
        chkSENTIDO_CheckedChanged(Nothing, Nothing)
        chkFUNCAO_CheckedChanged(Nothing, Nothing)
    End Sub

    Private Sub txtARQUIVO_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles txtARQUIVO.MouseUp
        If pnlDICA.Visible Then
            ' SelectionStart is 0-based and counted from the start of the whole text, so +1 gives
            ' a 1-based position. For example, selecting 8 characters from index 4 stores start 5
            ' and length 8.
            Dim inicio As Integer = txtARQUIVO.SelectionStart + 1
            Dim tam As Integer = txtARQUIVO.SelectionLength

            ' The Tag comes from the last select button clicked. An unmatched tag changes no box,
            ' but the panel is still hidden.
            Select Case pnlDICA.Tag.ToString()
                Case "matricula"
                    txtMAT_INI.Text = inicio.ToString
                    txtMAT_TAM.Text = tam.ToString

                Case "data"
                    txtDATA_INI.Text = inicio.ToString
                    txtDATA_TAM.Text = tam.ToString

                Case "hora"
                    txtHORA_INI.Text = inicio.ToString
                    txtHORA_TAM.Text = tam.ToString

                Case "equipamento"
                    txtEQUIP_INI.Text = inicio.ToString
                    txtEQUIP_TAM.Text = tam.ToString

                Case "sentido"
                    txtSENTIDO_INI.Text = inicio.ToString
                    txtSENTIDO_TAM.Text = tam.ToString

                Case "funcao"
                    txtFUNCAO_INI.Text = inicio.ToString
                    txtFUNCAO_TAM.Text = tam.ToString

            End Select
            pnlDICA.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Unchecking disables the boxes and writes "0" into them. The saved layout then has start 0,
    ''' which Load reads back as unchecked.
    ''' </summary>
    Private Sub chkEQUIPAMENTO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEQUIPAMENTO.CheckedChanged
        If chkEQUIPAMENTO.Checked Then
            txtEQUIP_INI.Enabled = True
            txtEQUIP_TAM.Enabled = True
            btnSEL_EQUIP.Enabled = True
        Else
            txtEQUIP_INI.Enabled = False
            txtEQUIP_INI.Text = "0"

            txtEQUIP_TAM.Enabled = False
            txtEQUIP_TAM.Text = "0"
            btnSEL_EQUIP.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Besides zeroing position and length, unchecking also blanks the entry and exit marker texts,
    ''' which btnOK_Click saves as they stand.
    ''' </summary>
    Private Sub chkSENTIDO_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSENTIDO.CheckedChanged
        If chkSENTIDO.Checked Then
            txtSENTIDO_INI.Enabled = True
            txtSENTIDO_ENTRADA.Enabled = True
            txtSENTIDO_SAIDA.Enabled = True
            txtSENTIDO_TAM.Enabled = True
            btnSEL_SENTIDO.Enabled = True
        Else
            txtSENTIDO_INI.Enabled = False
            txtSENTIDO_INI.Text = "0"

            txtSENTIDO_ENTRADA.Enabled = False
            txtSENTIDO_ENTRADA.Text = ""

            txtSENTIDO_SAIDA.Enabled = False
            txtSENTIDO_SAIDA.Text = ""

            txtSENTIDO_TAM.Enabled = False
            txtSENTIDO_TAM.Text = "0"
            btnSEL_SENTIDO.Enabled = False
        End If
    End Sub

    Private Sub chkFUNCAO_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkFUNCAO.CheckedChanged
        If chkFUNCAO.Checked Then
            txtFUNCAO_INI.Enabled = True
            txtFUNCAO_TAM.Enabled = True
            btnSEL_FUNCAO.Enabled = True
        Else
            txtFUNCAO_INI.Enabled = False
            txtFUNCAO_INI.Text = "0"

            txtFUNCAO_TAM.Enabled = False
            txtFUNCAO_TAM.Text = "0"
            btnSEL_FUNCAO.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each select button follows the same three steps: set the hint text, show the panel, and tag
    ''' it with the field that txtARQUIVO_MouseUp will fill.
    ''' </summary>
    Private Sub btnSEL_MATRICULA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_MATRICULA.Click
        lblDICA.Text = msg & " do " & lblN_IDENTIFICADOR.Text.ToLower
        pnlDICA.Visible = True
        pnlDICA.Tag = "matricula"
    End Sub

    Private Sub btnSEL_DATA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_DATA.Click
        lblDICA.Text = msg & " da data"
        pnlDICA.Visible = True
        pnlDICA.Tag = "data"
    End Sub

    Private Sub btnSEL_HORA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_HORA.Click
        lblDICA.Text = msg & " da hora"
        pnlDICA.Visible = True
        pnlDICA.Tag = "hora"
    End Sub

    Private Sub btnSEL_EQUIP_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_EQUIP.Click
        lblDICA.Text = msg & " do equipamento"
        pnlDICA.Visible = True
        pnlDICA.Tag = "equipamento"
    End Sub

    Private Sub btnSEL_SENTIDO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSEL_SENTIDO.Click
        lblDICA.Text = msg & " do sentido"
        pnlDICA.Visible = True
        pnlDICA.Tag = "sentido"
    End Sub

    Private Sub btnSEL_FUNCAO_Click(sender As System.Object, e As System.EventArgs) Handles btnSEL_FUNCAO.Click
        lblDICA.Text = msg & " da função"
        pnlDICA.Visible = True
        pnlDICA.Tag = "funcao"
    End Sub

    ''' <summary>
    ''' Checks the twelve position and length boxes in a fixed order and stops at the first one that
    ''' fails, leaving focus there. The entry and exit marker texts are not checked.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click

        If Not ConsisteCampo(txtMAT_INI) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtMAT_TAM) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtDATA_INI) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtDATA_TAM) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtHORA_INI) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtHORA_TAM) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtEQUIP_INI) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtEQUIP_TAM) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtSENTIDO_INI) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtSENTIDO_TAM) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtFUNCAO_INI) Then
            Exit Sub
        End If

        If Not ConsisteCampo(txtFUNCAO_TAM) Then
            Exit Sub
        End If

        ' The button is disabled and the cursor shows waiting until the save finishes and the form
        ' closes.
        btnOK.Enabled = False
        Me.Cursor = Cursors.WaitCursor

        Dim cArq As New ArquivoImportacao(DLLSessao)
        Dim layout As New ArquivoImportacao.stuLAYOUT

        ' Integer.TryParse stores 0 when it fails. So a value that IsNumeric accepted but that is
        ' not an integer, such as 2.5, is saved as 0.
        Integer.TryParse(txtMAT_INI.Text, layout.MatriculaInicio)
        Integer.TryParse(txtMAT_TAM.Text, layout.MatriculaTamanho)

        Integer.TryParse(txtDATA_INI.Text, layout.DataInicio)
        Integer.TryParse(txtDATA_TAM.Text, layout.DataTamanho)

        Integer.TryParse(txtHORA_INI.Text, layout.HoraInicio)
        Integer.TryParse(txtHORA_TAM.Text, layout.HoraTamanho)

        Integer.TryParse(txtEQUIP_INI.Text, layout.EquipamentoInicio)
        Integer.TryParse(txtEQUIP_TAM.Text, layout.EquipamentoTamanho)

        Integer.TryParse(txtSENTIDO_INI.Text, layout.SentidoInicio)
        Integer.TryParse(txtSENTIDO_TAM.Text, layout.SentidoTamanho)

        Integer.TryParse(txtFUNCAO_INI.Text, layout.FuncaoInicio)
        Integer.TryParse(txtFUNCAO_TAM.Text, layout.FuncaoTamanho)

        ' The combo index is stored directly, so its meaning depends on the item order set in
        ' Load.
        layout.DataFormato = cboFORMATO_DATA.SelectedIndex

        layout.SentidoEntrada = txtSENTIDO_ENTRADA.Text
        layout.SentidoSaida = txtSENTIDO_SAIDA.Text

        cArq.SalvarConfigLayout(layout)

        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub

    ''' <summary>
    ''' IsNumeric returns False for empty text, so a blank box fails too. Any failure shows a
    ''' message and moves focus to the failing control for correction.
    ''' </summary>
    Private Function ConsisteCampo(ByVal ctrl As Control) As Boolean
        If Not IsNumeric(ctrl.Text) Then
            MsgBox("Preencha o campo corretamente", MsgBoxStyle.Information)
            ctrl.Focus()
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Closes without saving, so edits made on the form are discarded.
    ''' </summary>
    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub
End Class
