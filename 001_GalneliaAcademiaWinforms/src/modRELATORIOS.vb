Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.ControlsNet

''' <summary>
''' Rotinas comuns das telas de relatório: os combos de filtro (empresas, classificações, pessoas,
''' turmas, equipamentos, filtros 1 a 5), o calendário das datas e a consistência de período e horário.
''' Um item "Todos"/"Todas" de id 0 abre cada combo: id 0 é o "sem filtro" das funções de Relatorios.
''' </summary>
Module modRELATORIOS

    ''' <summary>Liga o combo à tabela (id, campo) com o item de id 0 no topo.</summary>
    Public Sub EncheComboRelatorio(ByVal Combo As secCOMBOBOX, ByVal SQL As String, ByVal Campo As String, ByVal Todos As String)
        Dim cConsulta As New Consultas(DLLSessao)
        Dim Tabela As DataTable = cConsulta.RetornaTabela(SQL, 0, False)
        Dim Linha As DataRow = Tabela.NewRow

        Linha("id") = 0
        Linha(Campo) = DLLSessao.TraduzPalavra(Todos)
        Tabela.Rows.InsertAt(Linha, 0)

        With Combo
            .DataSource = Tabela
            .DisplayMember = Campo
            .ValueMember = "id"
            .SelectedIndex = 0
        End With
    End Sub

    ''' <summary>" where id in (...)" com as restrições do usuário, ou "" quando ele não tem restrição.</summary>
    Private Function RestricaoIDs(ByVal Restricao As String, ByVal Campo As String, ByVal Juncao As String) As String
        If String.IsNullOrEmpty(Restricao) Then Return ""
        Return " " & Juncao & " " & Campo & " in " & Restricao
    End Function

    Public Sub EncheComboEmpresas(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        EncheComboRelatorio(Combo, "select id, nome from empresas" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID), "id", "where") &
                            " order by nome", "nome", "Todas")
    End Sub

    Public Sub EncheComboClassificacoes(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        EncheComboRelatorio(Combo, "select id, descricao from classificacoes" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID), "id", "where") &
                            " order by descricao", "descricao", "Todas")
    End Sub

    ''' <summary>As pessoas que não estão excluídas (estado 3), dentro das restrições do usuário.</summary>
    Public Sub EncheComboPessoas(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        EncheComboRelatorio(Combo, "select id, nome from pessoas where estado <> 3" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID), "classificacao_id", "and") &
                            RestricaoIDs(cUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID), "empresa_id", "and") &
                            " order by nome", "nome", "Todas")
    End Sub

    Public Sub EncheComboTurmas(ByVal Combo As secCOMBOBOX)
        EncheComboRelatorio(Combo, "select id, nome from turmas order by nome", "nome", "Todas")
    End Sub

    Public Sub EncheComboEquipamentos(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        EncheComboRelatorio(Combo, "select id, descricao from equipamentos" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID), "id", "where") &
                            " order by descricao", "descricao", "Todos")
    End Sub

    ''' <summary>Os equipamentos que o usuário pode ver, todos desmarcados (nenhum marcado = todos).</summary>
    Public Sub EncheListaEquipamentos(ByVal Lista As CheckedListBox)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim cConsulta As New Consultas(DLLSessao)
        With Lista
            .DataSource = cConsulta.RetornaTabela("select id, descricao from equipamentos" &
                                                  RestricaoIDs(cUsuarios.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID), "id", "where") &
                                                  " order by descricao", 0, False)
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With
    End Sub

    ''' <summary>Os ids (texto) dos itens marcados de uma lista ligada a uma tabela (id, descricao).</summary>
    Public Function ItensMarcados(ByVal Lista As CheckedListBox) As List(Of String)
        Dim Ids As New List(Of String)
        For Each Item As Object In Lista.CheckedItems
            Ids.Add(CType(Item, DataRowView)("id").ToString)
        Next
        Return Ids
    End Function

    ''' <summary>
    ''' Dá a cada filtro o nome configurado (Nome_Filtro1..5) e enche o seu combo. Um filtro sem nome
    ''' some: as linhas do painel abaixo dele sobem, e o painel, os botões e a tela encolhem na mesma medida.
    ''' </summary>
    Public Sub AjustaFiltrosRelatorio(ByVal Tela As Form, ByVal Painel As Control, ByVal Rotulos As Label(), ByVal Combos As secCOMBOBOX())
        For i As Integer = Rotulos.Length - 1 To 0 Step -1
            Dim Nome As String = DLLSessao.LerConfig("Nome_Filtro" & (i + 1).ToString)
            Rotulos(i).Text = Nome
            If String.IsNullOrEmpty(Nome) Then
                Dim Topo As Integer = Combos(i).Top
                Dim Altura As Integer = 27
                Rotulos(i).Visible = False
                Combos(i).Visible = False
                For Each Controle As Control In Painel.Controls
                    If Controle.Top > Topo + 5 Then Controle.Top -= Altura
                Next
                For Each Controle As Control In Tela.Controls
                    If Controle.Top > Painel.Bottom - 5 Then Controle.Top -= Altura
                Next
                Painel.Height -= Altura
                Tela.Height -= Altura
            Else
                EncheComboRelatorio(Combos(i), "select id, descricao from filtro" & (i + 1).ToString & " order by descricao", "descricao", "Todos")
            End If
        Next
    End Sub

    ''' <summary>"Nome do filtro: escolhido. " de cada filtro 1 a 5 escolhido, para o subtítulo.</summary>
    Public Function TextoFiltrosRelatorio(ByVal Rotulos As Label(), ByVal Combos As secCOMBOBOX()) As String
        Dim Texto As New StringBuilder
        For i As Integer = 0 To Combos.Length - 1
            If ValorCombo(Combos(i)) > 0 Then Texto.Append(Rotulos(i).Text).Append(": ").Append(Combos(i).Text).Append(". ")
        Next
        Return Texto.ToString
    End Function

    ''' <summary>O valor escolhido num combo de filtro (0 quando o combo está escondido ou vazio).</summary>
    Public Function ValorCombo(ByVal Combo As secCOMBOBOX) As Integer
        If Not Combo.Visible OrElse Combo.SelectedValue Is Nothing Then Return 0
        Return CInt(Combo.SelectedValue)
    End Function

    ''' <summary>Mostra o calendário ao lado do campo de data; a data escolhida volta ao campo guardado no Tag.</summary>
    Public Sub AbreCalendario(ByVal Calendario As MonthCalendar, ByVal Campo As secMASKED)
        Dim Posicao As Point = Calendario.Parent.PointToClient(Campo.Parent.PointToScreen(Campo.Location))
        Calendario.Left = Math.Max(0, Math.Min(Posicao.X, Calendario.Parent.ClientSize.Width - Calendario.Width))
        Calendario.Top = Posicao.Y + Campo.Height
        Calendario.Tag = Campo
        If IsDate(Campo.Text) Then Calendario.SetDate(CDate(Campo.Text))
        Calendario.BringToFront()
        Calendario.Visible = True
    End Sub

    Public Sub DataEscolhida(ByVal Calendario As MonthCalendar)
        If TypeOf Calendario.Tag Is secMASKED Then
            CType(Calendario.Tag, secMASKED).Text = Calendario.SelectionStart.ToString("dd/MM/yyyy")
        End If
        Calendario.Visible = False
    End Sub

    ''' <summary>Uma data preenchida e válida no campo; senão avisa, põe o foco nele e devolve False.</summary>
    Public Function ConsisteData(ByVal Campo As secMASKED, ByVal NomeCampo As String, ByRef Data As Date) As Boolean
        If Not IsDate(Campo.Text) OrElse Not TestaPeriodoSmallDate(CDate(Campo.Text)) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a") & " '" & DLLSessao.TraduzPalavra(NomeCampo) & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Campo.Focus()
            Return False
        End If
        Data = CDate(Campo.Text)
        Return True
    End Function

    ''' <summary>As duas datas do período preenchidas e a final não antes da inicial.</summary>
    Public Function ConsistePeriodo(ByVal CampoIni As secMASKED, ByVal CampoFim As secMASKED, ByRef DataIni As Date, ByRef DataFim As Date) As Boolean
        If Not ConsisteData(CampoIni, "Data Inicial", DataIni) Then Return False
        If Not ConsisteData(CampoFim, "Data Final", DataFim) Then Return False
        If DataFim < DataIni Then
            MsgBox(DLLSessao.TraduzPalavra("A data final deve ser maior que a data inicial"), MsgBoxStyle.Exclamation)
            CampoFim.Focus()
            Return False
        End If
        Return True
    End Function

    ''' <summary>
    ''' O horário é opcional: vazio nos dois campos devolve "" e "". Preenchido, as duas horas devem ser
    ''' válidas e a final não antes da inicial.
    ''' </summary>
    Public Function ConsisteHorario(ByVal CampoIni As secMASKED, ByVal CampoFim As secMASKED, ByRef HoraIni As String, ByRef HoraFim As String) As Boolean
        HoraIni = ""
        HoraFim = ""
        If CampoIni.Text.Replace("_", "").Replace(":", "").Trim = "" AndAlso CampoFim.Text.Replace("_", "").Replace(":", "").Trim = "" Then Return True
        If Not IsDate(CampoIni.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a") & " '" & DLLSessao.TraduzPalavra("Hora Inicial") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            CampoIni.Focus()
            Return False
        End If
        If Not IsDate(CampoFim.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a") & " '" & DLLSessao.TraduzPalavra("Hora Final") & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            CampoFim.Focus()
            Return False
        End If
        If Segundos(CampoFim.Text) < Segundos(CampoIni.Text) Then
            MsgBox(DLLSessao.TraduzPalavra("A hora final deve ser maior que a hora inicial"), MsgBoxStyle.Exclamation)
            CampoFim.Focus()
            Return False
        End If
        HoraIni = CampoIni.Text
        HoraFim = CampoFim.Text
        Return True
    End Function

    ''' <summary>
    ''' Mostra o relatório já carregado com os dados: logotipo, autor e as opções do visualizador
    ''' (BloquearImpressao desliga imprimir, salvar e enviar), tradução dos textos fixos.
    ''' </summary>
    Public Sub MostraRelatorio(ByVal Report As Stimulsoft.Report.StiReport, ByVal Logo As Image, ByVal BloquearImpressao As Boolean)
        Report.Dictionary.Synchronize()
        ConfiguraRelatorio(Report, Logo, DLLSessao.CaminhoApp, NomePrograma, BloquearImpressao)
        TraduzRelatorio(Report, DLLSessao)
        Report.Show(True)
    End Sub

End Module
