Imports Galnelia.DBA

''' <summary>
''' Stores and returns an RTF registration form in the ficha_inscricao table through a connection
''' built from the session given to the constructor. Saving updates when the table has rows,
''' otherwise inserts. Reading decodes the stored bytes; on an empty table it loads an RTF file from
''' the application folder, picked by session language.
''' </summary>
Public Class FichaInscricao

    Private minhaSESSAO As Sessao

    Public Sub New(ByVal DLLSessao As Sessao)
        minhaSESSAO = DLLSessao
    End Sub

    Public Sub SalvarDadosRTF(ByVal StringRTF As String)
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)

        If xDB.TemRegistros("select id from ficha_inscricao") Then
            xDB.Inicia_Update("ficha_inscricao")
        Else
            xDB.Inicia_Insert("ficha_inscricao")
        End If

        ' Encoding.ASCII replaces each non-ASCII character with '?', so such characters survive
        ' only if the RTF text escapes them.
        xDB.Insere_Campo("arquivo_rtf", System.Text.Encoding.ASCII.GetBytes(StringRTF), TiposCampos.Imagem)

        xDB.Atualiza()
    End Sub

    Public Function RetornaDadosRTF(ByRef ficha As String) As Boolean
        Dim xDB As IDBConnection = Cria_Database(minhaSESSAO)
        Dim tabelas As System.Data.DataTable
        Dim CaminhoRTF As String
        Dim TextoRTF As System.Windows.Forms.RichTextBox
        Dim ex As System.Exception

        If xDB.TemRegistros("select id from ficha_inscricao") Then
            tabelas = xDB.RetornaTabela("select arquivo_rtf from ficha_inscricao")
            Try
                ' Only the first returned row is read, decoded with the same ASCII encoding used
                ' when saving.
                ficha = System.Text.Encoding.ASCII.GetString(CType(tabelas.Rows(0).Item("arquivo_rtf"), Byte()))
            Finally
                If Not tabelas Is Nothing Then
                    tabelas.Dispose()
                End If
            End Try
        Else
            Try
                TextoRTF = New System.Windows.Forms.RichTextBox()

                ' The Portuguese file is the default; the Spanish or English file replaces it only
                ' when that file exists.
                CaminhoRTF = minhaSESSAO.CaminhoApp & "FichaInscricao.rtf"
                If minhaSESSAO.Idioma = Idiomas.Espanhol Then
                    If System.IO.File.Exists(minhaSESSAO.CaminhoApp & "FichaInscripcion.rtf") Then
                        CaminhoRTF = minhaSESSAO.CaminhoApp & "FichaInscripcion.rtf"
                    End If
                ElseIf minhaSESSAO.Idioma = Idiomas.Ingles Then
                    If System.IO.File.Exists(minhaSESSAO.CaminhoApp & "InscriptionForm.rtf") Then
                        CaminhoRTF = minhaSESSAO.CaminhoApp & "InscriptionForm.rtf"
                    End If
                End If

                TextoRTF.LoadFile(CaminhoRTF)
                ficha = TextoRTF.Rtf

                TextoRTF.Dispose()
            Catch ex
                If Not TextoRTF Is Nothing Then
                    TextoRTF.Dispose()
                End If
                Return False
            End Try
        End If

        Return True
    End Function

End Class
