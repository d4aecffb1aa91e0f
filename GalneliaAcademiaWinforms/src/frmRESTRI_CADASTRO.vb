' Builds a checkable tree of registration screens, each with three action leaves, and lets an
' administrator mark, for a chosen user, which actions carry a restriction, then saves the marks.
' On load the tree is built from the screen table returned by RestricoesCadastros, and the user
' combo is filled. Choosing a user clears every check, checks the leaves that
' VerificaRestricaoCadastro reports, and then derives each parent's check from its children.
' Saving deletes all of that user's restrictions and inserts one for each checked leaf. Screen ids
' above 10000 are passed to the component as a plain integer offset by 10000. All other ids are
' cast to the TiposTelasCadastro enum.
Option Strict On

Public Class frmRESTRI_CADASTRO

    Private Sub frmRESTRI_CADASTRO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmRESTRI_CADASTRO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        AjustaTela()
        EncheCombos()

        ' The combo is empty either when the current user is not an administrator, because it is
        ' never filled, or when no users exist besides id 1 and the current one.
        If cboUSUARIO.Items.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Não há outros usuários cadastrados no sistema para restringir acessos às telas", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Only administrators can save. The user combo is also filled only for them.
        btnCONCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador

    End Sub

    Private Sub EncheCombos()
        Dim objCon As New Galnelia.Comum.Consultas(DLLSessao)
        Dim objRestri As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
        Dim tabRestricoes As DataTable = objRestri.RetornaDtTelasCadastro

        For Each row As DataRow In tabRestricoes.Rows
            ' Each "caminho" is a "|"-separated path. For example, "A|B|C" reuses or creates A and
            ' B and ends at leaf C, which gets the row's id as its tag.
            CriaNode(CType(row("caminho").ToString.Split("|"c), String()), CType(row("id"), Integer))
        Next

        trvMENUS.ExpandAll()

        trvMENUS.TopNode = trvMENUS.Nodes(0)

        If DLLSessao.DadosUsuario.Administrador Then
            With cboUSUARIO
                .DisplayMember = "nome"
                .ValueMember = "id"
                ' The query excludes user id 1 and the logged-in user. Binding the data source and
                ' selecting index 0 raise SelectedIndexChanged, which loads that user's marks.
                .DataSource = objCon.RetornaTabela("select id, nome from usuarios where id <> 1 and id <> " & DLLSessao.DadosUsuario.ID.ToString() & " order by id", 0, False)

                If .Items.Count > 0 Then
                    .SelectedIndex = 0
                End If
            End With
        End If
    End Sub

    ''' <summary>
    ''' Walks the path one segment at a time: intermediate segments descend into the matching child
    ''' collection, and only the last one is tagged. The three action children are added in the
    ''' order Incluir, Alterar, Excluir. TestaNode relies on that order by addressing them as
    ''' Nodes(0), Nodes(1) and Nodes(2).
    ''' </summary>
    Private Sub CriaNode(ByVal Caminho() As String, ByVal NodeTag As Integer)
        Dim node As TreeNode
        Dim colecao As TreeNodeCollection = Me.trvMENUS.Nodes

        For i As Integer = 0 To Caminho.Length - 1
            node = ProcuraNode(colecao, Caminho(i))

            If i < Caminho.Length - 1 Then
                colecao = node.Nodes
            Else
                node.Tag = NodeTag

                node.Nodes.Add(DLLSessao.TraduzPalavra("Incluir", False, False)).Tag = Comum.RestricoesCadastros.TiposAcao.Incluir
                node.Nodes.Add(DLLSessao.TraduzPalavra("Alterar", False, False)).Tag = Comum.RestricoesCadastros.TiposAcao.Alterar
                node.Nodes.Add(DLLSessao.TraduzPalavra("Excluir", False, False)).Tag = Comum.RestricoesCadastros.TiposAcao.Excluir
            End If
        Next

    End Sub

    ''' <summary>
    ''' Matches on exact text, so two segments with equal text share one node. A missing node is
    ''' appended, so this never returns Nothing.
    ''' </summary>
    Private Function ProcuraNode(ByRef Nodes As TreeNodeCollection, ByVal Texto As String) As TreeNode
        Dim cRetorno As TreeNode = Nothing

        For Each Node As TreeNode In Nodes
            If Node.Text = Texto Then
                cRetorno = Node
                Exit For
            End If
        Next

        If cRetorno Is Nothing Then cRetorno = Nodes.Add(Texto)

        Return cRetorno
    End Function

    Private Sub trvMENUS_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMENUS.AfterCheck
        ' A non-Nothing Tag means checks are being set by code in cboUSUARIO_SelectedIndexChanged,
        ' so they must not cascade down. Otherwise, checking or unchecking a node applies the same
        ' state to its whole subtree.
        If trvMENUS.Tag IsNot Nothing Then Exit Sub

        For Each Node As TreeNode In e.Node.Nodes
            MarcaDesmarcaNode(e.Node.Checked, Node)
        Next
    End Sub

    Private Sub MarcaDesmarcaNode(ByVal marcar As Boolean, ByVal node As TreeNode)
        node.Checked = marcar

        For Each filho As TreeNode In node.Nodes
            MarcaDesmarcaNode(marcar, filho)
        Next

    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub cboUSUARIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSUARIO.SelectedIndexChanged
        ' This runs while the tree's Tag is Nothing, so AfterCheck also cascades; either way the
        ' whole tree ends up unchecked.
        For Each Node As TreeNode In trvMENUS.Nodes
            MarcaDesmarcaNode(False, Node)
        Next

        If cboUSUARIO.SelectedIndex = -1 Then Exit Sub

        ' The tree is hidden during the bulk update, and DoEvents lets the form repaint before the
        ' per-screen queries run.
        trvMENUS.Visible = False
        Application.DoEvents()

        For Each Node As TreeNode In trvMENUS.Nodes
            TestaNode(Node)
        Next

        ' Setting the Tag stops AfterCheck from pushing a parent's derived state back down onto
        ' the leaf marks that were just loaded.
        trvMENUS.Tag = 1
        For Each Node As TreeNode In trvMENUS.Nodes
            VerificaMarcarNode(Node)
        Next

        trvMENUS.Tag = Nothing
        trvMENUS.Visible = True
    End Sub

    Private Sub TestaNode(ByVal node As TreeNode)
        ' The type check is an exact match, so only screen nodes, which carry an Integer tag,
        ' pass. Action leaves are tagged with TiposAcao and folders with Nothing, so the method
        ' recurses into their children instead.
        If node.Tag IsNot Nothing AndAlso node.Tag.GetType Is GetType(Integer) Then
            With New Comum.RestricoesCadastros(DLLSessao)
                Dim telaID As Integer = CType(node.Tag, Integer)
                Dim UsuarioID As Integer = CType(cboUSUARIO.SelectedValue, Integer)

                ' For example, a tag of 10005 is queried as custom screen 5, while a tag of 5 is
                ' cast to the TiposTelasCadastro value 5.
                If telaID > 10000 Then
                    Dim telaPersID = CInt(telaID - 10000)

                    If .VerificaRestricaoCadastro(UsuarioID, telaPersID, Comum.RestricoesCadastros.TiposAcao.Incluir) Then
                        node.Nodes(0).Checked = True
                    End If

                    If .VerificaRestricaoCadastro(UsuarioID, telaPersID, Comum.RestricoesCadastros.TiposAcao.Alterar) Then
                        node.Nodes(1).Checked = True
                    End If

                    If .VerificaRestricaoCadastro(UsuarioID, telaPersID, Comum.RestricoesCadastros.TiposAcao.Excluir) Then
                        node.Nodes(2).Checked = True
                    End If
                Else

                    Dim telaPadraoID = CType(telaID, Comum.RestricoesCadastros.TiposTelasCadastro)

                    If .VerificaRestricaoCadastro(UsuarioID, telaPadraoID, Comum.RestricoesCadastros.TiposAcao.Incluir) Then
                        node.Nodes(0).Checked = True
                    End If

                    If .VerificaRestricaoCadastro(UsuarioID, telaPadraoID, Comum.RestricoesCadastros.TiposAcao.Alterar) Then
                        node.Nodes(1).Checked = True
                    End If

                    If .VerificaRestricaoCadastro(UsuarioID, telaPadraoID, Comum.RestricoesCadastros.TiposAcao.Excluir) Then
                        node.Nodes(2).Checked = True
                    End If
                End If
            End With
        Else
            For Each Nod As TreeNode In node.Nodes
                TestaNode(Nod)
            Next
        End If
    End Sub

    Private Sub VerificaMarcarNode(ByVal node As TreeNode)
        ' The recursion is post-order: children are resolved first, and a parent is checked only
        ' if every child is checked. For example, a screen with Incluir and Excluir checked but
        ' Alterar unchecked stays unchecked.
        If node.Nodes.Count = 0 Then Exit Sub

        Dim Marcar As Boolean = True
        For Each nd As TreeNode In node.Nodes
            VerificaMarcarNode(nd)
            If Not nd.Checked Then Marcar = False
        Next

        node.Checked = Marcar
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        If cboUSUARIO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um usuário corretamente", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The button stays disabled while the save runs, so it cannot be clicked again mid-save.
        btnCONCLUIR.Enabled = False
        Dim objRest As New Galnelia.Comum.RestricoesCadastros(DLLSessao)
        ' All existing restrictions for the user are removed first, so any leaf left unchecked
        ' ends up with no restriction after the checked leaves are reinserted.
        objRest.ExcluirRestricoes(CInt(cboUSUARIO.SelectedValue))

        For Each Node As TreeNode In trvMENUS.Nodes
            SalvarNode(Node, objRest)
        Next

        btnCONCLUIR.Enabled = True
        MsgBox(DLLSessao.TraduzPalavra("Alterações salvas com êxito", False, False), MsgBoxStyle.Information)
    End Sub

    Private Sub SalvarNode(ByVal node As TreeNode, ByRef objRESTRI_CAD As Galnelia.Comum.RestricoesCadastros)
        ' Only action leaves are saved, and their parent's tag holds the screen id. The offset
        ' rule matches TestaNode: for example, 10012 is saved as custom screen 12.
        If node.Tag IsNot Nothing AndAlso node.Tag.GetType Is GetType(Galnelia.Comum.RestricoesCadastros.TiposAcao) Then
            If node.Checked Then
                Dim TelaID As Integer = CType(node.Parent.Tag, Integer)

                If TelaID > 10000 Then
                    objRESTRI_CAD.IncluirRestricao(CInt(cboUSUARIO.SelectedValue), CInt(TelaID - 10000), CType(node.Tag, Comum.RestricoesCadastros.TiposAcao))
                Else
                    objRESTRI_CAD.IncluirRestricao(CInt(cboUSUARIO.SelectedValue), CType(TelaID, Comum.RestricoesCadastros.TiposTelasCadastro), CType(node.Tag, Comum.RestricoesCadastros.TiposAcao))
                End If
            End If
        Else
            For Each Nod As TreeNode In node.Nodes
                SalvarNode(Nod, objRESTRI_CAD)
            Next
        End If
    End Sub

End Class
