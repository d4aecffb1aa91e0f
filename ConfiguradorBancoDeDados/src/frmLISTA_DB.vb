' Discovers the SQL Server instances visible on the network and lets the user pick one. The search
' runs on a worker thread, started when the form is shown or on refresh. That thread marshals
' every control change back to the UI thread through the Invoke helpers and hands the result table
' to PreencheGrid. Confirming copies the selected server and instance into the public fields and
' closes with DialogResult OK, so callers should read those fields only after that result.
Imports System.Threading
Imports System.Data.Sql
Imports Galnelia.Comum

Public Class frmLISTA_DB

    Public NomeInstancia As String                                              'Nome da istância
    Public NomeServidor As String                                               'Nome do servidor
    Private mSessao As New Sessao


    Private Delegate Sub dlgCONTROLE_Visible(ByVal Controle As Control, ByVal Visivel As Boolean)

    ''' <summary>
    ''' Checks whether it is on the control's UI thread; if not, it calls itself again through
    ''' Invoke, so the property set always happens on the owning thread.
    ''' </summary>
    Private Sub CONTROLE_Enabled(ByVal Controle As Control, ByVal acao As Boolean)

        If Controle.InvokeRequired Then
            Controle.Invoke(New dlgCONTROLE_Enabled(AddressOf CONTROLE_Enabled), New Object() {Controle, acao})

        Else
            Controle.Enabled = acao

        End If

    End Sub
    Private Delegate Sub dlgCONTROLE_Enabled(ByVal Controle As Control, ByVal Habilitado As Boolean)
    Private Sub CONTROLE_Visible(ByVal Controle As Control, ByVal acao As Boolean)

        If Controle.InvokeRequired Then
            Controle.Invoke(New dlgCONTROLE_Visible(AddressOf CONTROLE_Visible), New Object() {Controle, acao})

        Else
            Controle.Visible = acao

        End If

    End Sub


    Private Sub ListarServidores()                                              'Lista os servidores através de uma thread

        ' The panel is shown and both buttons disabled for the whole search, so a second search
        ' cannot start while one is running.
        CONTROLE_Visible(pnlPROCESSANDO, True)
        CONTROLE_Enabled(btnATUALIZAR, False)
        CONTROLE_Enabled(btnCONCLUIR, False)

        Try
            Dim enumerador As SqlDataSourceEnumerator = SqlDataSourceEnumerator.Instance
            ' GetDataSources blocks while it searches the network, which is why this runs on the
            ' worker thread; only the grid binding is marshalled. On any exception the grid keeps
            ' its old contents and the buttons are re-enabled below.
            dgvGRADE.Invoke(New dlgPREENCHE_GRID(AddressOf PreencheGrid), enumerador.GetDataSources())

        Catch ex As Exception

        End Try

        CONTROLE_Enabled(btnCONCLUIR, True)
        CONTROLE_Enabled(btnATUALIZAR, True)
        CONTROLE_Visible(pnlPROCESSANDO, False)

    End Sub

    Private Delegate Sub dlgPREENCHE_GRID(ByVal dt As DataTable)

    Private Sub PreencheGrid(ByVal dt As DataTable)

        ' Columns are addressed by position and follow the enumerator's table: ServerName,
        ' InstanceName, IsClustered (hidden), Version.
        dt.DefaultView.Sort = "ServerName"

        dgvGRADE.DataSource = dt.DefaultView

        dgvGRADE.Columns(0).HeaderText = mSessao.TraduzPalavra("Servidor", False, False)
        dgvGRADE.Columns(0).Width = 200

        dgvGRADE.Columns(1).HeaderText = mSessao.TraduzPalavra("Instância", False, False)
        dgvGRADE.Columns(1).Width = 150

        dgvGRADE.Columns(2).Visible = False

        dgvGRADE.Columns(3).HeaderText = mSessao.TraduzPalavra("Versão", False, False)
        dgvGRADE.Columns(3).Width = 150

    End Sub

    Private Sub frmLISTA_DB_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown


        ' Paints the form before the blocking search starts.
        Me.Refresh()
        Dim T As New Threading.Thread(AddressOf ListarServidores)
        T.Start()

    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click

        If IsNothing(dgvGRADE.CurrentRow) Then
            MsgBox(mSessao.TraduzPalavra("Selecione um servidor", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        NomeServidor = dgvGRADE.CurrentRow.Cells(0).Value.ToString
        ' A default instance has a DBNull instance name; ToString converts it instead of throwing.
        NomeInstancia = dgvGRADE.CurrentRow.Cells(1).Value.ToString


        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub

    Private Sub dgvGRADE_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgvGRADE.CellDoubleClick
        ' Double-click reuses the confirm logic, including the no-selection check; the handler
        ' ignores its arguments.
        btnCONCLUIR_Click(Nothing, Nothing)
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click

        Me.Close()

    End Sub

    Private Sub btnATUALIZAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnATUALIZAR.Click
        Dim T As New Threading.Thread(AddressOf ListarServidores)
        T.Start()
    End Sub

    Private Sub frmLISTA_DB_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' Load runs before Shown, so the language file is ready before PreencheGrid translates the
        ' headers.
        mSessao.CaminhoApp = My.Application.Info.DirectoryPath & "\"
        mSessao.LerArquivoIdioma()
        mSessao.TraduzTela(Me, Nothing, False, False)
    End Sub

End Class
