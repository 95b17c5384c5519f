''' <summary>
''' What the key/IV editor is asked to produce: a key or an IV.
''' </summary>
Friend Enum ETrabajoRealizar
    GenerarClave
    GenerarIV
End Enum
