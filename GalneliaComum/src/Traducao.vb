Imports System.IO
Imports System.Windows.Forms

Namespace Traducao

    ''' <summary>
    ''' Translates the Portuguese texts of the program. Portuguese is the language the code is
    ''' written in and needs no file. For another language LerArquivoIdioma reads
    ''' CaminhoApp & "Idiomas\" & Idioma & ".txt" (e.g. Idiomas\Ingles.txt), one pair per line:
    ''' texto em português|translated text. A text with no pair is returned as given.
    ''' </summary>
    Public Class Traducao

        ''' <summary>
        ''' Starts as Portugues, so LerArquivoIdioma leaves the dictionary empty and every text
        ''' comes back unchanged.
        ''' </summary>
        Private meuIdioma As Idiomas = Idiomas.Portugues
        ''' <summary>
        ''' Joined straight to "Idiomas\" with no separator added, so it must end in a backslash;
        ''' "C:\App" would look for "C:\AppIdiomas\Ingles.txt".
        ''' </summary>
        Private meuCaminhoApp As String = ""
        ''' <summary>
        ''' Keys ignore case, so "Salvar" and "SALVAR" find the same pair; a key repeated in the
        ''' file keeps the translation of its last line.
        ''' </summary>
        Private meuDicionario As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        ''' <summary>
        ''' Setting this does not reload anything; LerArquivoIdioma has to be called after Idioma
        ''' and CaminhoApp are set.
        ''' </summary>
        Public Property Idioma() As Idiomas
            Get
                Return meuIdioma
            End Get
            Set(ByVal value As Idiomas)
                meuIdioma = value
            End Set
        End Property

        Public Property CaminhoApp() As String
            Get
                Return meuCaminhoApp
            End Get
            Set(ByVal value As String)
                meuCaminhoApp = value
            End Set
        End Property

        Public Sub LerArquivoIdioma()
            ' Cleared first, so switching back to Portuguese or to a language with no file leaves
            ' no old translations behind.
            meuDicionario.Clear()

            If meuIdioma = Idiomas.Portugues Then Exit Sub

            Dim strARQUIVO As String = meuCaminhoApp & "Idiomas\" & meuIdioma.ToString & ".txt"
            If Not File.Exists(strARQUIVO) Then Exit Sub

            For Each strLINHA As String In File.ReadAllLines(strARQUIVO, System.Text.Encoding.UTF8)
                ' Only the first '|' splits, so "a|b|c" maps "a" to "b|c"; i > 0 skips lines with
                ' no '|' and lines that start with it, which would give an empty key.
                Dim i As Integer = strLINHA.IndexOf("|"c)
                If i > 0 Then
                    meuDicionario(strLINHA.Substring(0, i).Trim) = strLINHA.Substring(i + 1).Trim
                End If
            Next
        End Sub

        ''' <summary>
        ''' PrimeiraLetraMaiuscula upper-cases the first letter of the result; xCASE upper-cases
        ''' the whole result.
        ''' </summary>
        Public Function TraduzPalavra(ByVal xPALAVRA As String, ByVal PrimeiraLetraMaiuscula As Boolean, ByVal xCASE As Boolean) As String
            If String.IsNullOrEmpty(xPALAVRA) Then Return xPALAVRA

            Dim strRESULTADO As String = Nothing
            ' The lookup uses the trimmed text, but when no pair is found the original text,
            ' spaces included, is kept.
            If Not meuDicionario.TryGetValue(xPALAVRA.Trim, strRESULTADO) Then strRESULTADO = xPALAVRA

            ' xCASE takes precedence. For an untranslated "salvar", PrimeiraLetraMaiuscula alone
            ' gives "Salvar", xCASE gives "SALVAR", and neither flag gives "salvar".
            If xCASE Then
                strRESULTADO = strRESULTADO.ToUpper
            ElseIf PrimeiraLetraMaiuscula AndAlso strRESULTADO.Length > 0 Then
                strRESULTADO = strRESULTADO.Substring(0, 1).ToUpper & strRESULTADO.Substring(1)
            End If

            Return strRESULTADO
        End Function

        Public Sub TraduzTela(ByRef Form As Form, ByRef ToolTip As ToolTip, ByVal PrimeiraLetraMaiuscula As Boolean, ByVal xCASE As Boolean)
            If Form Is Nothing Then Exit Sub

            Form.Text = TraduzPalavra(Form.Text, PrimeiraLetraMaiuscula, xCASE)
            TraduzControles(Form.Controls, ToolTip, PrimeiraLetraMaiuscula, xCASE)
        End Sub

        Private Sub TraduzControles(ByVal Controles As Control.ControlCollection, ByVal ToolTip As ToolTip,
                                    ByVal PrimeiraLetraMaiuscula As Boolean, ByVal xCASE As Boolean)
            For Each ctl As Control In Controles
                ' A grid's own Text is left alone; only its column headers change.
                If TypeOf ctl Is DataGridView Then
                    TraduzGrid(DirectCast(ctl, DataGridView), PrimeiraLetraMaiuscula)
                ElseIf TypeOf ctl Is ToolStrip Then
                    TraduzItens(DirectCast(ctl, ToolStrip).Items, PrimeiraLetraMaiuscula, xCASE)
                ElseIf Not (TypeOf ctl Is TextBoxBase OrElse TypeOf ctl Is ComboBox OrElse
                            TypeOf ctl Is ListControl OrElse TypeOf ctl Is NumericUpDown) Then
                    ' Texts typed or chosen by the user are not translated.
                    ctl.Text = TraduzPalavra(ctl.Text, PrimeiraLetraMaiuscula, xCASE)
                End If

                ' Tooltips are translated for every control, including the input boxes whose Text
                ' is skipped above.
                If ToolTip IsNot Nothing Then
                    Dim strDICA As String = ToolTip.GetToolTip(ctl)
                    If strDICA.Length > 0 Then ToolTip.SetToolTip(ctl, TraduzPalavra(strDICA, PrimeiraLetraMaiuscula, xCASE))
                End If

                ' The recursion reaches controls nested at any depth inside panels, group boxes
                ' and tabs.
                If ctl.HasChildren Then TraduzControles(ctl.Controls, ToolTip, PrimeiraLetraMaiuscula, xCASE)
            Next
        End Sub

        Private Sub TraduzItens(ByVal Itens As ToolStripItemCollection, ByVal PrimeiraLetraMaiuscula As Boolean, ByVal xCASE As Boolean)
            For Each item As ToolStripItem In Itens
                item.Text = TraduzPalavra(item.Text, PrimeiraLetraMaiuscula, xCASE)
                item.ToolTipText = TraduzPalavra(item.ToolTipText, PrimeiraLetraMaiuscula, xCASE)
                ' Drop-down items recurse, so submenus at any depth are translated.
                If TypeOf item Is ToolStripDropDownItem Then
                    TraduzItens(DirectCast(item, ToolStripDropDownItem).DropDownItems, PrimeiraLetraMaiuscula, xCASE)
                End If
            Next
        End Sub

        Public Sub TraduzGrid(ByVal dgv As DataGridView, ByVal PrimeiraLetraMaiuscula As Boolean)
            If dgv Is Nothing Then Exit Sub

            For Each col As DataGridViewColumn In dgv.Columns
                ' xCASE is always False here, so headers never come out fully upper-cased.
                col.HeaderText = TraduzPalavra(col.HeaderText, PrimeiraLetraMaiuscula, False)
            Next
        End Sub

    End Class

End Namespace
