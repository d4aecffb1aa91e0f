' Shows a small popup with the time slots of one schedule. Carrega_horario reads that schedule's
' rows from horarios_Itens and turns each one into a grid row of start, end and a text for the
' days. The form opens centred on the mouse pointer. With id 0 the grid gets its columns but no
' rows, and the name label is left unchanged.
Imports Galnelia.Academia
Imports Galnelia.Comum

Public Class frmMINI_HOR
    Private Sub Ajusta_tela()
        dgvGRADE.Columns.Add("inicio", "Início")
        dgvGRADE.Columns.Add("fim", "Fim")
        dgvGRADE.Columns.Add("dias", "Dias")

        dgvGRADE.Columns(0).Width = 50
        dgvGRADE.Columns(1).Width = 50
        ' The third column takes the grid width minus 130 pixels, after the two 50-pixel columns.
        ' A 400-pixel grid, for example, gives it 270.
        dgvGRADE.Columns(2).Width = dgvGRADE.Width - 130

    End Sub

    Public Sub Carrega_horario(ByVal id As Integer)
        Ajusta_tela()
        Dim HOR As New Horarios(DLLSessao)
        If id = 0 Then
            Exit Sub
        End If
        Dim vDAD As New DataTable
        Dim vCTR As New Consultas(DLLSessao)

        vDAD = vCTR.RetornaTabela("Select inicio, fim , seg, ter , qua ,qui, sex, sab, dom,fer, dias_escala " & _
                                  "from horarios_Itens where horario_id = " & id.ToString, 0, False)

        Dim Sb As New System.Text.StringBuilder

        lblMIN_NOME.Text = HOR.RetornaNome(id)

        dgvGRADE.Rows.Clear()

        For Each vLIN As DataRow In vDAD.Rows
            ' The builder is emptied for each row, so text from the previous row does not carry
            ' over.
            Sb.Remove(0, Sb.Length)

            ' When dias_escala has a value, the cell shows that count, such as "3 dia(s)", and the
            ' weekday flags are ignored.
            If vLIN("dias_escala") IsNot DBNull.Value Then
                Sb.Append(vLIN("dias_escala").ToString)
                Sb.Append(" dia(s)")
            Else
                ' Columns 2 to 9 are the seg…fer flags in the order the query selects them. Each
                ' true flag appends its abbreviation followed by a comma.
                If vLIN(2) Then
                    Sb.Append("Seg,")
                End If
                If vLIN(3) Then
                    Sb.Append("Ter,")
                End If
                If vLIN(4) Then
                    Sb.Append("Qua,")
                End If
                If vLIN(5) Then
                    Sb.Append("Qui,")
                End If
                If vLIN(6) Then
                    Sb.Append("Sex,")
                End If
                If vLIN(7) Then
                    Sb.Append("Sab,")
                End If
                If vLIN(8) Then
                    Sb.Append("Dom,")
                End If
                If vLIN(9) Then
                    Sb.Append("Fer,")
                End If

                ' Removes the trailing comma, so "Seg,Qua," becomes "Seg,Qua". When no flag is
                ' set, the cell is left empty.
                If Sb.Length <> 0 Then
                    Sb.Remove(Sb.Length - 1, 1)
                End If
            End If

            dgvGRADE.Rows.Add(vLIN(0), vLIN(1), Sb.ToString)

        Next

    End Sub

    Private Sub frmMINI_HOR_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Integer division by 2 puts the form's centre at the pointer.
        Me.Left = Cursor.Position.X - Me.Width \ 2
        Me.Top = Cursor.Position.Y - Me.Height \ 2
    End Sub

End Class
