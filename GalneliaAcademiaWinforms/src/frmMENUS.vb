Option Strict On

''' <summary>
''' Main-window menus hidden per user (usuarios_menus, read by frmPRINCIPAL.VerificaMenus). A
''' checked item is hidden from the chosen user.
''' </summary>
Public Class frmMENUS

    Private Sub frmMENUS_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmMENUS_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Location = New Point(10, 10)
        DLLSessao.TraduzTela(Me, Nothing, False, False)

        ' Only administrators can save.
        btnCONCLUIR.Enabled = DLLSessao.DadosUsuario.Administrador

        ' The menu tree is always filled, but the user list is filled only for administrators. For
        ' anyone else the combo stays empty, so the message below also appears.
        EncheCombos()

        If cboUSUARIO.Items.Count = 0 Then
            MsgBox(DLLSessao.TraduzPalavra("Não há outros usuários cadastrados no sistema para restringir acessos aos menus", False, False), MsgBoxStyle.Information)
        End If
    End Sub

    Private Sub EncheCombos()
        Dim objCon As New Galnelia.Comum.Consultas(DLLSessao)

        ' The tree mirrors the main window's menu; each node's Tag is the menu item's Name, the key
        ' stored in usuarios_menus.
        For Each mnu As ToolStripItem In frmPRINCIPAL.MenuStrip.Items
            ' Only real menu items go into the tree. Separators and other top-level strip items
            ' are skipped.
            If TypeOf mnu Is ToolStripMenuItem Then CriaNode(trvMENUS.Nodes, DirectCast(mnu, ToolStripMenuItem))
        Next

        trvMENUS.ExpandAll()
        ' After ExpandAll, the view is scrolled back to the first node.
        If trvMENUS.Nodes.Count > 0 Then trvMENUS.TopNode = trvMENUS.Nodes(0)

        If DLLSessao.DadosUsuario.Administrador Then
            With cboUSUARIO
                .DisplayMember = "nome"
                ' DisplayMember and ValueMember are set before the data source, so SelectedValue
                ' yields the id column.
                .ValueMember = "id"
                ' The list leaves out user 1 and the logged-in user.
                objCon.PreparaSelectComando("select id, nome from usuarios where id <> 1 and id <> @usuario_id order by id")
                objCon.Insere_Parametro("@usuario_id", DLLSessao.DadosUsuario.ID, Galnelia.DBA.TiposCampos.Inteiro)
                .DataSource = objCon.RetornaSelectComando()

                If .Items.Count > 0 Then
                    ' Selecting the first user raises SelectedIndexChanged, which loads that
                    ' user's saved restrictions into the tree.
                    .SelectedIndex = 0
                End If
            End With
        End If
    End Sub

    Private Sub CriaNode(ByVal Nodes As TreeNodeCollection, ByVal Menu As ToolStripMenuItem)
        ' Ampersands are removed from the shown text, so "&Cadastros" appears as "Cadastros".
        Dim node As TreeNode = Nodes.Add(Menu.Text.Replace("&", ""))
        node.Tag = Menu.Name

        For Each subitem As ToolStripItem In Menu.DropDownItems
            ' The item's Name becomes the stored key, so sub-items without a Name are left out of
            ' the tree.
            If TypeOf subitem Is ToolStripMenuItem AndAlso subitem.Name <> "" Then
                CriaNode(node.Nodes, DirectCast(subitem, ToolStripMenuItem))
            End If
        Next
    End Sub

    Private Sub trvMENUS_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles trvMENUS.AfterCheck
        ' Checking a menu hides everything under it, so its children follow; the flag in Tag stops
        ' the cascade while the user's saved state is loaded.
        If trvMENUS.Tag IsNot Nothing Then Exit Sub

        ' Setting Checked on a child raises AfterCheck for that child too. Together with the
        ' recursion, the whole subtree ends up with the parent's state, whether checked or
        ' unchecked.
        For Each Node As TreeNode In e.Node.Nodes
            MarcaDesmarcaNode(e.Node.Checked, Node)
        Next
    End Sub

    Private Sub MarcaDesmarcaNode(ByVal marcar As Boolean, ByVal node As TreeNode)
        ' Recurses depth-first, so every descendant gets the same state.
        node.Checked = marcar

        For Each filho As TreeNode In node.Nodes
            MarcaDesmarcaNode(marcar, filho)
        Next
    End Sub

    Private Sub cboUSUARIO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboUSUARIO.SelectedIndexChanged
        ' Returns when nothing is selected, or when SelectedValue is not yet an Integer id, which
        ' can happen while the combo is binding.
        If cboUSUARIO.SelectedIndex = -1 OrElse Not TypeOf cboUSUARIO.SelectedValue Is Integer Then Exit Sub

        Dim objUsu As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim UsuarioID As Integer = CInt(cboUSUARIO.SelectedValue)

        ' The tree is hidden while it is refilled. The Tag flag keeps AfterCheck from cascading,
        ' so each node shows only its own stored restriction.
        trvMENUS.Visible = False
        trvMENUS.Tag = 1
        For Each Node As TreeNode In trvMENUS.Nodes
            TestaNode(Node, objUsu, UsuarioID)
        Next
        trvMENUS.Tag = Nothing
        trvMENUS.Visible = True
    End Sub

    Private Sub TestaNode(ByVal node As TreeNode, ByVal objUsu As Galnelia.Comum.Usuarios, ByVal UsuarioID As Integer)
        ' One lookup is made per node, keyed by the menu Name held in the node's Tag.
        node.Checked = objUsu.VerificaMenuRestrito(UsuarioID, CStr(node.Tag))

        For Each filho As TreeNode In node.Nodes
            TestaNode(filho, objUsu, UsuarioID)
        Next
    End Sub

    Private Sub btnCANCELAR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub

    Private Sub btnCONCLUIR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        ' With no user selected there is nothing to save against.
        If cboUSUARIO.SelectedIndex = -1 Then
            MsgBox(DLLSessao.TraduzPalavra("Selecione um usuário corretamente", False, False), MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Disabled during the save so a second click cannot start another delete-and-rewrite pass.
        btnCONCLUIR.Enabled = False
        Dim objUsu As New Galnelia.Comum.Usuarios(DLLSessao)
        Dim UsuarioID As Integer = CInt(cboUSUARIO.SelectedValue)

        ' All of the user's restrictions are deleted first, so the stored set equals the checked
        ' nodes.
        objUsu.ApagaRestricaoMenuTodos(UsuarioID)

        For Each Node As TreeNode In trvMENUS.Nodes
            SalvarNode(Node, objUsu, UsuarioID)
        Next

        btnCONCLUIR.Enabled = True
        MsgBox(DLLSessao.TraduzPalavra("Alterações salvas com êxito", False, False), MsgBoxStyle.Information)
    End Sub

    Private Sub SalvarNode(ByVal node As TreeNode, ByVal objUsu As Galnelia.Comum.Usuarios, ByVal UsuarioID As Integer)
        ' Every checked node is saved on its own. A checked parent with three checked children
        ' writes four rows.
        If node.Checked Then objUsu.IncluiRestricaoMenu(UsuarioID, CStr(node.Tag))

        For Each filho As TreeNode In node.Nodes
            SalvarNode(filho, objUsu, UsuarioID)
        Next
    End Sub

End Class
