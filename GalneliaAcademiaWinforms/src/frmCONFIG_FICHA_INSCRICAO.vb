' Lets the user edit an RTF template for the registration form. On load, the form is positioned
' and translated, and a FichaInscricao built on the session is given the editor's RTF. Concluir
' hands the edited RTF to SalvarDadosRTF and closes. Cancelar closes without saving. The file
' button can replace the editor's content with an RTF file from disk.
Imports Galnelia.Comum

Public Class frmCONFIG_FICHA_INSCRICAO

    Private Sub frmCONFIG_FICHA_INSCRICAO_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        GC.Collect()
    End Sub

    Private Sub frmCONFIG_FICHA_INSCRICAO_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call AjustaTela()
    End Sub
    Private Sub AjustaTela()
        Me.Location = New Point(10, 10)
        ' Translates the form's captions and tooltips through the session before any content is
        ' shown.
        DLLSessao.TraduzTela(Me, ToolTip1, False, False)

        Dim fich As New FichaInscricao(DLLSessao)
        fich.RetornaDadosRTF(Me.txtEXEMPLO.Rtf)
    End Sub
    Private Sub btnCANCELAR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCANCELAR.Click
        Me.Close()
    End Sub
    Private Sub btnCONCLUIR_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCONCLUIR.Click
        Dim fich As New FichaInscricao(DLLSessao)
        ' Saving happens only here; closing any other way discards edits made in the editor.
        fich.SalvarDadosRTF(txtEXEMPLO.Rtf)
        Me.Close()
    End Sub
    Private Sub btnARQUIVO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnARQUIVO.Click
        Dim openFile As New OpenFileDialog
        Try
            openFile.Filter = DLLSessao.TraduzPalavra("Arquivos RTF", False, False) & "|*.rtf|" & DLLSessao.TraduzPalavra("Todos os arquivos", False, False) & "|*.*"
            If openFile.ShowDialog() = Windows.Forms.DialogResult.OK Then
                Try
                    Dim oArquivo As New System.IO.FileInfo(openFile.FileName)

                    ' Files over 7248080 bytes are rejected with a warning, and the editor keeps
                    ' its current content.
                    If oArquivo.Length > 7248080.0 Then
                        MsgBox(DLLSessao.TraduzPalavra("O tamanho do arquivo ultrapassou o limite permitido pelo sistema (5MB). Selecione um arquivo menor.", False, False), MsgBoxStyle.Exclamation)
                    Else
                        Using strRTF As New System.IO.StreamReader(openFile.FileName)
                            ' Assigning text that is not valid RTF to the Rtf property throws,
                            ' which leads to the generic error message below.
                            Me.txtEXEMPLO.Rtf = strRTF.ReadToEnd()
                            strRTF.Close()
                        End Using
                    End If
                Catch ex As Exception

                    ' This HRESULT is the one the code treats as the file being open elsewhere;
                    ' any other failure gets the invalid-file message. Both cases are logged.
                    If Runtime.InteropServices.Marshal.GetHRForException(ex) = -2147024864 Then

                        MsgBox(DLLSessao.TraduzPalavra("O arquivo .rtf encontra-se aberto, é necessário fechá-lo antes de prosseguir.", False, False), MsgBoxStyle.Critical)
                        Call GravaErro(ex)

                    Else

                        MsgBox(DLLSessao.TraduzPalavra("Houve um erro ao abrir o arquivo. Certifique-se de que o mesmo seja um arquivo válido no formato RTF.", False, False), MsgBoxStyle.Critical)
                        Call GravaErro(ex)

                    End If

                End Try
            End If
        Finally
            If Not openFile Is Nothing Then openFile.Dispose()
        End Try

    End Sub

End Class
