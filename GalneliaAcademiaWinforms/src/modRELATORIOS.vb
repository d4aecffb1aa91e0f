Imports System.Text
Imports Galnelia.Comum
Imports Galnelia.ControlsNet

''' <summary>
''' Routines shared by the report screens: the filter combos (companies, classifications, people,
''' classes, equipment, filters 1 to 5), the date calendar and the period and time checks.
''' Each combo starts with an "All" item of id 0: id 0 is the "no filter" of the Relatorios functions.
''' </summary>
Module modRELATORIOS

    ''' <summary>Binds the combo to the table (id, field) with the item of id 0 on top.</summary>
    Public Sub EncheComboRelatorio(ByVal Combo As secCOMBOBOX, ByVal SQL As String, ByVal Campo As String, ByVal Todos As String, Optional ByVal Parametros As Dictionary(Of String, Integer) = Nothing)
        Dim Tabela As DataTable = RetornaTabelaParametros(SQL, If(Parametros, New Dictionary(Of String, Integer)))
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

    ''' <summary>
    ''' " where id in (@restricao0, @restricao1 ...)" for the user's restriction list "(3, 7)", one parameter
    ''' per value added to Parametros; "" when the user has no restriction.
    ''' </summary>
    Public Function RestricaoIDs(ByVal Restricao As String, ByVal Campo As String, ByVal Juncao As String, ByVal Parametros As Dictionary(Of String, Integer)) As String
        If String.IsNullOrEmpty(Restricao) Then Return ""
        Dim Marcas As New List(Of String)
        For Each Valor As String In Restricao.Trim("("c, ")"c).Split(","c)
            Marcas.Add("@restricao" & Parametros.Count.ToString)
            Parametros.Add(Marcas(Marcas.Count - 1), CInt(Valor))
        Next
        Return " " & Juncao & " " & Campo & " in (" & String.Join(", ", Marcas) & ")"
    End Function

    ''' <summary>Runs the select with its parameters (name, value) through Insere_Parametro.</summary>
    Public Function RetornaTabelaParametros(ByVal SQL As String, ByVal Parametros As Dictionary(Of String, Integer)) As DataTable
        Dim cConsulta As New Consultas(DLLSessao)
        cConsulta.PreparaSelectComando(SQL)
        For Each Parametro As KeyValuePair(Of String, Integer) In Parametros
            cConsulta.Insere_Parametro(Parametro.Key, Parametro.Value, Galnelia.DBA.TiposCampos.Inteiro)
        Next
        Return cConsulta.RetornaSelectComando()
    End Function

    Public Sub EncheComboEmpresas(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim Parametros As New Dictionary(Of String, Integer)
        EncheComboRelatorio(Combo, "select id, nome from empresas" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID), "id", "where", Parametros) &
                            " order by nome", "nome", "Todas", Parametros)
    End Sub

    Public Sub EncheComboClassificacoes(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim Parametros As New Dictionary(Of String, Integer)
        EncheComboRelatorio(Combo, "select id, descricao from classificacoes" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID), "id", "where", Parametros) &
                            " order by descricao", "descricao", "Todas", Parametros)
    End Sub

    ''' <summary>The people who are not deleted (estado 3), within the user's restrictions.</summary>
    Public Sub EncheComboPessoas(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim Parametros As New Dictionary(Of String, Integer)
        EncheComboRelatorio(Combo, "select id, nome from pessoas where estado <> 3" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesClassif(DLLSessao.DadosUsuario.ID), "classificacao_id", "and", Parametros) &
                            RestricaoIDs(cUsuarios.RetornaRestricoesEmpresas(DLLSessao.DadosUsuario.ID), "empresa_id", "and", Parametros) &
                            " order by nome", "nome", "Todas", Parametros)
    End Sub

    Public Sub EncheComboTurmas(ByVal Combo As secCOMBOBOX)
        EncheComboRelatorio(Combo, "select id, nome from turmas order by nome", "nome", "Todas")
    End Sub

    Public Sub EncheComboEquipamentos(ByVal Combo As secCOMBOBOX)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim Parametros As New Dictionary(Of String, Integer)
        EncheComboRelatorio(Combo, "select id, descricao from equipamentos" &
                            RestricaoIDs(cUsuarios.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID), "id", "where", Parametros) &
                            " order by descricao", "descricao", "Todos", Parametros)
    End Sub

    ''' <summary>The equipment the user may see, all unchecked (none checked = all).</summary>
    Public Sub EncheListaEquipamentos(ByVal Lista As CheckedListBox)
        Dim cUsuarios As New Usuarios(DLLSessao)
        Dim Parametros As New Dictionary(Of String, Integer)
        With Lista
            .DataSource = RetornaTabelaParametros("select id, descricao from equipamentos" &
                                                  RestricaoIDs(cUsuarios.RetornaRestricoesEquipamentos(DLLSessao.DadosUsuario.ID), "id", "where", Parametros) &
                                                  " order by descricao", Parametros)
            .DisplayMember = "descricao"
            .ValueMember = "id"
        End With
    End Sub

    ''' <summary>The ids (as text) of the checked items of a list bound to a table (id, descricao).</summary>
    Public Function ItensMarcados(ByVal Lista As CheckedListBox) As List(Of String)
        Dim Ids As New List(Of String)
        For Each Item As Object In Lista.CheckedItems
            Ids.Add(CType(Item, DataRowView)("id").ToString)
        Next
        Return Ids
    End Function

    ''' <summary>
    ''' Gives each filter its configured name (Nome_Filtro1..5) and fills its combo. A filter without a name
    ''' is hidden: the panel rows below it move up, and the panel, the buttons and the screen shrink by as much.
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

    ''' <summary>"Filter name: chosen. " for each of the filters 1 to 5 that has a choice, for the subtitle.</summary>
    Public Function TextoFiltrosRelatorio(ByVal Rotulos As Label(), ByVal Combos As secCOMBOBOX()) As String
        Dim Texto As New StringBuilder
        For i As Integer = 0 To Combos.Length - 1
            If ValorCombo(Combos(i)) > 0 Then Texto.Append(Rotulos(i).Text).Append(": ").Append(Combos(i).Text).Append(". ")
        Next
        Return Texto.ToString
    End Function

    ''' <summary>The value chosen in a filter combo (0 when the combo is hidden or empty).</summary>
    Public Function ValorCombo(ByVal Combo As secCOMBOBOX) As Integer
        If Not Combo.Visible OrElse Combo.SelectedValue Is Nothing Then Return 0
        Return CInt(Combo.SelectedValue)
    End Function

    ''' <summary>Shows the calendar beside the date field; the chosen date goes back to the field kept in Tag.</summary>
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

    ''' <summary>A filled and valid date in the field; otherwise warns, focuses it and returns False.</summary>
    Public Function ConsisteData(ByVal Campo As secMASKED, ByVal NomeCampo As String, ByRef Data As Date) As Boolean
        If Not IsDate(Campo.Text) OrElse Not TestaPeriodoSmallDate(CDate(Campo.Text)) Then
            MsgBox(DLLSessao.TraduzPalavra("Preencha a") & " '" & DLLSessao.TraduzPalavra(NomeCampo) & "' " & DLLSessao.TraduzPalavra("corretamente").ToLower, MsgBoxStyle.Exclamation)
            Campo.Focus()
            Return False
        End If
        Data = CDate(Campo.Text)
        Return True
    End Function

    ''' <summary>Both dates of the period filled and the final one not before the initial one.</summary>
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
    ''' The time is optional: both fields empty return "" and "". When filled, both times must be
    ''' valid and the final one not before the initial one.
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
    ''' Shows the report already loaded with its data: logo, author and the viewer options
    ''' (BloquearImpressao turns off print, save and send), and the translation of the fixed texts.
    ''' </summary>
    Public Sub MostraRelatorio(ByVal Report As Stimulsoft.Report.StiReport, ByVal Logo As Image, ByVal BloquearImpressao As Boolean)
        Report.Dictionary.Synchronize()
        ConfiguraRelatorio(Report, Logo, DLLSessao.CaminhoApp, NomePrograma, BloquearImpressao)
        TraduzRelatorio(Report, DLLSessao)
        Report.Show(True)
    End Sub

End Module
