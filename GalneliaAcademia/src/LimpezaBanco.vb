Imports System.Text

Public Class LimpezaBanco

   ''' <summary>
   ''' Holds the cleanup settings. DesligarPessoasDias is the number of days without an access event
   ''' after which a person is switched off. A value of 0 or less skips that step in ExecutaLimpeza.
   ''' </summary>
   Public Structure stCONFIG
      Dim DesligarPessoasDias As Integer
   End Structure

   Private minhaSESSAO As Comum.Sessao
   Private cancelado As Boolean

   Public Sub New(ByVal DLLSessao As Comum.Sessao)
      minhaSESSAO = DLLSessao
   End Sub

   ''' <summary>
   ''' Saves the days value as text under the config key. ReceberConfiguracoes parses it back to an
   ''' integer.
   ''' </summary>
   Public Sub AlterarConfiguracoes(ByVal configs As stCONFIG)
      minhaSESSAO.SalvarConfig(CFG_LIMPEZA_DESLIGAR_PESSOAS_DIAS, configs.DesligarPessoasDias.ToString)
   End Sub

   Public Function ReceberConfiguracoes() As stCONFIG
      Dim retorno As New stCONFIG

      ' If the stored text is missing or not a valid integer, TryParse leaves 0, which turns the
      ' person cleanup off.
      Integer.TryParse(minhaSESSAO.LerConfig(CFG_LIMPEZA_DESLIGAR_PESSOAS_DIAS), retorno.DesligarPessoasDias)

      Return retorno
   End Function

   Private Const MSG_LIMPEZA_DESLIGAR_PESSOAS_DIAS As String = "Desligando pessoas sem acessos..."
   Private Const CFG_LIMPEZA_DESLIGAR_PESSOAS_DIAS As String = "CfgLimpezaDesligarPessoasDias"

   ''' <summary>
   ''' Raised once with step 0 and the row total before the loop starts, then once per person with a
   ''' 1-based step, so a listener can show progress.
   ''' </summary>
   Public Event Processo(ByVal Mensagem As String, ByVal Passo As Integer, ByVal Total As Integer)

   ''' <summary>
   ''' Returns an empty string when it finishes normally. After an exception it logs the error and
   ''' returns translated error text. If Cancelar was called, the translated cancel text replaces
   ''' either result.
   ''' </summary>
   Public Function ExecutaLimpeza() As String
      Dim msg As String = ""

      Dim LimpConfig As stCONFIG = ReceberConfiguracoes()

      Dim dados As New Comum.Consultas(minhaSESSAO)
      Dim sSql As New StringBuilder
      Dim db As DBA.IDBConnection = Comum.modPUBLICO.Cria_Database(minhaSESSAO)

      Dim pess As New Pessoas(minhaSESSAO)

      ' The flag is reset at the start, so an earlier Cancelar does not stop a new run.
      cancelado = False

      Try
         If Not cancelado AndAlso LimpConfig.DesligarPessoasDias > 0 Then
            sSql.Append("select id from pessoas where estado <> ")
            sSql.Append(Comum.TipoEstadoPessoa.Desligado)
            sSql.Append(" and not id in (")
            sSql.Append("select p.id from pessoas p, eventos_acessos a where p.id = a.pessoa_id and a.data >= ")
            ' Example: with 30 days, the cutoff is today's date minus 30. Anyone not yet Desligado
            ' who has no access event on or after that date is selected.
            sSql.Append(dados.DataSQL(Date.Now.Date.AddDays(LimpConfig.DesligarPessoasDias * -1)))
            sSql.Append(")")

            Using dt As DataTable = dados.RetornaTabela(sSql.ToString, 0, False)
               RaiseEvent Processo(MSG_LIMPEZA_DESLIGAR_PESSOAS_DIAS, 0, dt.Rows.Count)

               For i = 0 To dt.Rows.Count - 1
                  ' The flag is checked only before each person starts, so a person already in
                  ' progress is fully processed.
                  If cancelado Then Exit For

                  RaiseEvent Processo(MSG_LIMPEZA_DESLIGAR_PESSOAS_DIAS, i + 1, dt.Rows.Count)

                  ' desvincular do numerario
                  pess.AlterarNumero(CInt(dt.Rows(i)("id")), Comum.TiposNumero.NFolha, "", Nothing, Nothing, True)
                  ' Both numbers are cleared before the status change, so a switched-off person
                  ' keeps neither number.
                  pess.AlterarNumero(CInt(dt.Rows(i)("id")), Comum.TiposNumero.NIdentificador, "", Nothing, Nothing, True)

                  db.Inicia_Update("pessoas")
                  db.Insere_Campo("estado", Comum.TipoEstadoPessoa.Desligado, DBA.TiposCampos.Inteiro)
                  db.Insere_Where("id", CInt(dt.Rows(i)("id")), DBA.TiposCampos.Inteiro, "=")
                  db.Atualiza()
               Next
            End Using
         End If

      Catch ex As Exception
         msg = minhaSESSAO.TraduzPalavra("Houve um erro ao executar a limpeza, consulte o log de erros para maiores detalhes", False, False)
         Comum.modPUBLICO.GravaErro(minhaSESSAO, ex)
      End Try

      If cancelado Then
         msg = minhaSESSAO.TraduzPalavra("Limpeza cancelada", False, False)
      End If

      Return msg
   End Function

   Public Sub Cancelar()
      cancelado = True
   End Sub

End Class
