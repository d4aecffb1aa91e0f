' Lists the equipment marked online in the database and polls a net.tcp service to show whether
' each one is connected. Loading reads the server address and fills the grid, and showing the form
' runs the first check through the refresh handler. Each tick stops the timer, queries every row
' and restarts only if ConsultaStatus returns True. Otherwise the statuses are blanked and the
' refresh button is re-enabled for a manual retry.
Imports Galnelia.Comum
Imports System.ServiceModel

Public Class frmSTATUS_COMUNICACAO

    Private WithEvents tmrAtualiza As Timer = New Timer With {.Enabled = False, .Interval = 1000}
    ''' <summary>
    ''' Passed with porta to RetornaIPePortaServidorOnline in AjustaTela, then used to build the
    ''' endpoint address in ConsultaStatus.
    ''' </summary>
    Private ip_servidor As String = ""
    Private porta As String = ""


    Private Sub frmSTATUS_COMUNICACAO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' Stopping the timer keeps a tick from querying the grid after the form closes.
        tmrAtualiza.Stop()
        GC.Collect()
    End Sub

    Private Sub frmSTATUS_COMUNICACAO_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        AjustaTela()
        CarregaGrade()
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)
        RetornaIPePortaServidorOnline(ip_servidor, porta, DLLSessao)
    End Sub

    Private Sub CarregaGrade()
        Dim consultas As New Consultas(DLLSessao)
        Dim dt As DataTable = consultas.RetornaTabela("select id, codigo, descricao from equipamentos where on_line = " & consultas.BooleanSQL(True) & " order by codigo", 0, False)
        ' Added after id, codigo and descricao, so it is column 3 in the grid, and ConsultaStatus
        ' writes it by name.
        dt.Columns.Add("status", GetType(String))

        dgvGRADE.DataSource = dt
        dgvGRADE.Columns(0).Visible = False
        dgvGRADE.Columns(1).HeaderText = "Código"
        dgvGRADE.Columns(1).Width = 70
        dgvGRADE.Columns(2).HeaderText = "Descrição"
        dgvGRADE.Columns(2).Width = 300
        dgvGRADE.Columns(3).HeaderText = "Status"
        dgvGRADE.Columns(3).Width = 100
    End Sub

    ''' <summary>
    ''' Returns True after a full pass or a timeout, which keeps polling. Returns False, with every
    ''' status blanked, after any other error.
    ''' </summary>
    Private Function ConsultaStatus(ByRef dt As DataTable) As Boolean

        Dim ChannelFactory As ChannelFactory(Of IWCFServicoOnline) = Nothing

        Try

            Dim binding As NetTcpBinding = New NetTcpBinding()
            binding.Security.Mode = SecurityMode.None
            ' The same three seconds bound the open, send and receive phases.
            binding.OpenTimeout = New TimeSpan(0, 0, 3)
            binding.SendTimeout = binding.OpenTimeout
            binding.ReceiveTimeout = binding.OpenTimeout

            ChannelFactory = New ChannelFactory(Of IWCFServicoOnline)(binding, "net.tcp://" & ip_servidor & ":" & porta)
            Dim canal As IWCFServicoOnline = ChannelFactory.CreateChannel()

            Dim stsComunicacao As Boolean

            ' Makes one service call per row, keyed by the hidden id column.
            For Each dr As DataRow In dt.Rows
                stsComunicacao = canal.VerificaStatusEquipamentoServidor(CInt(dr("id")))
                If stsComunicacao Then
                    dr("status") = "Conectado"
                Else
                    dr("status") = "Desconectado"
                End If
            Next

            ChannelFactory.Close()

            Return True

        Catch ex1 As EndpointNotFoundException
            MsgBox("Não foi possível conectar com o servidor para verificar o status da comunicação. Verifique se o Serviço Online está em execução no servidor.", MsgBoxStyle.Exclamation)
        Catch ex As TimeoutException
            ' A timeout keeps the timer running, and rows already updated in this pass keep their
            ' new text.
            Return True
        Catch ex As Exception
            MsgBox("Houve um erro ao tentar conectar ao servidor para verificar o status da comunicação. Verifique se o Serviço Online está em execução no servidor.", MsgBoxStyle.Exclamation)
        Finally
            ' After a successful Close the state is Closed, so only the failure paths abort the
            ' factory.
            If ChannelFactory IsNot Nothing AndAlso ChannelFactory.State <> CommunicationState.Closed Then
                ChannelFactory.Abort()
            End If
        End Try

        ' Reached only from the two message-box handlers, since every other path has returned.
        For Each dr As DataRow In dt.Rows
            dr("status") = ""
        Next

        Return False

    End Function

    Private Sub tmrAtualiza_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAtualiza.Tick
        ' The blocking service calls can outlast the one-second interval, so ticks must not
        ' overlap.
        tmrAtualiza.Stop()

        If ConsultaStatus(CType(dgvGRADE.DataSource, DataTable)) Then
            lblAUTO.Visible = True
            btnATUALIZAR.Enabled = False
            tmrAtualiza.Start()
        Else
            lblAUTO.Visible = False
            btnATUALIZAR.Enabled = True
        End If
    End Sub

    Private Sub btnFECHAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFECHAR.Click
        Me.Close()
    End Sub

    Private Sub btnATUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click
        btnATUALIZAR.Enabled = False
        ' Calls the tick directly so the check runs at once instead of after the interval.
        tmrAtualiza_Tick(Nothing, Nothing)
    End Sub

    Private Sub frmSTATUS_COMUNICACAO_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        If btnATUALIZAR.Enabled Then
            btnATUALIZAR_Click(Nothing, Nothing)
        End If
    End Sub

End Class
