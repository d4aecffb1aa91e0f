Imports System.Text

''' <summary>
''' Writes an amount of money in words, in Portuguese, for receipts: 1234.56 gives
''' "mil duzentos e trinta e quatro reais e cinquenta e seis centavos". The amount is rounded to
''' cents; the sign is ignored.
''' </summary>
Public Class NumeroExtenso

    Private minhaSESSAO As Sessao

    Private Shared ReadOnly Unidades() As String = {"", "um", "dois", "três", "quatro", "cinco", "seis", "sete", "oito", "nove",
                                                    "dez", "onze", "doze", "treze", "quatorze", "quinze", "dezesseis", "dezessete", "dezoito", "dezenove"}
    Private Shared ReadOnly Dezenas() As String = {"", "", "vinte", "trinta", "quarenta", "cinquenta", "sessenta", "setenta", "oitenta", "noventa"}
    Private Shared ReadOnly Centenas() As String = {"", "cento", "duzentos", "trezentos", "quatrocentos", "quinhentos", "seiscentos", "setecentos", "oitocentos", "novecentos"}
    Private Shared ReadOnly GruposSingular() As String = {"", "mil", "milhão", "bilhão", "trilhão"}
    Private Shared ReadOnly GruposPlural() As String = {"", "mil", "milhões", "bilhões", "trilhões"}

    Public Sub New(ByRef SessaoAtual As Sessao)
        minhaSESSAO = SessaoAtual
    End Sub

    Public Function NumeroParaExtenso(ByVal Valor As Decimal) As String
        Valor = Math.Round(Math.Abs(Valor), 2)

        Dim Inteiro As Decimal = Decimal.Truncate(Valor)
        Dim Centavos As Integer = CInt((Valor - Inteiro) * 100)
        Dim Saida As New StringBuilder

        If Inteiro > 0 Then
            Saida.Append(InteiroPorExtenso(Inteiro))
            ' "um milhão de reais", but "um milhão e dez reais".
            If Inteiro >= 1000000 AndAlso Inteiro Mod 1000000 = 0 Then Saida.Append(" de")
            Saida.Append(If(Inteiro = 1, " real", " reais"))
        End If

        If Centavos > 0 Then
            If Saida.Length > 0 Then Saida.Append(" e ")
            Saida.Append(InteiroPorExtenso(Centavos))
            Saida.Append(If(Centavos = 1, " centavo", " centavos"))
        End If

        If Saida.Length = 0 Then Return "zero reais"

        Return Saida.ToString
    End Function

    ''' <summary>
    ''' Groups of three digits, highest first. The last group is joined with "e" when it is below
    ''' one hundred or a whole hundred ("mil e cem", "mil e vinte"); otherwise with a space
    ''' ("mil duzentos e trinta").
    ''' </summary>
    Private Function InteiroPorExtenso(ByVal Numero As Decimal) As String
        Dim Grupos As New List(Of Integer)
        While Numero > 0
            Grupos.Add(CInt(Numero Mod 1000))
            Numero = Decimal.Truncate(Numero / 1000)
        End While

        Dim Partes As New List(Of String)
        For i As Integer = Grupos.Count - 1 To 0 Step -1
            Dim g As Integer = Grupos(i)
            If g = 0 Then Continue For

            Dim Texto As String
            If i = 1 AndAlso g = 1 Then
                Texto = "mil"
            ElseIf i = 0 Then
                Texto = CentenaPorExtenso(g)
            Else
                Texto = CentenaPorExtenso(g) & " " & If(g = 1, GruposSingular(i), GruposPlural(i))
            End If

            If Partes.Count > 0 AndAlso (g < 100 OrElse g Mod 100 = 0) Then Texto = "e " & Texto
            Partes.Add(Texto)
        Next

        Return String.Join(" ", Partes)
    End Function

    Private Function CentenaPorExtenso(ByVal Numero As Integer) As String
        If Numero = 100 Then Return "cem"

        Dim Partes As New List(Of String)
        Dim c As Integer = Numero \ 100
        Dim r As Integer = Numero Mod 100

        If c > 0 Then Partes.Add(Centenas(c))
        If r > 0 Then
            If r < 20 Then
                Partes.Add(Unidades(r))
            Else
                Partes.Add(Dezenas(r \ 10))
                If r Mod 10 > 0 Then Partes.Add(Unidades(r Mod 10))
            End If
        End If

        Return String.Join(" e ", Partes)
    End Function

End Class
