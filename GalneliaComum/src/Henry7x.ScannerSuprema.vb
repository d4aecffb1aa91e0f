Imports System.Threading

Partial Public Class Henry7x

    Private Const TAMANHO_MAXIMO_TEMPLATE_SUPREMA As Integer = 1024
    Private Const TIMEOUT_CAPTURA_SUPREMA As Integer = 10000

    ''' <summary>
    ''' Captures one finger on the first Suprema scanner and extracts its template. The result is
    ''' then checked by VerificaTemplateSuprema (quality, and the match with TemplateComparar when
    ''' one is given). Failures come back in Falha and MensagemFalha, a capture that runs out of
    ''' time also in OcorreuTimeout.
    ''' </summary>
    Public Function CapturaScannerSuprema(ByVal TemplateComparar() As Byte) As ScannersDigitais.TemplateScanner
        Dim Template As New ScannersDigitais.TemplateScanner

        Try
            If manSuprema Is Nothing Then
                manSuprema = New Suprema.UFScannerManager(Nothing)
            End If

            If manSuprema.Init() <> Suprema.UFS_STATUS.OK OrElse manSuprema.Scanners.Count = 0 Then
                Template.Falha = True
                Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Não foi possível inicializar comunicação com o scanner")
                Return Template
            End If

            If Not CapturaTemplateSuprema(Template) Then
                manSuprema.Uninit()
                Return Template
            End If
            manSuprema.Uninit()
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
            Template.Falha = True
            Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro inesperado") & " " & minhaSESSAO.TraduzPalavra("ao comunicar com o scanner")
            Return Template
        End Try

        VerificaTemplateSuprema(Template, TemplateComparar)
        Return Template
    End Function

    ''' <summary>
    ''' One capture on the first scanner of manSuprema, which must be initialised. Fills Template
    ''' and returns True, or sets Falha and returns False.
    ''' </summary>
    Private Function CapturaTemplateSuprema(ByRef Template As ScannersDigitais.TemplateScanner) As Boolean
        Dim Buffer(TAMANHO_MAXIMO_TEMPLATE_SUPREMA - 1) As Byte
        Dim Tamanho As Integer
        Dim Qualidade As Integer

        mHamSuprema = manSuprema.Scanners(0)
        mHamSuprema.Timeout = TIMEOUT_CAPTURA_SUPREMA

        If mHamSuprema.CaptureSingleImage() <> Suprema.UFS_STATUS.OK Then
            Template.Falha = True
            Template.OcorreuTimeout = True
            Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Não foi possível capturar a digital")
            Return False
        End If

        If mHamSuprema.Extract(Buffer, Tamanho, Qualidade) <> Suprema.UFS_STATUS.OK Then
            Template.Falha = True
            Template.MensagemFalha = minhaSESSAO.TraduzPalavra("Houve um erro ao capturar a digital")
            Return False
        End If

        Array.Resize(Buffer, Tamanho)
        Template.Template = Buffer
        Template.Qualidade = Qualidade
        Return True
    End Function

    ''' <summary>
    ''' Runs on trdCAPTURA_CONTINUA, started by CapturaScannerSupremaContinuo once the manager is
    ''' initialised with a scanner. Every template captured is raised through TemplateInserida
    ''' until the capture is cancelled (mCancelar_Leitura_Continua); the manager is then released.
    ''' </summary>
    Private Sub ProcessaCapturaContinuoSuprema()
        Try
            Do While Not mCancelar_Leitura_Continua
                Dim Template As New ScannersDigitais.TemplateScanner
                If CapturaTemplateSuprema(Template) Then
                    RaiseEvent TemplateInserida(Template)
                ElseIf Not Template.OcorreuTimeout Then
                    Exit Do
                End If
            Loop
        Catch ex As Exception
            GravaErro(minhaSESSAO, ex)
        Finally
            Try
                manSuprema.Uninit()
            Catch ex As Exception
            End Try
        End Try
    End Sub

End Class
