Imports System.IO
Imports Galnelia.DBA
Imports System.Threading

Public Class CartoesMifare

    Public Enum TipoAcaoHMifare As Integer
        Ler
        Gravar
    End Enum

    Public Enum ErroHMiFare As Byte
        OK
        NaoFoiPossivelDetectarEquipamento
        NaoFoiPossivelEscrever
        NaoFoiPossivelLer
        NaoFoiPossivelAutenticar
        EquipamentoNaoDetectado
        ErroDesconhecido
        ErroAoFinalizarComunicacao
        ErroFaltaLicenca
    End Enum

    ''' <summary>
    ''' On success Erro is OK and Mensagem is empty.
    ''' </summary>
    Public Structure stuRETORNO
        Public Erro As ErroHMiFare
        Public Mensagem As String
    End Structure

    Private minhaSESSAO As Sessao

    'Número de tentativas de cada etapa
    Private Const TENTATIVAS_HENRY As Integer = 5

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    ''' <summary>
    ''' For Ler, Valor is an output and is cleared first. For Gravar it is an input left-padded with
    ''' zeros to 16 characters, so "1234" is written as "0000000000001234". A longer value is passed
    ''' unchanged, because PadLeft does not shorten it.
    ''' </summary>
    Public Function HMifareLerGravar(ByVal Acao As TipoAcaoHMifare, ByRef Valor As String) As stuRETORNO

        Dim xTentativas As Integer = 0
        Dim xConteudoGravacao As String = ""

        If Acao = TipoAcaoHMifare.Ler Then
            Valor = ""
        Else
            xConteudoGravacao = Valor.PadLeft(16, "0"c)
        End If

        ' A missing license returns before any reader object is created, so no halt is sent.
        If Not File.Exists(minhaSESSAO.CaminhoApp & "license.lic") Then
            Dim xRetorno As stuRETORNO
            xRetorno.Erro = ErroHMiFare.ErroFaltaLicenca
            xRetorno.Mensagem = minhaSESSAO.TraduzPalavra("O arquivo de licença não foi encontrado no diretório do sistema", False, False)
            Return xRetorno
        End If

        Dim xRetornoFinal As New stuRETORNO
        xRetornoFinal.Erro = ErroHMiFare.OK
        xRetornoFinal.Mensagem = ""

        Dim xHenry As HMiFare.HMiFareImp = Nothing

        Try

            xHenry = New HMiFare.HMiFareImpClass

            'Detecta o equipamento
            xTentativas = 1

            ' xTentativas counts attempts. If no attempt succeeds it ends at TENTATIVAS_HENRY + 1,
            ' which is 6, and the check below reads that as failure.
            For i = 1 To TENTATIVAS_HENRY
                If xHenry.detectRWD Then
                    Exit For
                Else
                    Thread.Sleep(500)
                End If

                xTentativas += 1
            Next

            If xTentativas > TENTATIVAS_HENRY Then
                xRetornoFinal.Erro = ErroHMiFare.NaoFoiPossivelDetectarEquipamento
                xRetornoFinal.Mensagem = minhaSESSAO.TraduzPalavra("Não foi possível conectar com o equipamento", False, False)
            Else
                'Requested
                xTentativas = 1

                For i = 1 To TENTATIVAS_HENRY
                    If xHenry.request Then
                        Exit For
                    Else
                        Thread.Sleep(500)
                    End If

                    xTentativas += 1
                Next

                If xTentativas > TENTATIVAS_HENRY Then
                    xRetornoFinal.Erro = ErroHMiFare.NaoFoiPossivelAutenticar
                    xRetornoFinal.Mensagem = minhaSESSAO.TraduzPalavra("Não foi possível autenticar o cartão. Tente remover o cartão e insira novamente", False, False)
                Else
                    'Operação

                    Dim xRetornoLeitura As String = ""

                    xTentativas = 1
                    For i = 1 To TENTATIVAS_HENRY
                        If Acao = TipoAcaoHMifare.Ler Then
                            xRetornoLeitura = xHenry.read
                            ' An empty read is retried only while getLastError is non-zero. With
                            ' error 0 it counts as a successful read of an empty value, and the
                            ' method returns OK with Valor "".
                            If xRetornoLeitura.Length > 0 Then
                                Valor = xRetornoLeitura
                                Exit For
                            Else
                                If xHenry.getLastError <> 0 Then
                                    Thread.Sleep(500)
                                Else
                                    Valor = ""
                                    Exit For
                                End If
                            End If
                        Else
                            If Not xHenry.write(xConteudoGravacao) Then
                                Thread.Sleep(500)
                            Else
                                Exit For
                            End If
                        End If

                        xTentativas += 1
                    Next

                    If xTentativas > TENTATIVAS_HENRY Then
                        If Acao = TipoAcaoHMifare.Ler Then
                            xRetornoFinal.Erro = ErroHMiFare.NaoFoiPossivelLer
                            xRetornoFinal.Mensagem = minhaSESSAO.TraduzPalavra("Não foi possível ler informações do cartão", False, False)
                        Else
                            xRetornoFinal.Erro = ErroHMiFare.NaoFoiPossivelEscrever
                            xRetornoFinal.Mensagem = minhaSESSAO.TraduzPalavra("Erro ao salvar informações no cartão", False, False)
                        End If
                    End If
                End If 'Fim requested

            End If 'Fim detectaRWD

            ' Halt runs after every path through the stages above, including a failed detection.
            xTentativas = 1
            For i = 1 To TENTATIVAS_HENRY
                If Not xHenry.halt Then
                    Thread.Sleep(500)
                Else
                    Exit For
                End If

                xTentativas += 1
            Next

            If xTentativas > TENTATIVAS_HENRY Then
                ' A halt failure is reported only when no earlier stage failed, so the first error
                ' is the one returned.
                If xRetornoFinal.Erro = ErroHMiFare.OK Then
                    xRetornoFinal.Erro = ErroHMiFare.ErroAoFinalizarComunicacao
                    xRetornoFinal.Mensagem = minhaSESSAO.TraduzPalavra("Erro ao finalizar a comunicação", False, False)
                End If
            End If

            xHenry = Nothing

            ' Drops the reader reference and forces a collection before returning, on both the
            ' normal and the exception path.
            GC.Collect()

            Return xRetornoFinal
        Catch ex As Exception
            ' Any exception gives ErroDesconhecido and is logged through GravaErro. Halt is not
            ' attempted on this path.
            xRetornoFinal.Erro = ErroHMiFare.ErroDesconhecido
            xRetornoFinal.Mensagem = minhaSESSAO.TraduzPalavra("Ocorreu um erro durante ao ler os dados do cartão", False, False)

            xHenry = Nothing
            GC.Collect()

            GravaErro(minhaSESSAO, ex)
            Return xRetornoFinal
        End Try

    End Function

End Class
