Imports System.ComponentModel

''' <summary>
''' Quick search box of the record screens. While empty and without focus it shows TextoPadrao
''' in grey; Text then returns "" (the default text never goes into the filter). Raises Pesquisa on every
''' change of the typed text and when the user presses Enter.
''' </summary>
Public Class secTEXT_PESQUISA
    Inherits TextBox

    ''' <summary>The user asked for the search (changed the text or pressed Enter).</summary>
    Public Event Pesquisa(ByVal sender As Object, ByVal e As EventArgs)

    ' The screens' designers store Text = "Pesquisa Rápida", and not every screen sets
    ' TextoPadrao: hence this is the initial value.
    Private _textoPadrao As String = "Pesquisa Rápida"
    Private _mostrandoPadrao As Boolean = False
    Private _trocandoPadrao As Boolean = False
    Private _corTexto As Color

    ''' <summary>Text shown while the box is empty and without focus.</summary>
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

    ''' <summary>The typed text; "" while the default text is showing.</summary>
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

    ' Changes the TextBox's text without it counting as a change of the typed text.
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
        ' Typed text cleared by code: the search is now by the empty text.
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
