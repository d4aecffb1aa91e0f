''' <summary>
''' Audit-log action ids written by GeraLog into logs.acao_id. The callers that pass a plain number
''' use 2 to 200 (2 = logout, 3 = config saved, ...); Login is 1, as the logout beside it. The other
''' actions take free ids from 201 on.
''' </summary>
Public Enum TiposLog
    ''' <summary>
    ''' Ids are stored in logs rows, so changing the value of an existing member would make rows
    ''' already written read as a different action.
    ''' </summary>
    Login = 1

    ''' <summary>
    ''' Most entities hold three consecutive ids in the order inclusion, change and deletion, for
    ''' example Cameras with 210, 211 and 212.
    ''' </summary>
    ContasReceberInclusao = 201
    ContasReceberAlteracao = 202
    ContasReceberExclusao = 203
    EstadosCivisInclusao = 204
    EstadosCivisAlteracao = 205
    EstadosCivisExclusao = 206
    EventosImagensInclusao = 207
    EventosImagensAlteracao = 208
    EventosImagensExclusao = 209
    CamerasInclusao = 210
    CamerasAlteracao = 211
    CamerasExclusao = 212
    AmbientesInclusao = 213
    AmbientesAlteracao = 214
    AmbientesExclusao = 215
    EquipamentosFuncoesInclusao = 216
    EquipamentosFuncoesAlteracao = 217
    EquipamentosFuncoesExclusao = 218
    VeiculosInclusao = 219
    VeiculosAlteracao = 220
    VeiculosExclusao = 221
    AgendaComunicacaoInclusao = 222
    AgendaComunicacaoAlteracao = 223
    AgendaComunicacaoExclusao = 224
    UsuariosInclusao = 225
    UsuariosAlteracao = 226
    UsuariosExclusao = 227
    ServicosInclusao = 228
    ServicosAlteracao = 229
    ServicosExclusao = 230
    PlantasBaixasInclusao = 231
    PlantasBaixasAlteracao = 232
    PlantasBaixasExclusao = 233
    ContasReceberPagamentoInclusao = 234
    ContasReceberPagamentoAlteracao = 235
    ContasReceberPagamentoExclusao = 236
    LiberacoesExtrasInclusao = 237
    LiberacoesExtrasAlteracao = 238
    LiberacoesExtrasExclusao = 239
    EquipamentosInclusao = 240
    EquipamentosAlteracao = 241
    EquipamentosExclusao = 242
    ClassificacoesInclusao = 243
    ClassificacoesAlteracao = 244
    ClassificacoesExclusao = 245
    EtiquetasInclusao = 246
    EtiquetasAlteracao = 247
    EtiquetasExclusao = 248
    ProcessosInclusao = 249
    ProcessosAlteracao = 250
    ProcessosExclusao = 251
    ProdutosInclusao = 252
    ProdutosAlteracao = 253
    ProdutosExclusao = 254
    ''' <summary>
    ''' 255 and 256 are single actions and do not follow the three-id pattern.
    ''' </summary>
    RegistroSistema = 255
    RegistroSistemaConfigurado = 256
    ''' <summary>
    ''' This deletion id is 257, but its inclusion and change come later as 261 and 262.
    ''' </summary>
    NumerosEspeciaisExclusao = 257
    ExerciciosInclusao = 258
    ExerciciosAlteracao = 259
    ExerciciosExclusao = 260
    NumerosEspeciaisInclusao = 261
    ''' <summary>
    ''' A new member goes after this one with 263. Values 2 to 200 belong to the callers' plain
    ''' numbers and must not be reused.
    ''' </summary>
    NumerosEspeciaisAlteracao = 262
End Enum
