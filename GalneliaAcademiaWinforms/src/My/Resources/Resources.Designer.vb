Namespace My.Resources
    
    '''<summary>
    '''  A strongly-typed resource class, for looking up localized strings, etc.
    '''</summary>
    <Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Resources.Tools.StronglyTypedResourceBuilder", "4.0.0.0"), _
     Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
     Global.Microsoft.VisualBasic.HideModuleNameAttribute()> _
    Public Module Resources

        Private resourceMan As Global.System.Resources.ResourceManager

        Private resourceCulture As Global.System.Globalization.CultureInfo

        '''<summary>
        '''  Returns the cached ResourceManager instance used by this class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public ReadOnly Property ResourceManager() As Global.System.Resources.ResourceManager
            Get
                If Object.ReferenceEquals(resourceMan, Nothing) Then
                    Dim temp As Global.System.Resources.ResourceManager = New Global.System.Resources.ResourceManager("Galnelia.AcademiaWinforms.Resources", GetType(Resources).Assembly)
                    resourceMan = temp
                End If
                Return resourceMan
            End Get
        End Property

        '''<summary>
        '''  Overrides the current thread's CurrentUICulture property for all
        '''  resource lookups using this strongly typed resource class.
        '''</summary>
        <Global.System.ComponentModel.EditorBrowsableAttribute(Global.System.ComponentModel.EditorBrowsableState.Advanced)> _
        Public Property Culture() As Global.System.Globalization.CultureInfo
            Get
                Return resourceCulture
            End Get
            Set(ByVal value As Global.System.Globalization.CultureInfo)
                resourceCulture = value
            End Set
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property abaixo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("abaixo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property abrir() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("abrir", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property acao() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acao", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property acima() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("acima", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property adicionar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("adicionar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property agenda() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("agenda", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property agendas() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("agendas", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property ambientes() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ambientes", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property anamnese() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("anamnese", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property apagar_ultima() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("apagar_ultima", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property aviso_aniver() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("aviso_aniver", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property aviso_atraso() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("aviso_atraso", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property avisos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("avisos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property backup() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("backup", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property bancos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("bancos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property barra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("barra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property barra_consumo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("barra_consumo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property bAUTO_COMPLETAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("bAUTO_COMPLETAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property biometria() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("biometria", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property bloq_extras() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("bloq_extras", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property boleto() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("boleto", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property botao_cinza() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("botao_cinza", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property botao_verde() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("botao_verde", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property botao_vermelho() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("botao_vermelho", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btABRIR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btABRIR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btACIONAMENTO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btACIONAMENTO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btADICIONAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btADICIONAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btCAL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btCAL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btDIR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btDIR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btDIR2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btDIR2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btEDITAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btEDITAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btESQ() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btESQ", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btESQ2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btESQ2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btEXPORTACAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btEXPORTACAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btFERIADO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btFERIADO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btFILTRO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btFILTRO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btFUNCOES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btFUNCOES", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btHORARIO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btHORARIO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btiLISTA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btiLISTA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btIMPRIMIR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btIMPRIMIR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btINICIAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btINICIAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btLIIMPAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btLIIMPAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btMSG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btMSG", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btPARAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btPARAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btPROCURAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btPROCURAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btPROPRIEDADES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btPROPRIEDADES", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btREMOVER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btREMOVER", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property btSALVAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("btSALVAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property camera() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("camera", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property classif() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("classif", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property CodigoBarras() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("CodigoBarras", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property conta_receber() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("conta_receber", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property db_limpeza() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("db_limpeza", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property desc_usb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("desc_usb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property desmarcar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("desmarcar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property dica() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("dica", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property digital() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("digital", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property download() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("download", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property email() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("email", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property emails() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("emails", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property empresa() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("empresa", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property env_rec() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("env_rec", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property enviar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("enviar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property equip_esp() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("equip_esp", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property equip_funcoes() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("equip_funcoes", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property equips() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("equips", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property estadocivil() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("estadocivil", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property estrutura() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("estrutura", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property etiqueta() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("etiqueta", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property feriados() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("feriados", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property ficha_avaliacao() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ficha_avaliacao", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property ficha_treino() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("ficha_treino", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property fundo_barra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fundo_barra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property fundo_borda_planta_baixa() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fundo_borda_planta_baixa", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property fundo_workspace() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("fundo_workspace", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property grafico_acessos_dia_classif() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("grafico_acessos_dia_classif", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property grafico_acessos_maior_movimento() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("grafico_acessos_maior_movimento", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property horarios() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("horarios", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iACIONAMENTO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iACIONAMENTO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iACOMPANHAMENTO_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iACOMPANHAMENTO_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iACOMPANHAMENTOS_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iACOMPANHAMENTOS_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iACOMPANHAMENTOS_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iACOMPANHAMENTOS_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAGENDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAGENDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAGENDA1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAGENDA1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAJUDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAJUDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAMBIENTES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAMBIENTES", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iANAMNESE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iANAMNESE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iANTIPASS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iANTIPASS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_AGENDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_AGENDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property iAVISO_AGENDA_P() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_AGENDA_P", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_AGENDA_P1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_AGENDA_P1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_ANIVER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_ANIVER", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_ANIVER_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_ANIVER_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_ATRASO_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_ATRASO_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_ATRASOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_ATRASOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISO_PESSOAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISO_PESSOAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iAVISOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iAVISOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iBACKUP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iBACKUP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iBAIXA_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iBAIXA_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iBAIXA_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iBAIXA_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iBANCOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iBANCOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iBLOQEXTRAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iBLOQEXTRAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iBUSCA_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iBUSCA_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCAMERA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCAMERA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCAMERA_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCAMERA_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCATRACA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCATRACA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCATRACA_ACESSO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCATRACA_ACESSO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCATRACA_NEGADO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCATRACA_NEGADO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCHEQUE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCHEQUE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCLASSIF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCLASSIF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property ico_boleto_faturado() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("ico_boleto_faturado", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property icone() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("icone", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONFIG() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONFIG", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONFIGS_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONFIGS_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONTA_CORRENTE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONTA_CORRENTE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONTA_PAGAR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONTA_PAGAR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONTA_RECEBER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONTA_RECEBER", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONTA_RECEBER_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONTA_RECEBER_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONTROLADORA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONTROLADORA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iCONTROLADORES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iCONTROLADORES", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDB_LIMPEZA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDB_LIMPEZA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDICA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDICA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDICA_SENHA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDICA_SENHA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDIGITAL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDIGITAL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDIGITOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDIGITOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDISPLAY() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDISPLAY", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iDIVERSOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iDIVERSOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEMAILS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEMAILS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEMPRESAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEMPRESAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iENTRADA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iENTRADA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iENTRADADADOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iENTRADADADOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iENTRADAS_DIGITAIS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iENTRADAS_DIGITAIS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iENVREC() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iENVREC", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iENVREC_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iENVREC_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIP_ESP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIP_ESP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIP_FUNCOES() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIP_FUNCOES", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIPS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIPS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIPS_ACESSO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIPS_ACESSO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIPS_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIPS_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIPS_NEGADO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIPS_NEGADO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEQUIPS_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEQUIPS_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iESTADOCIVIL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iESTADOCIVIL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iESTRUTURA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iESTRUTURA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iESTRUTURA_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iESTRUTURA_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iETIQUETA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iETIQUETA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iEXERCICIOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iEXERCICIOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iFECHAR_TODAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iFECHAR_TODAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iFERIADOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iFERIADOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iFICHA_AVALIACAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iFICHA_AVALIACAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iFICHA_TREINO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iFICHA_TREINO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iGRAVACAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iGRAVACAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iHIBERNACAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iHIBERNACAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iHORARIOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iHORARIOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iHORARIOS_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iHORARIOS_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iHORARIOS_P2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iHORARIOS_P2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iIMPRESSORA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iIMPRESSORA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iINFO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iINFO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iINTEGRA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iINTEGRA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iLAYOUTS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iLAYOUTS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iLIBERACAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iLIBERACAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iLIBEXTRAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iLIBEXTRAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iLOCAIS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iLOCAIS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iLOGS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iLOGS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iMASSA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iMASSA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iMENSAGENS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iMENSAGENS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iMENUS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iMENUS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property imgICONE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgICONE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property imgLOGIN() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgLOGIN", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property imgLOGIN_CONSUMO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgLOGIN_CONSUMO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property imgREL() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgREL", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property imgSPLASH() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSPLASH", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property imgSPLASH_CONSUMO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("imgSPLASH_CONSUMO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iMODELO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iMODELO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iMODELO1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iMODELO1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iMODELO2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iMODELO2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iNIVEIS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iNIVEIS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iNIVEIS_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iNIVEIS_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iNOTAS_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iNOTAS_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iNOTAS_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iNOTAS_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iNUMESP() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iNUMESP", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property invalido() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("invalido", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iOBJETOS_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iOBJETOS_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iOBJETOS_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iOBJETOS_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iOCORRENCIAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iOCORRENCIAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iONLINE() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iONLINE", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iONLINE_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iONLINE_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iOPCOES_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iOPCOES_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iOPCOES_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iOPCOES_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPADRAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPADRAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPAINEIS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPAINEIS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPERGUNTAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPERGUNTAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPESSOAS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPESSOAS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPESSOAS_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPESSOAS_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPLANTA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPLANTA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPLANTA_AVISO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPLANTA_AVISO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPROCESSO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPROCESSO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPRODUTOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPRODUTOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPROVISORIOS_G() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPROVISORIOS_G", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iPROVISORIOS_M() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iPROVISORIOS_M", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iRECEBER() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iRECEBER", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iRECEBER_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iRECEBER_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iREFEICAO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iREFEICAO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iREGISTRO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iREGISTRO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iREGISTROSOFF() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iREGISTROSOFF", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iREL_FOTOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iREL_FOTOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iREL_P() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iREL_P", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iRESERVA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iRESERVA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iREVISTA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iREVISTA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iSAIDA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iSAIDA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iSAIR() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iSAIR", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iSEGURANCA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iSEGURANCA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iSERVICO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iSERVICO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iTIP_OCO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iTIP_OCO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iTIPFOTO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iTIPFOTO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iTIPO_PRODUTO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iTIPO_PRODUTO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iTIPO_SERVICO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iTIPO_SERVICO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iTROCA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iTROCA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iTURMA() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iTURMA", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iUSUARIOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iUSUARIOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iVEICULOS() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iVEICULOS", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iVIDEO() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iVIDEO", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property iVISU() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("iVISU", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property layouts() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("layouts", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property libextras() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("libextras", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property limpar_tudo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("limpar_tudo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property logo_galnelia_pb() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("logo_galnelia_pb", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property logs() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("logs", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property mao() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mao", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property mao_pqn() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("mao_pqn", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property marcar() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("marcar", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property massa() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("massa", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property mensagens() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("mensagens", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property menus() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("menus", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property niveis() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("niveis", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property numespecial() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("numespecial", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property online() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("online", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property perguntas() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("perguntas", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property pessoas() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("pessoas", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property planta_baixa_tab_ativo() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("planta_baixa_tab_ativo", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property planta_baixa_tab_normal() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("planta_baixa_tab_normal", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property processos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("processos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property produtos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("produtos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property receber() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("receber", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property recepcao_barra() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recepcao_barra", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property recepcao_fundo_dentro() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recepcao_fundo_dentro", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property recepcao_fundo_fora() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("recepcao_fundo_fora", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property registro() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("registro", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_acessos_diario_listagem() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_acessos_diario_listagem", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_acessos_diario_listagem_paisagem() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_acessos_diario_listagem_paisagem", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_acessos_diario_presencas() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_acessos_diario_presencas", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_acessos_equipamentos() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_acessos_equipamentos", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_acessos_pessoa_listagem() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_acessos_pessoa_listagem", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_acessos_pessoa_presencas() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_acessos_pessoa_presencas", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_anamnese() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_anamnese", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_aniversariantes() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_aniversariantes", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_bloqueios_extras() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_bloqueios_extras", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_cheques() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_cheques", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_consumo_estoque() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_consumo_estoque", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_consumo_fluxo_de_estoque() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_consumo_fluxo_de_estoque", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_consumo_lista_precos() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_consumo_lista_precos", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_consumo_relacao_consumo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_consumo_relacao_consumo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_pagar() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_pagar", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_pagar_empresa() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_pagar_empresa", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_atraso() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_atraso", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_produto_completo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_produto_completo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_produto_resumido() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_produto_resumido", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_resumo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_resumo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_servico_completo() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_servico_completo", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_servico_resumido() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_servico_resumido", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_contas_receber_tela() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_contas_receber_tela", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_distribuicao_horarios() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_distribuicao_horarios", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_etiqueta() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_etiqueta", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_ficha_avaliacao() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_ficha_avaliacao", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_ficha_inscricao() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_ficha_inscricao", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_fluxo_caixa_analitico() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_fluxo_caixa_analitico", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_fluxo_caixa_grafico() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_fluxo_caixa_grafico", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_fluxo_caixa_simples() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_fluxo_caixa_simples", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_historico_classificacoes() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_historico_classificacoes", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_historico_numeros() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_historico_numeros", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property rel_imagens() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_imagens", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_imagens_duas() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_imagens_duas", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_imagens_quatro() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_imagens_quatro", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_inconformidades() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_inconformidades", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_liberacoes_extras() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_liberacoes_extras", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_numeros_provisorios() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_numeros_provisorios", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_pessoas_listagem_simples() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_pessoas_listagem_simples", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_pessoas_listagem_simples_paisagem() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_pessoas_listagem_simples_paisagem", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_provisorios_pendentes() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_provisorios_pendentes", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_recibo_pagamento() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_recibo_pagamento", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_resumo_acessos() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_resumo_acessos", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_resumo_acessos_paisagem() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_resumo_acessos_paisagem", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_turmas() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_turmas", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_ultimo_acesso() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_ultimo_acesso", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_veiculos_agrupado_pessoas() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_veiculos_agrupado_pessoas", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_veiculos_agrupado_veiculos() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_veiculos_agrupado_veiculos", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Byte[].
        '''</summary>
        Public ReadOnly Property rel_veiculos_listagem_simples() As Byte()
            Get
                Dim obj As Object = ResourceManager.GetObject("rel_veiculos_listagem_simples", resourceCulture)
                Return CType(obj,Byte())
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property remover() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("remover", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property reserva() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("reserva", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property sensor_ani1() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sensor_ani1", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property sensor_ani2() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("sensor_ani2", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property servico_iniciado() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("servico_iniciado", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Bitmap.
        '''</summary>
        Public ReadOnly Property servico_parado() As System.Drawing.Bitmap
            Get
                Dim obj As Object = ResourceManager.GetObject("servico_parado", resourceCulture)
                Return CType(obj,System.Drawing.Bitmap)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property servicos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("servicos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property tipo_produto() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("tipo_produto", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property tipo_servico() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("tipo_servico", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property tiposfotos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("tiposfotos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property turma() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("turma", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property upload() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("upload", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property usuarios() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("usuarios", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property

        '''<summary>
        '''  Looks up a localized resource of type System.Drawing.Icon similar to (Icon).
        '''</summary>
        Public ReadOnly Property veiculos() As System.Drawing.Icon
            Get
                Dim obj As Object = ResourceManager.GetObject("veiculos", resourceCulture)
                Return CType(obj,System.Drawing.Icon)
            End Get
        End Property
    End Module
End Namespace
