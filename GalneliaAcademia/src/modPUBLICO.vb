''' <summary>
''' Public string constants that serve as configuration key names; the module holds no methods or
''' state.
''' </summary>
Public Module modPUBLICO

   Public Const CONFIG_Sugestao_Quantidade_Digitos As String = "Sugestao_Quantidade_Digitos"
   Public Const CONFIG_Sugestao_Copiar_N_Folha As String = "Sugestao_Copiar_N_Folha"
   Public Const CONFIG_ExibirNFolhaDisplay As String = "ExibirNFolhaDisplay"
   Public Const CONFIG_OnlineExibirFelizAniver As String = "OnlineExibirFelizAniver"

End Module
