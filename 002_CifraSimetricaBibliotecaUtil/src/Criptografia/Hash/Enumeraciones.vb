Imports System.ComponentModel

Namespace Criptografia.Hash
    ''' <summary>
    ''' Enumeracion que describe los metodos de calculo hash disponibles
    ''' </summary>
    <DefaultValue(HashMetodosE.None), Description("Enumeracion que describe los metodos de calculo hash disponibles")>
    Public Enum HashMetodosE
        <Description("Ninguno")> [None] = 0
        <Description("Md5 Hash")> Md5Hash = 1
        <Description("Sha1 Hash")> Sha1Hash = 2
        <Description("Sha256 Hash")> Sha256Hash = 3
        <Description("Sha384 Hash")> Sha384Hash = 4
        <Description("Sha512 Hash")> Sha512Hash = 5
    End Enum


    ''' <summary>
    ''' Enumeracion que describe las formas de calculo, Sincrono o Asincrono
    ''' </summary>
    <DefaultValue(FormaCalculosE.Sincrono), Description(" Forma de ejecutar el caclulo Hash, sincrono o asincrono")>
    Public Enum FormaCalculosE
        <Description("Síncrono")> Sincrono = 0
        <Description("Asíncrono")> Asincrono = 1
    End Enum


End Namespace
