' Shows a popup listing every piece of equipment and the access that one level grants on it. The
' equipment list is loaded once. Then each piece of equipment gets its own query that joins
' niveis_itens to horarios. The grid columns are rebuilt so there are two: equipment and access.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmMINI_NIVEL
    Private Sub Ajusta_tela()

        dgvGRADE.Columns.Add("inicio", "Início")
        dgvGRADE.Columns.Add("fim", "Fim")
        dgvGRADE.Columns.Add("dias", "Dias")

        dgvGRADE.Columns(0).Width = 40
        dgvGRADE.Columns(1).Width = 40
        dgvGRADE.Columns(2).Width = dgvGRADE.Width - 100

    End Sub

    Public Sub Carrega_nivel(ByVal id As Integer)

        Ajusta_tela()
        If id = 0 Then
            Exit Sub
        End If
        Dim NIV As New Niveis(DLLSessao)
        Dim vDAD As New DataTable
        Dim vDAD2 As New DataTable
        Dim vCTR As New Consultas(DLLSessao)
        Dim vLIN As DataRow

        vDAD = vCTR.RetornaTabela("Select id, descricao from equipamentos order by id", 0, False)

        Dim Sb As New System.Text.StringBuilder

        lblMIN_NOME.Text = NIV.RetornaDescricao(id)

        dgvGRADE.Rows.Clear()

        ' Replaces the three columns added by Ajusta_tela with the two that this view uses.
        dgvGRADE.Columns.Clear()

        dgvGRADE.Columns.Add("equipamento", "Equipamento")
        dgvGRADE.Columns.Add("acesso", "Acesso")

        dgvGRADE.Columns(0).Width = 270
        dgvGRADE.Columns(1).Width = 150

        For Each vLIN In vDAD.Rows

            vDAD2 = vCTR.RetornaTabela("Select niveis_itens.horario_id, horarios.nome from  niveis_itens,horarios where niveis_itens.horario_id = horarios.id and niveis_itens.nivel_id = " & id.ToString & " and niveis_itens.equipamento_id = " & vLIN(0).ToString, 0, False)

            ' When the level has no link row for this equipment, it is shown as blocked.
            If vDAD2.Rows.Count = 0 Then
                dgvGRADE.Rows.Add(vLIN(1), "Bloqueado")

            Else
                ' Only the first matching row is used. A horario_id of 1 shows "Livre", and any
                ' other id shows the schedule's name.
                If CInt(vDAD2.Rows(0)(0)) = 1 Then

                    dgvGRADE.Rows.Add(vLIN(1), "Livre")

                Else

                    dgvGRADE.Rows.Add(vLIN(1), vDAD2.Rows(0)(1))

                End If
            End If

        Next

    End Sub

End Class
