''' <summary>
''' Option list limited to this assembly, with members running from smallest to largest.
''' </summary>
Friend Enum EtamañoBites
    bites40
    bites64
    bites128
End Enum
