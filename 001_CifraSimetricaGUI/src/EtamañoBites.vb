''' <summary>
''' Key sizes in bits, from smallest to largest.
''' </summary>
Friend Enum EtamañoBites
    bites40
    bites64
    bites128
End Enum
