Imports System.ComponentModel

''' <summary>
''' Caixa da pesquisa rápida das telas de cadastro. Enquanto vazia e sem foco mostra TextoPadrao
''' em cinza; Text devolve então "" (o texto padrão nunca entra no filtro). Levanta Pesquisa a cada
''' mudança do texto digitado e quando o usuário tecla Enter.
''' </summary>
Public Class secTEXT_PESQUISA
    Inherits TextBox

    ''' <summary>O usuário pediu a pesquisa (mudou o texto ou teclou Enter).</summary>
    Public Event Pesquisa(ByVal sender As Object, ByVal e As EventArgs)

    ' Os designers das telas gravam Text = "Pesquisa Rápida", e nem toda tela informa
    ' TextoPadrao: por isso este é o valor inicial.
    Private _textoPadrao As String = "Pesquisa Rápida"
    Private _mostrandoPadrao As Boolean = False
    Private _trocandoPadrao As Boolean = False
    Private _corTexto As Color

    ''' <summary>Texto mostrado enquanto a caixa está vazia e sem foco.</summary>
    <DefaultValue("Pesquisa Rápida")>
    Public Property TextoPadrao() As String
        Get
            Return _textoPadrao
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = ""
            _textoPadrao = value
            If _mostrandoPadrao Then TrocaTextoBase(value)
        End Set
    End Property

    ''' <summary>O texto digitado; "" enquanto o texto padrão está à mostra.</summary>
    Public Overrides Property Text() As String
        Get
            If _mostrandoPadrao AndAlso Not _trocandoPadrao Then Return ""
            Return MyBase.Text
        End Get
        Set(ByVal value As String)
            If value Is Nothing Then value = ""
            If Not Me.Focused AndAlso (value = "" OrElse value = _textoPadrao) Then
                MostraPadrao()
            Else
                EscondePadrao()
                MyBase.Text = value
            End If
        End Set
    End Property

    ' Troca o texto do TextBox sem que isso conte como mudança do texto digitado.
    Private Sub TrocaTextoBase(ByVal texto As String)
        _trocandoPadrao = True
        Try
            MyBase.Text = texto
        Finally
            _trocandoPadrao = False
        End Try
    End Sub

    Private Sub MostraPadrao()
        If _mostrandoPadrao Then Return
        Dim tinhaTexto As Boolean = (MyBase.Text <> "")
        _corTexto = Me.ForeColor
        _mostrandoPadrao = True
        TrocaTextoBase(_textoPadrao)
        Me.ForeColor = SystemColors.GrayText
        ' Texto digitado apagado por código: a pesquisa passa a ser pelo texto vazio.
        If tinhaTexto Then OnTextChanged(EventArgs.Empty)
    End Sub

    Private Sub EscondePadrao()
        If Not _mostrandoPadrao Then Return
        TrocaTextoBase("")
        _mostrandoPadrao = False
        Me.ForeColor = _corTexto
    End Sub

    Protected Overrides Sub OnEnter(ByVal e As EventArgs)
        EscondePadrao()
        MyBase.OnEnter(e)
    End Sub

    Protected Overrides Sub OnLeave(ByVal e As EventArgs)
        If MyBase.Text = "" Then MostraPadrao()
        MyBase.OnLeave(e)
    End Sub

    Protected Overrides Sub OnTextChanged(ByVal e As EventArgs)
        If _trocandoPadrao Then Return
        MyBase.OnTextChanged(e)
        RaiseEvent Pesquisa(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnKeyDown(ByVal e As KeyEventArgs)
        MyBase.OnKeyDown(e)
        If e.KeyCode = Keys.Enter Then RaiseEvent Pesquisa(Me, EventArgs.Empty)
    End Sub
End Class
