Namespace Enumeracao
Public Enum EnumAmbiente
    AmbienteDesenvolvimento = 1
    AmbienteProducao = 2
End Enum
End Namespace
