Partial Public Class frmETIQUETAS_CONFIG

    Partial Public Class ImagemMovel

        ''' <summary>
        ''' Starts a move or resize with the left button: MouseMove works from the point pressed
        ''' (old_pt) and the size at that moment (old_sz) until MouseUp.
        ''' </summary>
        Private Sub lblTexto_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblTexto.MouseDown
            If e.Button <> MouseButtons.Left Then Exit Sub
            old_pt = e.Location
            old_sz = Me.Size
            mexendo = True
        End Sub

    End Class

End Class
