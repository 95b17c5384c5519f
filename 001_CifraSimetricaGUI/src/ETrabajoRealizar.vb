''' <summary>
''' Option list of the two jobs, visible only inside this assembly.
''' </summary>
Friend Enum ETrabajoRealizar
    GenerarClave
    GenerarIV
End Enum
