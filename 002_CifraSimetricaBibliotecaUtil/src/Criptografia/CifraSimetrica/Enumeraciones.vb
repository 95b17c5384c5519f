Imports System.ComponentModel

Namespace Criptografia.CifraSimetrica

    ''' <summary>
    ''' Enumeración que describe las clases de de cifras simetricas disponibles
    ''' </summary>
    <Description("Enumeración que describe las clases de de cifras simetricas disponibles"),
    DefaultValue(AlgoritmosCifradoSimetricoE.None)>
    Public Enum AlgoritmosCifradoSimetricoE

        <Description("Ninguna")> [None] = 0
        <Description("Aes")> Aes = 1
        <Description("DES")> DES = 2
        <Description("Triple DES")> TripleDES = 3
        <Description("RC2")> RC2 = 4
        <Description("Rijndael")> Rijndael = 5

    End Enum

    ''' <summary>
    ''' Enumeración que describe las clases de acciones criptográficas disponibles
    ''' </summary>
    <Description("Enumeración que describe las clases de acciones criptográficas disponibles"),
    DefaultValue(CryptoActionE.None)>
    Public Enum CryptoActionE
        <Description("Ninguna")> [None] = 0
        <Description("Cifrado")> Cifra = 1
        <Description("Descifrado")> Descifra = 2

    End Enum

End Namespace
